Public Class GoogleSandboxItem
    Dim m_Keyword As String
    Dim m_SearchVolume As Long
    Dim m_Competition As Long


    Property Keyword() As String
        Get
            Return m_Keyword
        End Get
        Set(ByVal value As String)
            m_Keyword = value
        End Set
    End Property

    Property SearchVolume() As Long
        Get
            Return m_SearchVolume
        End Get
        Set(ByVal value As Long)
            m_SearchVolume = value
        End Set
    End Property

    Property Competition() As Long
        Get
            Return m_Competition
        End Get
        Set(ByVal value As Long)
            m_Competition = value
        End Set
    End Property

End Class
