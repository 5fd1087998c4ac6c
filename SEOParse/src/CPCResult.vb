''' <summary>
''' Holds one keyword's click and cost-per-click figures and the date of that data. The Clicks and
''' CPC setters raise small or negative values to a floor. Until they are set, both getters return
''' 0.
''' </summary>
Public Class CPCResult
    Private m_keyword As String
    Private m_clicks As Double
    Private m_CPC As Double
    Private m_DataDate As DateTime

    Public Property Keyword() As String
        Get
            Return m_keyword
        End Get
        Set(ByVal Value As String)
            m_keyword = Value
        End Set
    End Property

    Public Property Clicks() As Double
        Get
            Return m_clicks
        End Get
        Set(ByVal Value As Double)
            ' Values at or below 0.1 are stored as 0.1. For example, 0 or -3 become 0.1, and 0.1
            ' itself also becomes 0.1.
            If Value > 0.1 Then
                m_clicks = Value
            Else
                m_clicks = 0.1
            End If
        End Set
    End Property

    Public Property CPC() As Double
        Get
            Return m_CPC
        End Get
        Set(ByVal Value As Double)
            ' Values at or below 0.05, including zero and negatives, are stored as 0.05.
            If Value > 0.05 Then
                m_CPC = Value
            Else
                m_CPC = 0.05
            End If
        End Set
    End Property

    Public Property DataDate() As DateTime
        Get
            Return m_DataDate
        End Get
        Set(ByVal Value As DateTime)
            m_DataDate = Value
        End Set
    End Property

End Class
