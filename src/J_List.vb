Friend Class J_List
    Inherits BaseForm

    Private Shared m_DefInstance As J_List

    Public Shared ReadOnly Property DefInstance() As J_List
        Get
            Return DefaultOf(m_DefInstance)
        End Get
    End Property
End Class
