Partial Class frmProdutosCategorias
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents rptvProdutosPorCategoria As CrystalDecisions.Windows.Forms.CrystalReportViewer
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.rptvProdutosPorCategoria = New CrystalDecisions.Windows.Forms.CrystalReportViewer
        Me.SuspendLayout()
        '
        'rptvProdutosPorCategoria
        '
        Me.rptvProdutosPorCategoria.ActiveViewIndex = -1
        Me.rptvProdutosPorCategoria.BackColor = System.Drawing.Color.FromArgb(CType(224, Byte), CType(224, Byte), CType(224, Byte))
        Me.rptvProdutosPorCategoria.Location = New System.Drawing.Point(0, 0)
        Me.rptvProdutosPorCategoria.Name = "rptvProdutosPorCategoria"
        Me.rptvProdutosPorCategoria.ReportSource = Nothing
        Me.rptvProdutosPorCategoria.Size = New System.Drawing.Size(920, 592)
        Me.rptvProdutosPorCategoria.TabIndex = 0
        '
        'frmProdutosCategorias
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(928, 598)
        Me.Controls.Add(Me.rptvProdutosPorCategoria)
        Me.Name = "frmProdutosCategorias"
        Me.Text = "Relatório : Produtos por Categoria"
        Me.ResumeLayout(False)

    End Sub

End Class
