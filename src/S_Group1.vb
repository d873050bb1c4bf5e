Friend Class S_Group1
    Inherits BaseForm

    Public Opener As Form
End Class
