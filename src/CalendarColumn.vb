Public Class CalendarColumn
    Inherits DataGridViewColumn
    Public Sub New()
        MyBase.New(New DataGridViewTextBoxCell())
    End Sub
End Class
