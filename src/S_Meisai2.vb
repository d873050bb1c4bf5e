Friend Class S_Meisai2
    Inherits BaseForm
End Class
