Option Strict Off
Option Explicit On

''' <summary>
''' 各画面の基底フォーム：バージョン表示と文字の大きさ（小・中・大）の選択
''' </summary>
Public Class BaseForm

    '文字の大きさの倍率（小・中・大）
    Private ReadOnly baseSizes As New Dictionary(Of Control, Single)

    ''' <summary>
    ''' DefInstance の既定インスタンス：ないとき、閉じられたときは新しく作る
    ''' </summary>
    Protected Shared Function DefaultOf(Of T As {Form, New})(ByRef instance As T) As T
        ' Returns the caller's shared form field, first replacing it with a new form when it is
        ' Nothing or when the previous form was closed and disposed. Because the field is passed
        ' ByRef, the new form is stored back into it, so a DefInstance screen can be shown again
        ' after Close.
        If instance Is Nothing OrElse instance.IsDisposed Then instance = New T()
        Return instance
    End Function

    '文字の大きさの選択
    Private Sub rdSize_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rdSmall.CheckedChanged, rdMedium.CheckedChanged, rdBig.CheckedChanged
        ' CheckedChanged fires for the button being unchecked as well as the one being checked, so
        ' only the checked button applies a rate and the fonts change once per choice.
        If Not CType(sender, RadioButton).Checked Then Exit Sub
        SetFontRate(Me, If(sender Is rdSmall, 1.0F, If(sender Is rdMedium, 1.2F, 1.4F)))
    End Sub

    Private Sub SetFontRate(ByVal parent As Control, ByVal rate As Single)
        For Each c As Control In parent.Controls
            ' The size panel and version label are skipped before the recursion, so their children
            ' keep their size too.
            If c Is pnlSize OrElse c Is lblVersion Then Continue For
            ' Each control's first size is stored once, and every rate multiplies that stored
            ' size. Sizes therefore never compound: a 9pt control becomes 10.8pt at 1.2 and 12.6pt
            ' at 1.4, and returns to 9pt at 1.0.
            If Not baseSizes.ContainsKey(c) Then baseSizes(c) = c.Font.SizeInPoints
            c.Font = New Font(c.Font.Name, baseSizes(c) * rate, c.Font.Style, GraphicsUnit.Point, c.Font.GdiCharSet)
            ' Recurses so that controls inside panels and group boxes are resized as well.
            SetFontRate(c, rate)
        Next
    End Sub
End Class
