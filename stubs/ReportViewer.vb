' Stand-in for Microsoft.Reporting.WinForms' ReportViewer (a report renderer, not served here): a
' plain control that reads the report definition (.rdlc) at ReportPath and shows, for each of its
' data sets, the rows of the data source of that name, its fields as columns.
Imports System.Xml.Linq

Namespace Microsoft.Reporting.WinForms

    Public Enum ProcessingMode
        Local
        Remote
    End Enum

    Public Enum DisplayMode
        Normal
        PrintLayout
    End Enum

    Public Class ReportDataSource
        Public Property Name As String
        Public Property Value As Object
    End Class

    Public Class LocalReport
        Public Property ReportPath As String
        Public ReadOnly Property DataSources As New List(Of ReportDataSource)
    End Class

    Public Class ReportViewer
        Inherits UserControl

        Public Property ProcessingMode As ProcessingMode
        Public Property LocalReport As New LocalReport

        Public Sub Reset()
            LocalReport = New LocalReport
            Controls.Clear()
        End Sub

        ''' <summary>
        ''' Does nothing here; ReportViewer switches to print layout.
        ''' </summary>
        Public Sub SetDisplayMode(ByVal mode As DisplayMode)
        End Sub

        ''' <summary>
        ''' Only each data set's fields are shown, as a grid; ReportViewer renders the report's own
        ''' layout and expressions.
        ''' </summary>
        Public Sub RefreshReport()
            Controls.Clear()
            Dim report As XElement = XDocument.Load(LocalReport.ReportPath.Replace("\", "/")).Root
            Dim ns As XNamespace = report.Name.Namespace
            Dim page As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .FlowDirection = FlowDirection.TopDown, .WrapContents = False, .AutoScroll = True}
            Controls.Add(page)
            For Each dataSet As XElement In report.Descendants(ns + "DataSet")
                Dim name As String = dataSet.Attribute("Name").Value
                Dim source As ReportDataSource = LocalReport.DataSources.Find(Function(d) d.Name = name)
                If source Is Nothing Then Continue For
                Dim fields() As String = dataSet.Descendants(ns + "DataField").Select(Function(f) f.Value).ToArray()
                Dim grid As New DataGridView With {.Name = name, .ReadOnly = True, .AllowUserToAddRows = False, .RowHeadersVisible = False,
                    .Width = Math.Max(ClientSize.Width - 30, 300)}
                grid.DataSource = New DataView(CType(source.Value, DataTable)).ToTable(False, fields)
                page.Controls.Add(grid)
                grid.AutoResizeColumns()
                grid.Height = grid.ColumnHeadersHeight + (grid.RowCount + 1) * grid.RowTemplate.Height
            Next
        End Sub
    End Class

End Namespace
