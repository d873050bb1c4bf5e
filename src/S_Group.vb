Friend Class S_Group
    Inherits BaseForm

    Public Opener As Form
End Class
