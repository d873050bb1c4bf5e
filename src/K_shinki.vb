Friend Class K_shinki
    Inherits BaseForm

    Private Shared m_DefInstance As K_shinki

    Public Shared ReadOnly Property DefInstance() As K_shinki
        Get
            Return DefaultOf(m_DefInstance)
        End Get
    End Property
End Class
