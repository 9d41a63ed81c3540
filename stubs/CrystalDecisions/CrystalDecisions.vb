' Stand-in for the Crystal Reports engine, viewer and cached report source, which are Windows-only.
' It prints a report as plain text from a layout of one section a line: the section's kind, a tab
' and its text, where {Table.Column} stands for that column of the row being printed.

Namespace CrystalDecisions.CrystalReports.Engine
    Public Class Section
        Public Kind, Text As String
    End Class

    Public Class ReportDefinition
        Public ReadOnly Sections As New List(Of Section)
    End Class

    Public Class ReportDocument
        Inherits System.ComponentModel.Component
        Private definition As ReportDefinition
        Private data As DataSet

        Public Overridable Property ResourceName As String

        ''' <summary>
        ''' The layout, read once from the resource named by the report type's namespace and ResourceName.
        ''' </summary>
        Public ReadOnly Property ReportDefinition As ReportDefinition
            Get
                If definition Is Nothing Then
                    definition = New ReportDefinition
                    Using reader As New IO.StreamReader(Me.GetType().Assembly.GetManifestResourceStream(Me.GetType().Namespace & "." & ResourceName))
                        Do While reader.Peek() >= 0
                            Dim line As String = reader.ReadLine()
                            definition.Sections.Add(New Section With {.Kind = line.Substring(0, line.IndexOf(vbTab)), .Text = line.Substring(line.IndexOf(vbTab) + 1)})
                        Loop
                    End Using
                End If
                Return definition
            End Get
        End Property

        Public Sub SetDataSource(ByVal dataSet As DataSet)
            data = dataSet
        End Sub

        ''' <summary>
        ''' Headers; then, for each row of the table that the group header names, the group header, the
        ''' rows related to it through the data set's relation and the group footer; then footers.
        ''' </summary>
        Friend Function PrintText() As String
            Dim out As New System.Text.StringBuilder
            Dim print = Sub(kind As String, row As DataRow)
                            For Each section In ReportDefinition.Sections.FindAll(Function(s) s.Kind = kind)
                                out.AppendLine(Regex.Replace(section.Text, "\{(\w+)\.(\w+)\}", Function(m) row(m.Groups(2).Value).ToString()))
                            Next
                        End Sub
            print("ReportHeader", Nothing)
            print("PageHeader", Nothing)
            If data IsNot Nothing Then
                Dim group As Section = ReportDefinition.Sections.Find(Function(s) s.Kind = "GroupHeader")
                For Each master As DataRow In data.Tables(Regex.Match(group.Text, "\{(\w+)\.").Groups(1).Value).Rows
                    print("GroupHeader", master)
                    For Each detail In master.GetChildRows(master.Table.ChildRelations(0))
                        print("Details", detail)
                    Next
                    print("GroupFooter", master)
                Next
            End If
            print("ReportFooter", Nothing)
            print("PageFooter", Nothing)
            Return out.ToString()
        End Function
    End Class

    Public Class ReportClass
        Inherits ReportDocument
    End Class
End Namespace

Namespace CrystalDecisions.Windows.Forms
    ''' <summary>
    ''' Shows its report source printed, as read-only, scrollable text.
    ''' </summary>
    Public Class CrystalReportViewer
        Inherits System.Windows.Forms.TextBox
        Private source As Object

        Public Sub New()
            Multiline = True
            Me.ReadOnly = True
            WordWrap = False
            ScrollBars = System.Windows.Forms.ScrollBars.Both
        End Sub

        Public Property ActiveViewIndex As Integer

        Public Property ReportSource As Object
            Get
                Return source
            End Get
            Set(ByVal value As Object)
                source = value
                If TypeOf value Is Global.CrystalDecisions.ReportSource.ICachedReport Then value = DirectCast(value, Global.CrystalDecisions.ReportSource.ICachedReport).CreateReport()
                Dim report As CrystalReports.Engine.ReportDocument = TryCast(value, CrystalReports.Engine.ReportDocument)
                Text = If(report Is Nothing, "", report.PrintText())
                [Select](0, 0)
            End Set
        End Property
    End Class
End Namespace

Namespace CrystalDecisions.ReportSource
    Public Interface ICachedReport
        Property IsCacheable As Boolean
        Property ShareDBLogonInfo As Boolean
        Property CacheTimeOut As TimeSpan
        Function CreateReport() As CrystalReports.Engine.ReportDocument
        Function GetCustomizedCacheKey(ByVal request As [Shared].RequestContext) As String
    End Interface

    Public Class CachedReportConstants
        Public Shared ReadOnly DEFAULT_TIMEOUT As TimeSpan = TimeSpan.FromHours(1)
    End Class
End Namespace

Namespace CrystalDecisions.Shared
    Public Class ExportOptions
    End Class

    Public Class RequestContext
    End Class
End Namespace
