Friend Class S_List
    Inherits BaseForm

    Private Shared m_DefInstance As S_List

    Public Shared ReadOnly Property DefInstance() As S_List
        Get
            Return DefaultOf(m_DefInstance)
        End Get
    End Property
End Class
