Imports System.IO
Imports System.Net

''' <summary>
''' The web stand-in (stubs/WebStandIn) for the tests: started once, on first use, on a free
''' loopback port, and made the default proxy, so every WebClient of the program goes through it.
''' It is killed when the test run ends.
''' </summary>
Public Module StandIn
    Private m_process As Process

    ''' <summary>
    ''' Starts the stand-in unless it runs already.
    ''' </summary>
    Public Sub Start()
        If m_process IsNot Nothing Then Return
        Dim root As String = Path.GetDirectoryName(New Uri(GetType(StandIn).Assembly.CodeBase).LocalPath)
        While Not File.Exists(Path.Combine(root, "AdWordAnalyzer.sln"))
            root = Path.GetDirectoryName(root)
        End While
        Dim dir As String = Path.Combine(root, "stubs", "WebStandIn")
        Process.Start(New ProcessStartInfo("sh", "make-cert.sh") With {.WorkingDirectory = dir, .UseShellExecute = False}).WaitForExit()
        m_process = Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(dir, "bin", "Debug", "net48", "WebStandIn.exe") & """ 0") With {
                                  .UseShellExecute = False, .RedirectStandardOutput = True})
        AddHandler AppDomain.CurrentDomain.ProcessExit, AddressOf Kill
        AddHandler AppDomain.CurrentDomain.DomainUnload, AddressOf Kill
        ' "WebStandIn listening on 127.0.0.1:<port>"
        Dim port As String = m_process.StandardOutput.ReadLine().Split(":"c).Last()
        WebRequest.DefaultWebProxy = New WebProxy("http://127.0.0.1:" & port)
    End Sub

    Private Sub Kill(ByVal sender As Object, ByVal e As EventArgs)
        If Not m_process.HasExited Then m_process.Kill()
    End Sub

End Module
