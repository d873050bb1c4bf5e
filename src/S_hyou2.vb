Friend Class S_hyou2
    Inherits BaseForm

    Private Shared m_DefInstance As S_hyou2

    Public Shared ReadOnly Property DefInstance() As S_hyou2
        Get
            Return DefaultOf(m_DefInstance)
        End Get
    End Property
End Class
