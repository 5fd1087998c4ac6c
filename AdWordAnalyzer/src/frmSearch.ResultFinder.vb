' Pressing Enter in the keyword box starts a search, and a nested helper matches search pages
' against a keyword held in shared fields.
Imports System.Data.OleDb

Imports SEOParse
Imports DGVPrinterHelper

Partial Public Class frmSearch
    Inherits System.Windows.Forms.Form

    Private Sub tstxtKeyword_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tstxtKeyword.KeyPress
        If e.KeyChar = ControlChars.Cr Then
            StartSearch()
        End If
    End Sub

#Region "ResultFinder Private Class"
    Private Class ResultFinder
        ''' <summary>
        ''' Keyword and IsGoogle are shared, so they must be set before each match call and affect
        ''' every caller.
        ''' </summary>
        Public Shared Keyword As String
        Public Shared IsGoogle As Boolean

        Public Shared Function FindByKeywordAndEngine(ByVal obj As SearchEnginePage) As Boolean
            If IsGoogle Then
                ' The match uses the exact runtime type name, so a subclass of GoogleSearchPage
                ' would not match.
                If obj.SearchTerm = Keyword AndAlso obj.GetType.Name = "GoogleSearchPage" Then
                    Return True
                End If
            Else
                ' When IsGoogle is False, only MSNSearchPage pages can match.
                If obj.SearchTerm = Keyword AndAlso obj.GetType.Name = "MSNSearchPage" Then
                    Return True
                End If
            End If
            Return False
        End Function

        Public Shared Function FindByKeyword(ByVal obj As SearchEnginePage) As Boolean
            If obj.SearchTerm = Keyword Then
                Return True
            End If
            Return False
        End Function
    End Class
#End Region
End Class
