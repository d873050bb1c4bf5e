Option Strict Off
Option Explicit On

''' <summary>
''' 総括表の印刷プレビュー：p_総括表（Print SEQ順）とp_総括表ヘッダを帳票に表示する
''' </summary>
Public Class S_view1

    ' 帳票と印刷テーブル（S_view3 は明細のもの）
    Protected ReportFile As String = "Soukatuhyou.rdlc"
    ''' <summary>
    ''' Load reads this table and the one named with ヘッダ appended to it; S_view3 assigns both fields
    ''' in its constructor, which runs after these initializers, so its values are the ones Load
    ''' uses.
    ''' </summary>
    Protected PrintTable As String = "p_総括表"

    Private Sub S_view1_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Dim strCon As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Application.StartupPath & "\KOKU-A-DB4.mdb;Persist Security Info=False"

        ' DB stays closed while the OLE DB connection reads the file, and the Finally reopens it
        ' even when a query or the report setup throws, so other forms find DB open after Load.
        DB.Close()

        Try
            Using con As New OleDbConnection(strCon)
                con.Open()
                Dim rows As New DataTable, header As New DataTable
                Dim da As New OleDbDataAdapter(New OleDbCommand("SELECT * FROM " & PrintTable & " ORDER BY [Print SEQ]", con))
                da.Fill(rows)
                da = New OleDbDataAdapter(New OleDbCommand("SELECT * FROM " & PrintTable & "ヘッダ", con))
                da.Fill(header)

                With ReportViewer1
                    .Reset()
                    .ProcessingMode = Microsoft.Reporting.WinForms.ProcessingMode.Local
                    ' The path is built from the start folder, not the working folder, so the
                    ' report opens wherever the current directory points.
                    .LocalReport.ReportPath = Application.StartupPath & "\" & ReportFile
                    .LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource With {.Name = "DataSet1", .Value = rows})
                    .LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource With {.Name = "DataSet2", .Value = header})
                    .SetDisplayMode(Microsoft.Reporting.WinForms.DisplayMode.PrintLayout)
                    .RefreshReport()
                End With
            End Using
        Finally
            DB = DAODBEngine_definst.OpenDatabase(Application.StartupPath & "\KOKU-A-DB4.mdb")
        End Try
    End Sub
End Class
