Imports System.Data.OleDb

Public Class frmProdutosCategorias

    <STAThread()> Public Shared Sub Main()
        Application.Run(New frmProdutosCategorias)
    End Sub

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    '
    '
    ' Preenche o DataSet
    ' Associa o crystal report com a tabela
    ' Passa o report document para o visualizador
    '
    Private Sub frmProdutosCategorias_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        GerarRelatorio()
    End Sub
    Private Sub GerarRelatorio()
        Dim objDados As New ProdutosCategorias
        Dim objNWConn As OleDbConnection
        Dim daPrimaria As OleDbDataAdapter
        Dim daProdutos As OleDbDataAdapter
        Dim strProvider As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=d:\teste\Northwind.mdb"
        Dim strSqlPrimaria As String = "Select * From Categories"
        Dim strSqlProdutos As String = "Select * From Products"
        Try
            objNWConn = New OleDbConnection(strProvider)
            daPrimaria = New OleDbDataAdapter(strSqlPrimaria, objNWConn)
            daProdutos = New OleDbDataAdapter(strSqlProdutos, objNWConn)
            ' Fill opens and closes the connection itself when it finds it closed. The names
            ' "Categories" and "Products" must match the dataset tables the report is bound to.
            daPrimaria.Fill(objDados, "Categories")
            daProdutos.Fill(objDados, "Products")
            Dim objRPT As New rptProdutosCategorias
            ' The report takes its rows from the filled dataset, so both tables must be filled
            ' before this call.
            objRPT.SetDataSource(objDados)
            rptvProdutosPorCategoria.ReportSource = objRPT
        Catch ex As Exception
            ' The report source is assigned last, so after any failure here the viewer is left
            ' with no report.
            MessageBox.Show(ex.ToString)
        End Try
    End Sub
End Class
