''' <summary>
''' Drives forms as a user does: answers the modal dialogs a handler opens, and lets the message
''' loop run while a crawl's timer ticks; also gives a test its own folder and report files.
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
    ''' Calls a non-public method of the given type on target: a form's own save methods (a file
    ''' dialog would block), the raisers of the events a user's click sets off, or the handlers
    ''' of events that only a browser here without an engine would raise.
    ''' </summary>
    Public Sub Run(ByVal t As Type, ByVal target As Object, ByVal name As String, ByVal ParamArray args() As Object)
        t.GetMethod(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(target, args)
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

    ''' <summary>
    ''' A new empty folder under the temp path, for one test's files.
    ''' </summary>
    Public Function NewTempFolder() As String
        Return IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString())).FullName
    End Function

    ''' <summary>
    ''' Writes a saved report (.awa) in folder: the header LoadAWAFile reads, then the given rows.
    ''' </summary>
    Public Function WriteReport(ByVal folder As String, ByVal ParamArray rows() As String) As String
        Dim file As String = IO.Path.Combine(folder, "report.awa")
        IO.File.WriteAllLines(file, {"Keyword,Searches,Results,R/S,KEI,Google Ads,MSN Ads,#1 CPC,Est. Clicks"}.Concat(rows))
        Return file
    End Function

End Module
