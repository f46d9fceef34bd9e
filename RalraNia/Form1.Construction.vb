' Builds and tears down the main ribbon window. The constructor creates the designer-defined
' controls, and Dispose frees the designer's component container before the base form cleans up.
' The fields create three helper objects when the form is constructed and hold its working state.
Imports System.ComponentModel
Imports System.IO.IsolatedStorage
Imports System.Security
Imports System.Management
Imports DevComponents.DotNetBar

Imports System.Data.SqlClient

Imports Outlook = Microsoft.Office.Interop.Outlook ' Needed for Outlook
Imports System.Runtime.InteropServices ' Needed for Outlook
Imports DevComponents.DotNetBar.Controls


Partial Public Class Form1
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    Private fal As New Mibera.Fal.Fal
    Private bal As New Mibera.Bal.Bal
    Private facade As New ClassLibrary1.Facade

    ''' <summary>
    ''' It is typed as Object even though it starts as the Boolean False.
    ''' </summary>
    Private hasoutlookimported As Object = False
    Private resolverisbusy As Boolean = False


    Dim globalcheckurl As String = "pvV"
    Private savefilename As String = String.Empty
    Private valuefilename As String = String.Empty
    Private enteredfilename As String = String.Empty
    Private previousfreeversionnotification As Integer = 0
    Private resetcount As Integer = 0

    ''' <summary>
    ''' InitializeComponent must run here so the designer-created controls exist before any other
    ''' code uses them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container can be Nothing when the designer added no components. It is disposed only
        ' on explicit disposal, not during finalization.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' This is called on both paths so the base form always releases its own resources.
        MyBase.Dispose(disposing)
    End Sub
End Class
