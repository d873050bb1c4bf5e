Friend Class F_Main
    Inherits BaseForm
End Class
