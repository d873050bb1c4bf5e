Friend Class S_view1
    Inherits BaseForm
End Class
