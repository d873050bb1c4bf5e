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
                    MakeDatabase(Application.StartupPath & "/KOKU-A-DB4.mdb")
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
        t.IsBackground = True
        t.Start()
        If Not t.Join(60000) Then
            Throw New TimeoutException("the test's UI thread is still busy; open: " & String.Join(", ", Application.OpenForms.Cast(Of Form).Select(Function(f) f.Name & " " & f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)?.GetValue(f))))
        End If
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    ''' <summary>A new database from the program's schema script.</summary>
    Public Sub MakeDatabase(ByVal path As String)
        IO.File.Delete(path)
        Process.Start(New ProcessStartInfo("sqlite3", """" & path & """ "".read KOKU-A-DB4.sql""") With {.UseShellExecute = False}).WaitForExit()
    End Sub

    ''' <summary>Runs SQL on the test's database (or another file) beside the program's own connection.</summary>
    Public Sub Sql(ByVal query As String, Optional ByVal path As String = Nothing)
        Dim other As DAO.Database = DAODBEngine_definst.OpenDatabase(If(path, Application.StartupPath & "/KOKU-A-DB4.mdb"))
        other.Execute(query)
        other.Close()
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
        ToDialog(AddressOf button.PerformClick, dialogType, check)
    End Sub

    ''' <summary>Does what opens a dialog of the given type: the dialog is handed to check, then closed; the program's own dialog must be disposed once that returns.</summary>
    Public Sub ToDialog(ByVal open As Action, ByVal dialogType As Type, ByVal check As Action(Of Form))
        Dim seen As Form = Nothing
        Using timer As New System.Windows.Forms.Timer With {.Interval = 50}
            AddHandler timer.Tick,
                Sub()
                    For Each f As Form In Application.OpenForms
                        If f.GetType() Is dialogType AndAlso f.Visible AndAlso seen Is Nothing Then
                            seen = f
                            Try
                                check(f)
                            Finally
                                If f.DialogResult = DialogResult.None Then f.Close()
                            End Try
                            Return
                        End If
                    Next
                End Sub
            timer.Start()
            open()
        End Using
        Assert.True(seen IsNot Nothing, dialogType.Name & " was not shown")
        Assert.True(seen.IsDisposed OrElse seen.GetType().Assembly IsNot GetType(MainMenu).Assembly, dialogType.Name & " was not disposed")
    End Sub

    ''' <summary>The rows of a report preview's data set, each row's cells joined with "|".</summary>
    Public Function ReportRows(ByVal viewer As Control, ByVal dataSet As String) As List(Of String)
        Dim grid As DataGridView = CType(viewer.Controls.Find(dataSet, True)(0), DataGridView)
        Return grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) String.Join("|", r.Cells.Cast(Of DataGridViewCell).Select(Function(c) CStr(c.FormattedValue)))).ToList()
    End Function

    ''' <summary>Types into a grid cell as a user would: the cell is edited, then left for the given one, so that it is validated.</summary>
    Public Sub TypeCell(ByVal grid As DataGridView, ByVal col As Integer, ByVal row As Integer, ByVal text As String, Optional ByVal nextCol As Integer = 0)
        grid.CurrentCell = grid.Item(col, row)
        grid.BeginEdit(True)
        If TypeOf grid.EditingControl Is DateTimePicker Then
            CType(grid.EditingControl, DateTimePicker).Value = CDate(text)
        ElseIf TypeOf grid.EditingControl Is ComboBox Then
            CType(grid.EditingControl, ComboBox).SelectedItem = text
        Else
            grid.EditingControl.Text = text
        End If
        Try
            grid.CurrentCell = grid.Item(nextCol, row)
        Catch ex As InvalidOperationException
        End Try
    End Sub

    ''' <summary>Offices and purchasers to work with.</summary>
    Public Sub SampleData()
        Sql("INSERT INTO t_登録番号一覧 VALUES ('12-3456-78', 1, '東西石油', '東西系列', '北港', '東京都千代田区1')")
        Sql("INSERT INTO t_購入者一覧 VALUES (1, '山田太郎', 'ヤマダ', '焼津市1', '054-1', '焼津漁協'), (2, '鈴木花子', 'スズキ', '焼津市2', '054-2', ''), (3, '佐藤次郎', 'サトウ', '焼津市3', '054-3', '')")
    End Sub

    ''' <summary>Goes from the main menu through S_Menu and S_List to a new sheet of that month.</summary>
    Public Function NewSheet(ByVal year As String, ByVal month As String) As S_hyou
        MainMenu.DefInstance.Show()
        MainMenu.DefInstance._Cmd_2.PerformClick()
        S_Menu.DefInstance.CmbTouroku.SelectedIndex = 0
        S_Menu.DefInstance.txtInputer.Text = "田中"
        S_Menu.DefInstance.CmdNext.PerformClick()
        S_List.DefInstance.txtYear.Text = year
        S_List.DefInstance.txtMonth.Text = month
        Using answers As New MsgBoxAnswers(MsgBoxResult.Yes)
            S_List.DefInstance.CmdNew.PerformClick()
        End Using
        Return S_hyou.DefInstance
    End Function

    ''' <summary>Enters one row of a sheet: day, purchaser No and quantity.</summary>
    Public Sub EnterRow(ByVal sheet As S_hyou, ByVal row As Integer, ByVal day As String, ByVal no As String, ByVal quantity As String)
        TypeCell(sheet.gvList, 1, row, day, 1)
        TypeCell(sheet.gvList, 2, row, no, 1)
        TypeCell(sheet.gvList, 7, row, quantity, 1)
    End Sub

    ''' <summary>The sheet grid's data rows, as "day|No|name|quantity".</summary>
    Public Function SheetRows(ByVal grid As DataGridView) As List(Of String)
        Return grid.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) String.Join("|", {r.Cells(1).Value, r.Cells(2).Value, GetName(CStr(r.Cells(3).Value)), r.Cells(7).Value})).ToList()
    End Function

    ''' <summary>Opens the detail sheet of a sheet row through its 明細の有無 button (saving the sheet first) and hands it to work.</summary>
    Public Sub WithMeisai(ByVal sheet As S_hyou, ByVal row As Integer, ByVal work As Action(Of S_Meisai))
        sheet.gvList.CurrentCell = sheet.gvList.Item(8, row)
        Dim answers As New MsgBoxAnswers(MsgBoxResult.Yes)
        ToDialog(Sub() GetType(DataGridView).GetMethod("OnCellContentClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(sheet.gvList, {New DataGridViewCellEventArgs(8, row)}),
                 GetType(S_Meisai),
                 Sub(f)
                     answers.Dispose()
                     work(CType(f, S_Meisai))
                 End Sub)
    End Sub

    ''' <summary>Enters one row of a detail sheet: date, purchaser No and quantity.</summary>
    Public Sub EnterDetail(ByVal detail As S_Meisai, ByVal row As Integer, ByVal day As String, ByVal no As String, ByVal quantity As String)
        TypeCell(detail.gvList, 1, row, day, 2)
        TypeCell(detail.gvList, 2, row, no, 1)
        TypeCell(detail.gvList, 6, row, quantity, 1)
    End Sub

    ''' <summary>A sheet of 2020/05 with one saved row: day 3, purchaser 1, quantity 100.</summary>
    Public Function SheetWithARow() As S_hyou
        SampleData()
        Dim sheet As S_hyou = NewSheet("2020", "5")
        EnterRow(sheet, 0, "3", "1", "100")
        Return sheet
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
