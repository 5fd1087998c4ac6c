''' <summary>
''' Holds the shared state for a parsed search results page. A subclass's ParseFromHTML fills the
''' search term, the counts, the ad lists and the organic results through protected setters, and
''' callers read them afterwards. ErrorLog, called by subclasses when parsing fails, writes a debug
''' line and saves the whole page to a log file for that engine under the user's application data
''' folder. PageAd and SearchEngineResult are plain records for single entries.
''' </summary>
Public Class PageAd
    Public Property Title As String
    Public Property Text As String
    Public Property URLLine As String
    Public Property DestinationURL As String
    Public Property Position As Long
End Class
Public MustInherit Class SearchEnginePage
    Private m_SearchTerm As String
    Public Property Processed As Boolean
        Get
            Return m_processed
        End Get
        Set(value As Boolean)
            m_processed = value
        End Set
    End Property
    Private m_processed As Boolean = False

    Public Property SuggestedKeyword As KeywordSuggestion

    Private m_TotalResults As Double
    Private m_StartingResult As Double
    ''' <summary>
    ''' The lists are created with the instance, so subclasses add to them without allocating; the
    ''' shown parser never clears them, so repeated calls add to the same lists.
    ''' </summary>
    Private m_PageAds As New List(Of PageAd)
    Private m_AdWords As New List(Of AdWord)
    Private m_Results As New List(Of SearchEngineResult)
    Private m_DataDate As DateTime
    Private m_ParseErrorDetails As String
    ''' <summary>
    ''' Implementations return False and set ParseErrorDetails on failure; adcount is added to the
    ''' positions of ads found on this page.
    ''' </summary>
    Public MustOverride Function ParseFromHTML(ByVal sHTML As String, ByVal adcount As Integer) As Boolean

    Protected Sub ErrorLog(ByVal sHTML As String, ByVal engine As String)

        ' Err.Description comes from the pending Visual Basic error object and is empty when no
        ' error is pending.
        Debug.WriteLine(DateTime.Now.ToString & " : " & engine & " -> " & Err.Description & " - " & ParseErrorDetails)
        ' Only a page containing a closing html tag is saved; otherwise the details are
        ' overwritten with "Incomplete HTML".
        If InStr(1, sHTML, "</html>", CompareMethod.Text) > 1 Then
            If Not IO.Directory.Exists(System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Ad Word Analyzer\") Then
                IO.Directory.CreateDirectory(System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Ad Word Analyzer\")
            End If

            ' Opening by path overwrites the file, so each engine's log holds only the most recent
            ' failing page.
            Dim oWriter As New IO.StreamWriter(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Ad Word Analyzer\" & engine & "parse.log")
            oWriter.Write(sHTML)
            oWriter.Close()
        Else
            ParseErrorDetails = "Incomplete HTML"
        End If

        If Err.Number > 0 Then
            ' A pending runtime error replaces the details with its description and the log file
            ' path.
            ParseErrorDetails = "Parse" & engine & engine & "Page() Error -> " & Err.Description & " -> " & System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Ad Word Analyzer\" & engine & "parse.log"
        End If
    End Sub

    Public Property SearchTerm() As String
        Get
            Return m_SearchTerm
        End Get
        Protected Set(ByVal Value As String)
            m_SearchTerm = Value
        End Set
    End Property
    Public Property TotalResults() As Double
        Get
            Return m_TotalResults
        End Get
        Protected Set(ByVal Value As Double)
            m_TotalResults = Value
        End Set
    End Property
    Public Property StartingResult() As Double
        Get
            Return m_StartingResult
        End Get
        Protected Set(ByVal value As Double)
            m_StartingResult = value
        End Set
    End Property
    Public Property PageAds() As List(Of PageAd)
        Get
            Return m_PageAds
        End Get
        Protected Set(ByVal value As List(Of PageAd))
            m_PageAds = value
        End Set
    End Property

    Public Property AdWords() As List(Of AdWord)
        Get
            Return m_AdWords
        End Get
        Protected Set(ByVal value As List(Of AdWord))
            m_AdWords = value
        End Set
    End Property
    Public Property Results() As List(Of SearchEngineResult)
        Get
            Return m_Results
        End Get
        Protected Set(ByVal value As List(Of SearchEngineResult))
            m_Results = value
        End Set
    End Property
    Public Property DataDate() As DateTime
        Get
            Return m_DataDate
        End Get
        Protected Set(ByVal value As DateTime)
            m_DataDate = value
        End Set
    End Property
    Public Property ParseErrorDetails() As String
        Get
            Return m_ParseErrorDetails
        End Get
        Protected Set(ByVal value As String)
            m_ParseErrorDetails = value
        End Set
    End Property
End Class
Public Class SearchEngineResult
    Private m_Position As Long
    Public Property Title() As String
    Public Property Text() As String
    Public Property URL() As String
    Public Property UpdatedDate() As DateTime
    Public Property Position() As Long
        Get
            Return m_Position
        End Get
        Set(ByVal Value As Long)
            m_Position = Value
        End Set
    End Property

End Class
