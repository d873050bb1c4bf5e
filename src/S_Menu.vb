Friend Class S_Menu
    Inherits BaseForm

    Private Shared m_DefInstance As S_Menu

    Public Shared ReadOnly Property DefInstance() As S_Menu
        Get
            Return DefaultOf(m_DefInstance)
        End Get
    End Property
End Class
