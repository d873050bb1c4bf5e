Imports System.Data.OleDb
Public Class K_view

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub K_view_Load(sender As Object, e As EventArgs) Handles MyBase.Load


        Dim connectionString As String = _
        "Provider=Microsoft.Jet.OLEDB.4.0;" & _
        "Data Source=" & Application.StartupPath & "\KOKU-A-DB4.mdb;" & _
        "Persist Security Info=False"


        ' The shared DAO database is closed while OLE DB reads the same file, and reopened at the
        ' end, even if anything in between throws.
        DB.Close()

        Try
            Using myConnection As New OleDbConnection(connectionString)
                myConnection.Open()
                Dim myCommand As New OleDbCommand("SELECT * FROM p_購入者一覧", myConnection)
                Dim oledbda As New OleDbDataAdapter(myCommand)
                Dim ds As New DsListKounyusya
                oledbda.Fill(ds.DataTable1)


                ' Reset clears any earlier report definition and data sources before the new ones are
                ' added.
                ReportViewer1.Reset()

                ' The report file is found from the startup folder, as the database is.
                ReportViewer1.ProcessingMode = Microsoft.Reporting.WinForms.ProcessingMode.Local
                'RDLCファイルのパスは起動フォルダからのパスを指定する
                ReportViewer1.LocalReport.ReportPath = Application.StartupPath & _
                                                        "\ListKounyusya.rdlc"

                Dim rds As New Microsoft.Reporting.WinForms.ReportDataSource()
                rds.Name = "DataSet1"                       'ReportDataSetの名前と同一にする
                rds.Value = ds.DataTable1                   'DataSetのTableオブジェクトを設定

                ReportViewer1.SetDisplayMode(Microsoft.Reporting.WinForms.DisplayMode.PrintLayout)
                ReportViewer1.LocalReport.DataSources.Add(rds)  'データソースを追加
                ReportViewer1.RefreshReport()                     'レポート再表示

            End Using
        Finally
            DB = DAODBEngine_definst.OpenDatabase(Application.StartupPath + "\KOKU-A-DB4.mdb")
        End Try

    End Sub
End Class
