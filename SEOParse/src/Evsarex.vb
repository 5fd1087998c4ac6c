''' <summary>
''' Extracts the text between the first FromText and the first ToText after it, returning an empty
''' string when either is missing; the keyword page uses it to cut HTML apart.
''' </summary>
Public Module Evsarex
    Public Function StringFromTo(ByVal InText As String, ByVal FromText As String, ByVal ToText As String, Optional ByVal IncludeFromText As Boolean = True, Optional ByVal CaseSensitive As Boolean = False)
        Dim SPos As Integer
        Dim EPos As Integer
        Dim NewText As String = InText
        ' Lowercased copies are searched, but the positions found are applied to the untouched
        ' InText, so the result keeps its original case.
        If CaseSensitive = False Then
            NewText = LCase(NewText)
            FromText = LCase(FromText)
            ToText = LCase(ToText)
        End If
        SPos = InStr(1, NewText, FromText)
        If SPos = 0 Then
            Return ""
        Else
            ' The search for ToText starts right after FromText. For example, "x<b>hi</b>" with
            ' "<b>" and "</b>" gives "hi".
            EPos = InStr(SPos + Len(FromText), NewText, ToText)
            If EPos = 0 Then
                Return ""
            Else
                If IncludeFromText = True Then
                    Return Mid(InText, SPos, EPos - SPos)
                Else
                    Return Mid(InText, SPos + Len(FromText), EPos - SPos - Len(FromText))
                End If
            End If
        End If
    End Function
End Module
