' Declares the controls, state fields and native imports of a ribbon-styled Windows Forms window
' built on the DotNetBar Office 2007 ribbon form. Most fields are WithEvents control references,
' which lets handler methods attach through Handles clauses. They cover ribbon tabs and panels,
' button items, a progress bar item, label items, a sortable list view with five column headers, a
' save dialog, a context menu and two background workers. The remaining fields are counters,
' string arrays and ArrayList collections with no initializer, and two wininet.dll functions are
' declared for checking network connectivity.
Imports System
Imports System.Collections
Imports System.ComponentModel
Imports System.Windows.Forms
Imports Microsoft.Office
Imports Microsoft.Office.Interop
Imports Bdev.Net.Dns
Imports System.Threading
Imports System.Data.SqlClient
Imports System.Management
Imports Microsoft.VisualBasic.DateAndTime
Imports System.Deployment
Imports System.Security.Cryptography
Imports System.Deployment.Application
Imports DevComponents.DotNetBar

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    ''' <summary>
    ''' IContainer reference of the kind designer-generated forms keep for non-visual components;
    ''' with no initializer it stays Nothing until something assigns it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents fields bind handlers through Handles clauses, so assigning a new object to one of
    ''' them detaches its handlers from the old object and attaches them to the new one.
    ''' </summary>
    Friend WithEvents RibbonControl1 As DevComponents.DotNetBar.RibbonControl
    Friend WithEvents RibbonPanel1 As DevComponents.DotNetBar.RibbonPanel
    Friend WithEvents RibbonBar1 As DevComponents.DotNetBar.RibbonBar
    Friend WithEvents RibbonPanel2 As DevComponents.DotNetBar.RibbonPanel
    Friend WithEvents RibbonTabItem1 As DevComponents.DotNetBar.RibbonTabItem
    Friend WithEvents RibbonTabItem2 As DevComponents.DotNetBar.RibbonTabItem
    Friend WithEvents Office2007StartButton1 As DevComponents.DotNetBar.Office2007StartButton
    Friend WithEvents ItemContainer1 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents ItemContainer2 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents ItemContainer3 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents ButtonItem2 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem3 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem4 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem5 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem6 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem7 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents GalleryContainer1 As DevComponents.DotNetBar.GalleryContainer
    Friend WithEvents labelItem8 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents ButtonItem8 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem9 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem10 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ItemContainer4 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents ButtonItem12 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem13 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents QatCustomizeItem1 As DevComponents.DotNetBar.QatCustomizeItem
    Friend WithEvents Bar1 As DevComponents.DotNetBar.Bar
    Friend WithEvents ButtonItem14 As DevComponents.DotNetBar.ButtonItem
    ''' <summary>
    ''' Despite the ToolStrip-style name, this is a DotNetBar ProgressBarItem, so code must use that
    ''' library's members rather than those of ToolStripProgressBar.
    ''' </summary>
    Friend WithEvents ToolStripProgressBar1 As DevComponents.DotNetBar.ProgressBarItem
    Friend WithEvents Panel1 As DevComponents.DotNetBar.PanelEx
    ''' <summary>
    ''' The list view comes from SortableListViewLib rather than System.Windows.Forms, while its
    ''' column headers below are standard ColumnHeader objects.
    ''' </summary>
    Friend WithEvents ListView1 As SortableListViewLib.SortableListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents RibbonPanel3 As DevComponents.DotNetBar.RibbonPanel
    Friend WithEvents RibbonPanel4 As DevComponents.DotNetBar.RibbonPanel
    Friend WithEvents RibbonPanel5 As DevComponents.DotNetBar.RibbonPanel
    Friend WithEvents RibbonTabItem3 As DevComponents.DotNetBar.RibbonTabItem
    Friend WithEvents RibbonTabItem4 As DevComponents.DotNetBar.RibbonTabItem
    Friend WithEvents RibbonTabItem5 As DevComponents.DotNetBar.RibbonTabItem
    Friend WithEvents RibbonPanel6 As DevComponents.DotNetBar.RibbonPanel
    Friend WithEvents ButtonItem33 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem34 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem35 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem37 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem36 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem38 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem39 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem40 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem41 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem42 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem43 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem44 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem45 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem46 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator21 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents labeltotal As DevComponents.DotNetBar.LabelItem
    Friend WithEvents labelcurrent As DevComponents.DotNetBar.LabelItem
    Friend WithEvents RibbonTabItemGroup1 As DevComponents.DotNetBar.RibbonTabItemGroup
    Friend WithEvents RibbonPanel7 As DevComponents.DotNetBar.RibbonPanel
    Friend WithEvents RibbonBar9 As DevComponents.DotNetBar.RibbonBar
    Friend WithEvents ButtonItem1 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents RibbonTabItem7 As DevComponents.DotNetBar.RibbonTabItem
    Friend WithEvents BackgroundWorker8 As System.ComponentModel.BackgroundWorker
    Friend WithEvents ButtonItem47 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PasteClipboardDataToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' This field and the next two have ToolStrip-style names but are typed as DotNetBar
    ''' ButtonItem, so their click and property API is ButtonItem's.
    ''' </summary>
    Friend WithEvents ToolStripButton2 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents SaveAsTextFileToolStripMenuItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents SaveAsCSVFileToolStripMenuItem As DevComponents.DotNetBar.ButtonItem
    ''' <summary>
    ''' The short type name resolves through the System.ComponentModel import, so this is the same
    ''' BackgroundWorker type as BackgroundWorker8.
    ''' </summary>
    Friend WithEvents BackgroundWorker12 As BackgroundWorker
    Friend WithEvents ButtonItem58 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem59 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem60 As DevComponents.DotNetBar.ButtonItem

    ''' <summary>
    ''' No initializer is given, so the balloon reference is Nothing until code creates one;
    ''' anything showing it must construct it first.
    ''' </summary>
    Private m_AlertOnLoad As DevComponents.DotNetBar.Balloon
    ''' <summary>
    ''' The value 1 matches the wininet flag that makes InternetCheckConnection attempt a real
    ''' connection to the URL rather than rely only on cached connectivity information.
    ''' </summary>
    Private Const FLAG_ICC_FORCE_CONNECTION As Integer = 1
    ''' <summary>
    ''' Integer fields start at 0 and Boolean fields at False, so counters such as these begin from
    ''' zero without explicit setup.
    ''' </summary>
    Public checksynnum As Integer
    ''' <summary>
    ''' Public string arrays start as Nothing, so indexing one or reading its Length before
    ''' assignment throws a NullReferenceException.
    ''' </summary>
    Public alllines As String()
    Public openlinenum As Integer
    Private probabledomainname As String
    Private probablenames As String
    Private listnum As Integer
    ''' <summary>
    ''' Holds a ColumnClickEventArgs, the argument type raised when a list view column header is
    ''' clicked, which carries the clicked column's index.
    ''' </summary>
    Private sha As System.Windows.Forms.ColumnClickEventArgs
    Private totallistcount As Integer
    Private totallistcount1 As Integer
    Private totallistcount2 As Integer
    Private dnsaddr As String
    Private cancelflag As Boolean
    ''' <summary>
    ''' ArrayList stores items as Object, so values read back need a cast; these lists are Nothing
    ''' until created with New, and calling Add before that throws.
    ''' </summary>
    Private domainlist As ArrayList
    Private mxlist As ArrayList
    Private domainlist1 As ArrayList
    Private mxlist1 As ArrayList
    Private totalvalidaddress As Integer
    Private totalinvalidaddress As Integer
    Private totaltestunsuccessful As Integer
    Private secdomainresult As String
    Private firstdomainresult As String
    Private donotcheck As Boolean
    Public savehas As Boolean
    Private allvaluelines As String()
    Public saveoptionvalue As Integer
    Private knowndomainlist As ArrayList
    Private knownmxname As ArrayList
    Private currentdatabasever As String

    ''' <summary>
    ''' Returns True when Windows reports an active connection; the ByRef integer receives
    ''' connection-description flags and the reserved argument must be 0.
    ''' </summary>
    Private Declare Function InternetGetConnectedState Lib "wininet.dll" (ByRef lpSFlags As Integer, ByVal dwReserved As Integer) As Boolean

    ''' <summary>
    ''' The alias binds to the ANSI export, so the URL string is marshaled as ANSI text; the result
    ''' is an Integer where nonzero means success, so callers compare it with 0 instead of treating
    ''' it as Boolean.
    ''' </summary>
    Private Declare Function InternetCheckConnection Lib "wininet.dll" Alias "InternetCheckConnectionA" (ByVal lpszUrl As String, ByVal dwFlags As Integer, ByVal dwReserved As Integer) As Integer
End Class
