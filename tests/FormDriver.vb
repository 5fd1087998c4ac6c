''' <summary>
''' Drives forms as a user does: answers the modal dialogs a handler opens, and lets the message
''' loop run while a crawl's timer ticks.
''' </summary>
Public Module FormDriver

    ''' <summary>
    ''' Runs act; each modal dialog that opens meanwhile is handed, in turn, to the next answer,
    ''' which fills it and closes it (for example by clicking OK).
    ''' </summary>
    Public Sub WithDialogs(ByVal act As Action, ByVal ParamArray answers() As Action(Of Form))
        Dim handled As New List(Of Form)
        Dim nextAnswer As Integer = 0
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms
                                   If f.Modal AndAlso f.Visible AndAlso Not handled.Contains(f) AndAlso nextAnswer < answers.Length Then
                                       handled.Add(f)
                                       nextAnswer += 1
                                       answers(nextAnswer - 1)(f)
                                       Exit For
                                   End If
                               Next
                           End Sub
        t.Start()
        Try
            act()
            Pump(Function() nextAnswer >= answers.Length, 10)
        Finally
            t.Stop()
        End Try
        Assert.Equal(answers.Length, nextAnswer)
    End Sub

    ''' <summary>
    ''' Closes a dialog with the given result, as its button would.
    ''' </summary>
    Public Function Answer(ByVal result As DialogResult) As Action(Of Form)
        Return Sub(f) f.DialogResult = result
    End Function

    ''' <summary>
    ''' Runs the message loop until done() holds or the seconds run out; returns done().
    ''' </summary>
    Public Function Pump(ByVal done As Func(Of Boolean), ByVal seconds As Integer) As Boolean
        Dim until As DateTime = DateTime.Now.AddSeconds(seconds)
        While Not done() AndAlso DateTime.Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
        Return done()
    End Function

End Module
