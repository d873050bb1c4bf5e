Imports System.Reflection

''' <summary>
''' Only a Yes answer to the end-of-system question may close the database; a No must leave DB open
''' and the menu showing.
''' </summary>
Public Class MainMenuTests

    <Fact>
    Public Sub EndAsksAndOnlyYesClosesTheDatabase()
        Ui.Run(
            Sub()
                Dim menu As MainMenu = MainMenu.DefInstance
                menu.Show()
                Assert.NotNull(DB)
                ' No is the only queued answer, so the click must stop after its question, which
                ' the two asserts after the block check.
                Using answers As New MsgBoxAnswers(MsgBoxResult.No)
                    menu.CmdEnd.PerformClick()
                    Assert.Equal({"システムを終了します。よろしいですか？"}, answers.Texts)
                End Using
                Assert.NotNull(DB)
                Assert.True(menu.Visible)
                ' A Yes lets the same click go on: DB becomes Nothing and the menu is disposed.
                Using answers As New MsgBoxAnswers(MsgBoxResult.Yes)
                    menu.CmdEnd.PerformClick()
                End Using
                Assert.Null(DB)
                Assert.True(menu.IsDisposed)
            End Sub)
    End Sub

    <Fact>
    Public Sub CloseBoxGoesThroughTheSameQuestion()
        Ui.Run(
            Sub()
                Dim menu As MainMenu = MainMenu.DefInstance
                menu.Show()
                ' WndProc is protected, so the hand-built system-command message is handed to it
                ' by reflection below instead of being posted.
                Dim m As Message = Message.Create(menu.Handle, 274, New IntPtr(61539), IntPtr.Zero)
                Using answers As New MsgBoxAnswers(MsgBoxResult.No)
                    ' Mono's window manager close: SC_CLOSE, then WM_CLOSE through the form's close path.
                    GetType(MainMenu).GetMethod("WndProc", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(menu, {m})
                    menu.Close()
                    ' Both the system command and Close ran, yet one text is recorded, so the two
                    ' routes share a single question; the No cancels the close, keeping the form
                    ' and DB.
                    Assert.Equal({"システムを終了します。よろしいですか？"}, answers.Texts)
                End Using
                Assert.False(menu.IsDisposed)
                Assert.NotNull(DB)
            End Sub)
    End Sub

    <Fact>
    Public Sub EachMenuButtonOpensItsOwnArea()
        Ui.Run(
            Sub()
                Dim menu As MainMenu = MainMenu.DefInstance
                menu.Show()
                ' Each area is a factory, so DefInstance is read after the click; index i matches
                ' the button whose control-array index is i.
                Dim areas() As Func(Of Form) = {Function() J_List.DefInstance, Function() K_List.DefInstance, Function() S_Menu.DefInstance}
                For Each button As Button In {menu._Cmd_0, menu._Cmd_1, menu._Cmd_2}
                    ' The menu is shown again on every pass because each click hides it.
                    menu.Show()
                    button.PerformClick()
                    Assert.False(menu.Visible)
                    For i As Integer = 0 To 2
                        ' The clicked button's area must be the only one of the three that is
                        ' visible.
                        Assert.Equal(menu.Cmd.GetIndex(button) = i, areas(i)().Visible)
                    Next
                    ' The shown area is hidden again so the next button's visibility check starts
                    ' from all three hidden.
                    areas(menu.Cmd.GetIndex(button))().Hide()
                Next
            End Sub)
    End Sub

    <Fact>
    Public Sub TheSizeChoiceScalesTheCharactersAndBack()
        Ui.Run(
            Sub()
                Dim menu As MainMenu = MainMenu.DefInstance
                menu.Show()
                menu.rdBig.Checked = True
                ' The big choice scales the 12-point font by 1.4, giving 16.8, compared to one
                ' decimal place; the small choice must bring it back to 12.
                Assert.Equal(12.0F * 1.4F, menu.CmdEnd.Font.SizeInPoints, 1)
                menu.rdSmall.Checked = True
                Assert.Equal(12.0F, menu.CmdEnd.Font.SizeInPoints, 1)
            End Sub)
    End Sub
End Class
