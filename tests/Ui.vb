Imports System.Reflection
Imports System.Threading

''' <summary>
''' Runs a test's body on a UI thread of its own, beside a fresh database in the startup folder,
''' and closes every form it left open.
''' </summary>
Friend Module Ui
    Public Sub Run(ByVal body As Action)
        Dim failure As Exception = Nothing
        Dim t As New Thread(
            Sub()
                Try
                    Environment.CurrentDirectory = Application.StartupPath
                    Dim path As String = Application.StartupPath & "/KOKU-A-DB4.mdb"
                    IO.File.Delete(path)
                    Process.Start(New ProcessStartInfo("sqlite3", """" & path & """ "".read KOKU-A-DB4.sql""") With {.UseShellExecute = False}).WaitForExit()
                    body()
                Catch ex As Exception
                    failure = ex
                Finally
                    For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                        f.Dispose()
                    Next
                    If DB IsNot Nothing Then DB.Close()
                    DB = Nothing
                End Try
            End Sub)
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        t.Join()
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    ''' <summary>Runs SQL on the test's database beside the program's own connection.</summary>
    Public Sub Sql(ByVal query As String)
        DAODBEngine_definst.OpenDatabase(Application.StartupPath & "/KOKU-A-DB4.mdb").Execute(query)
    End Sub

    ''' <summary>The values of a query's first column, as text.</summary>
    Public Function Column(ByVal query As String) As List(Of String)
        Dim r As DAO.Recordset = DB.OpenRecordset(query)
        Dim values As New List(Of String)
        Do Until r.EOF
            values.Add(CStr(r.Fields(0).Value))
            r.MoveNext()
        Loop
        Return values
    End Function

    ''' <summary>Clicks a button while a dialog of the given type shows: the dialog is handed to check, then closed.</summary>
    Public Sub ClickToDialog(ByVal button As Button, ByVal dialogType As Type, ByVal check As Action(Of Form))
        Dim seen As Boolean = False
        Using timer As New System.Windows.Forms.Timer With {.Interval = 50}
            AddHandler timer.Tick,
                Sub()
                    For Each f As Form In Application.OpenForms
                        If f.GetType() Is dialogType AndAlso f.Visible AndAlso Not seen Then
                            seen = True
                            Try
                                check(f)
                            Finally
                                f.Close()
                            End Try
                            Return
                        End If
                    Next
                End Sub
            timer.Start()
            button.PerformClick()
        End Using
        Assert.True(seen, dialogType.Name & " was not shown")
    End Sub

    ''' <summary>The rows of a report preview's data set, each row's cells joined with "|".</summary>
    Public Function ReportRows(ByVal viewer As Control, ByVal dataSet As String) As List(Of String)
        Dim grid As DataGridView = CType(viewer.Controls.Find(dataSet, True)(0), DataGridView)
        Return grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) String.Join("|", r.Cells.Cast(Of DataGridViewCell).Select(Function(c) CStr(c.FormattedValue)))).ToList()
    End Function
End Module

''' <summary>
''' Answers each message box that opens, in turn, with the given answers (OK once they run out), and
''' records its text.
''' </summary>
Friend Class MsgBoxAnswers
    Implements IDisposable

    Public ReadOnly Texts As New List(Of String)
    Private ReadOnly answers As Queue(Of MsgBoxResult)
    Private ReadOnly answered As New HashSet(Of Form)
    Private WithEvents timer As New System.Windows.Forms.Timer With {.Interval = 20}

    Public Sub New(ParamArray answers() As MsgBoxResult)
        Me.answers = New Queue(Of MsgBoxResult)(answers)
        timer.Start()
    End Sub

    Private Sub timer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles timer.Tick
        For Each f As Form In Application.OpenForms
            If f.GetType().Name = "MessageBoxForm" AndAlso f.Visible AndAlso answered.Add(f) Then
                Texts.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                f.DialogResult = CType(If(answers.Count > 0, answers.Dequeue(), MsgBoxResult.Ok), DialogResult)
                Return
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        timer.Dispose()
    End Sub
End Class
