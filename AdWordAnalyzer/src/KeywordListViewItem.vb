''' <summary>
''' One result row: a keyword with its searches, results, ratios, ad counts and CPC data. The types
''' follow the tblResults columns, so a ratio that cannot be held raises OverflowException.
''' </summary>
Public Class KeywordListViewItem
    Public Property Checked As Boolean
    Public Property Keyword As String
    Public Property Searches As Long
    Public Property Results As Long
    Public Property RS As Integer
    Public Property KEI As Decimal
    Public Property GoogleAds As Integer
    Public Property MSNAds As Integer
    Public Property CPC As Double
    Public Property Clicks As Double

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Takes the fields of one saved report line, in the order of its header.
    ''' </summary>
    Public Sub New(ByVal keyword As String, ByVal searches As String, ByVal results As String, ByVal rs As String, ByVal kei As String, _
                   ByVal googleAds As String, ByVal msnAds As String, ByVal cpc As String, ByVal clicks As String)
        Me.Keyword = keyword
        Me.Searches = searches
        Me.Results = results
        Me.RS = rs
        Me.KEI = kei
        Me.GoogleAds = googleAds
        Me.MSNAds = msnAds
        Me.CPC = cpc
        Me.Clicks = clicks
    End Sub
End Class
