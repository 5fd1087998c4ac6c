' Windows Forms dialog that builds its controls through InitializeComponent in its constructor and
' releases its component container in Dispose; it also keeps five Boolean flags, all starting
' False.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmSearch
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form is still disposed if releasing the component
        ' container throws.
        Try
            ' When disposing is False the call comes from finalization, so the managed container
            ' is left untouched.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

#Region "Variables"

#Region "Class Variables"

    Private m_CheckAll As Boolean = False

#End Region

#Region "Form Variables"

    Private m_fileLoaded As Boolean = False

    Private m_windowIsClosing As Boolean = False

    Private m_saved As Boolean = False

    Private m_isError As Boolean = False

#End Region

#Region "Progress Variables"



#End Region

#End Region

End Class
