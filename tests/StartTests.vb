<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class StartTests
    <Fact>
    Public Sub MainFormOpensWithFirstSearchWindow()
        Dim main As New AdWord_Analyzer.frmMain
        main.Show()
        ' Handles the window messages queued by showing the form before its MDI children are
        ' counted.
        Application.DoEvents()
        Assert.Single(main.MdiChildren)
        Assert.Equal("New Search 1", main.MdiChildren(0).Text)
        main.Close()
    End Sub
End Class
