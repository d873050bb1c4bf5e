Friend Class S_view3
    Inherits BaseForm
End Class
