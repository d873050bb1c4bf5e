Imports Microsoft.Reporting.WinForms
Imports System.Data.OleDb

Public Class J_view

    Private Sub J_view_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        Dim strCon As String

        strCon = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Application.StartupPath & "\KOKU-A-DB4.mdb;Persist Security Info=False"

        ' Closes the shared DAO database before reading the same file through OLE DB; it is
        ' reopened after the report loads, or fails to.
        DB.Close()

        Try
            Using con As New OleDbConnection(strCon)
                con.Open()
                Dim cmd As New OleDbCommand("SELECT * FROM p_登録番号一覧", con)

                Dim da As New OleDbDataAdapter(cmd)
                Dim ds As New DsListJigyosyo
                da.Fill(ds.DataTable1)

                With ReportViewer1

                    .Reset()
                    .ProcessingMode = ProcessingMode.Local
                    ' Uses the startup folder, as the database path does.
                    .LocalReport.ReportPath = Application.StartupPath & "\ListJigyousyo.rdlc"

                    Dim datasourceset As New ReportDataSource
                    ' Must match the dataset name defined in ListJigyousyo.rdlc, or the report shows
                    ' no data.
                    datasourceset.Name = "DataSet1"
                    datasourceset.Value = ds.DataTable1
                    .SetDisplayMode(DisplayMode.PrintLayout)
                    .LocalReport.DataSources.Add(datasourceset)
                    .RefreshReport()

                End With

            End Using
        Finally
            DB = DAODBEngine_definst.OpenDatabase(Application.StartupPath & "\KOKU-A-DB4.mdb")
        End Try

    End Sub
End Class
