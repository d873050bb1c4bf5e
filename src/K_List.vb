Friend Class K_List
    Inherits BaseForm

    Private Shared m_DefInstance As K_List

    Public Shared ReadOnly Property DefInstance() As K_List
        Get
            Return DefaultOf(m_DefInstance)
        End Get
    End Property
End Class
