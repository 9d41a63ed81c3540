''' <summary>
''' One test a job of ../shared/JOBS.md, in one class so that they run one at a time: the forms
''' share the current folder and the display.
''' </summary>
Public Class JobTests
    Private box As Form

    ''' <summary>
    ''' Shows the form as Sub Main does, in a new folder, and closes the message box that it may open.
    ''' </summary>
    Private Function ShownForm(ByVal withDatabase As Boolean) As frmProdutosCategorias
        ' Each test runs in a fresh, empty temporary folder, so the form finds Northwind.mdb only
        ' when this method creates it there; otherwise the connection fails.
        Environment.CurrentDirectory = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())).FullName
        ' The sqlite3 tool builds Northwind.mdb from the Northwind.sql script beside the test
        ' binaries, and the wait ensures the file is complete before the form opens.
        If withDatabase Then Process.Start(New ProcessStartInfo("sqlite3", "Northwind.mdb "".read " & IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Northwind.sql") & """") With {.UseShellExecute = False}).WaitForExit()
        ' The timer ticks only while a message loop runs, which happens during a modal message box
        ' shown by New or Show. The Using disposes it once Show returns, so if no box opened it
        ' never fires and box stays Nothing.
        Using timer As New Timer With {.Interval = 200, .Enabled = True}
            AddHandler timer.Tick, Sub()
                                       timer.Stop()
                                       ' The most recently opened form is taken to be the message
                                       ' box.
                                       box = Application.OpenForms(Application.OpenForms.Count - 1)
                                       box.Close()
                                   End Sub
            Dim form As New frmProdutosCategorias
            form.Show()
            Return form
        End Using
    End Function

    <Fact> Public Sub StartShowsEachCategoryFollowedByItsOwnProducts()
        Using form As frmProdutosCategorias = ShownForm(True)
            Dim viewer As CrystalReportViewer = DirectCast(form.Controls(0), CrystalReportViewer)
            Assert.Null(box)
            Assert.IsType(Of rptProdutosCategorias)(viewer.ReportSource)
            ' Line breaks are turned into "|" so the whole printout compares as one string.
            ' Laticínios has no products, so its group header is followed directly by the empty
            ' footer lines.
            Assert.Equal("Produtos por Categoria||Bebidas|    Café	10 pacotes de 500 g	18|    Guaraná	24 latas de 350 ml	14||" &
                         "Doces|    Goiabada	12 latas de 600 g	21|    Doce de leite	6 potes de 400 g	16||Laticínios||||", viewer.Text.Replace(vbCr, "").Replace(vbLf, "|"))
        End Using
    End Sub

    <Fact> Public Sub StartWithNoDatabaseShowsTheErrorAndNoReport()
        Using form As frmProdutosCategorias = ShownForm(False)
            Assert.NotNull(box)
            ' The form that was closed must be the message box, not the report form.
            Assert.NotSame(form, box)
            Assert.Null(DirectCast(form.Controls(0), CrystalReportViewer).ReportSource)
        End Using
    End Sub

    <Fact> Public Sub ReportReachesItsSectionsByName()
        Dim report As New rptProdutosCategorias
        report.SetDataSource(New ProdutosCategorias)
        Assert.Equal({"ReportHeader", "PageHeader", "GroupHeader", "Details", "GroupFooter", "ReportFooter", "PageFooter"},
                     {report.Section1, report.Section2, report.Section6, report.Section3, report.Section7, report.Section4, report.Section5}.Select(Function(s) s.Kind))
        Assert.Equal("Produtos por Categoria", report.Section1.Text)
    End Sub

    <Fact> Public Sub CachedSourceCreatesANewReportWithItsSiteForTheViewer()
        Dim source As New CachedrptProdutosCategorias
        Dim container As New ComponentModel.Container
        container.Add(source)
        Dim first As CrystalDecisions.CrystalReports.Engine.ReportDocument = source.CreateReport()
        Assert.IsType(Of rptProdutosCategorias)(first)
        ' Each CreateReport call must return a new report instance rather than reuse the first
        ' one.
        Assert.NotSame(first, source.CreateReport())
        Assert.Same(source.Site, first.Site)
        ' Setting the cached source makes the viewer call CreateReport and print the resulting
        ' report.
        Dim viewer As New CrystalReportViewer With {.ReportSource = source}
        Assert.StartsWith("Produtos por Categoria", viewer.Text)
    End Sub
End Class
