''' <summary>
''' The data set that the report is bound to: Categories, and their Products related on CategoryID.
''' </summary>
Public Class ProdutosCategorias
    Inherits DataSet

    Public Sub New()
        MyBase.New("ProdutosCategorias")
        Dim categorias As DataTable = Tables.Add("Categories")
        categorias.Columns.Add("CategoryID", GetType(Integer))
        categorias.Columns.Add("CategoryName", GetType(String))
        Dim produtos As DataTable = Tables.Add("Products")
        produtos.Columns.Add("ProductName", GetType(String))
        produtos.Columns.Add("CategoryID", GetType(Integer))
        produtos.Columns.Add("QuantityPerUnit", GetType(String))
        produtos.Columns.Add("UnitPrice", GetType(Decimal))
        Relations.Add("CategoriesProducts", categorias.Columns("CategoryID"), produtos.Columns("CategoryID"))
    End Sub
End Class
