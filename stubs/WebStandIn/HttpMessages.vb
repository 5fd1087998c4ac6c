' Stand-in for the web hosts: the HTTP request and answer the stand-in proxy reads and writes.
Imports System.IO
Imports System.Text

''' <summary>
''' One request as the proxy reads it: the request line, headers and a Content-Length body.
''' </summary>
Public Class Request
    Public Property Method As String
    Public Property Target As String
    Public Property Url As Uri
    Public Property Headers As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
    Public Property Body As String = ""

    ''' <summary>
    ''' Reads byte by byte so nothing past the request is taken from the stream (a CONNECT's TLS
    ''' follows it). Returns Nothing on a closed connection.
    ''' </summary>
    Public Shared Function Read(ByVal s As Stream) As Request
        Dim parts() As String = ReadLine(s).Split(" "c)
        If parts.Length < 2 Then Return Nothing
        Dim req As New Request With {.Method = parts(0), .Target = parts(1)}
        Dim line As String = ReadLine(s)
        Do While line <> ""
            Dim i As Integer = line.IndexOf(":"c)
            req.Headers(line.Substring(0, i).Trim()) = line.Substring(i + 1).Trim()
            line = ReadLine(s)
        Loop
        If req.Headers.ContainsKey("Expect") Then Write(s, "HTTP/1.1 100 Continue" & vbCrLf & vbCrLf)
        If req.Headers.ContainsKey("Content-Length") Then
            Dim data(CInt(req.Headers("Content-Length")) - 1) As Byte, n As Integer = 0, got As Integer = 1
            Do While n < data.Length AndAlso got > 0
                got = s.Read(data, n, data.Length - n)
                n += got
            Loop
            req.Body = Encoding.UTF8.GetString(data, 0, n)
        End If
        Return req
    End Function

    Private Shared Function ReadLine(ByVal s As Stream) As String
        Dim sb As New StringBuilder()
        Dim b As Integer = s.ReadByte()
        Do While b >= 0 AndAlso b <> 10
            If b <> 13 Then sb.Append(ChrW(b))
            b = s.ReadByte()
        Loop
        Return sb.ToString()
    End Function

    Public Shared Sub Write(ByVal s As Stream, ByVal text As String)
        Dim data() As Byte = Encoding.UTF8.GetBytes(text)
        s.Write(data, 0, data.Length)
        s.Flush()
    End Sub

    ''' <summary>
    ''' A decoded value of the query string ("+" and %xx), or "" when absent.
    ''' </summary>
    Public Function Query(ByVal name As String) As String
        Return Field(If(Target.Contains("?"), Target.Substring(Target.IndexOf("?"c) + 1), ""), "&"c, name)
    End Function

    Public Function Form(ByVal name As String) As String
        Return Field(Body, "&"c, name)
    End Function

    Public Function Cookie(ByVal name As String) As String
        Return If(Headers.ContainsKey("Cookie"), Field(Headers("Cookie").Replace(" ", ""), ";"c, name), "")
    End Function

    Private Shared Function Field(ByVal text As String, ByVal separator As Char, ByVal name As String) As String
        For Each pair As String In text.Split(separator)
            Dim kv() As String = pair.Split(New Char() {"="c}, 2)
            If Decode(kv(0)) = name AndAlso kv.Length = 2 Then Return Decode(kv(1))
        Next
        Return ""
    End Function

    Public Shared Function Decode(ByVal text As String) As String
        Return Uri.UnescapeDataString(text.Replace("+", " "))
    End Function
End Class

''' <summary>
''' One answer: status, HTML body and an optional Set-Cookie value. The connection closes after it;
''' Mono reads Proxy-Connection rather than Connection when it goes through a proxy.
''' </summary>
Public Class Reply
    Public Property Status As String
    Public Property Body As String
    Public Property Cookie As String

    Public Sub New(ByVal body As String, Optional ByVal status As String = "200 OK", Optional ByVal cookie As String = Nothing)
        Me.Body = body
        Me.Status = status
        Me.Cookie = cookie
    End Sub

    Public Sub WriteTo(ByVal s As Stream)
        Dim data() As Byte = Encoding.UTF8.GetBytes(Body)
        Dim head As String = "HTTP/1.1 " & Status & vbCrLf & "Content-Type: text/html; charset=utf-8" & vbCrLf &
            "Content-Length: " & data.Length & vbCrLf & "Connection: close" & vbCrLf & "Proxy-Connection: close" & vbCrLf &
            If(Cookie Is Nothing, "", "Set-Cookie: " & Cookie & "; path=/" & vbCrLf) & vbCrLf
        Request.Write(s, head)
        s.Write(data, 0, data.Length)
        s.Flush()
    End Sub
End Class
