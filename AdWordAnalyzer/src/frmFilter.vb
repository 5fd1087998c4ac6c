Imports System.Globalization

''' <summary>
''' Builds a filter on one numeric column of the results grid, e.g. "clmGoogleAds &lt; 8".
''' </summary>
Public Class frmFilter

    ''' <summary>
    ''' Column names in the order of the field list's header texts.
    ''' </summary>
    Private m_columns() As String = {"clmSearches", "clmResults", "clmRS", "clmKEI", "clmGoogleAds", "clmMSNAds", "clmCPC", "clmClicks"}

    Public ReadOnly Property Filter() As String
        Get
            Return m_columns(cboField.SelectedIndex) & " " & cboOperator.Text & " " & CDbl(nudValue.Value).ToString(CultureInfo.InvariantCulture)
        End Get
    End Property

End Class
