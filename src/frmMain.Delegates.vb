#Region "Imports"

Imports System
Imports System.Threading
Imports System.Net.Mime.MediaTypeNames
Imports System.Text.Encoding
Imports System.Text.RegularExpressions
Imports System.Data.DataTable
Imports System.Web.HttpUtility
Imports System.Text.UTF8Encoding
Imports System.Drawing
Imports System.Windows.Forms
Imports system.Threading.Timer
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports EmailAddressFinder.BulkMail
Imports EmailAddressFinder.DataAccess
Imports EmailAddressFinder.Utility
Imports EmailAddressFinder.EmailValidators
Imports DevExpress.XtraGrid.Views.Grid

#End Region

Partial Public Class frmMain
    Inherits DevExpress.XtraEditors.XtraForm


#Region "Delegates"


''' <summary>
''' Matches a handler for one found address, with its page URL, title, source, group, phone number
''' and the keyword or URL that led to it; the last parameter has no ByVal but is still passed by
''' value, the Visual Basic default.
''' </summary>
Protected Delegate Sub AddNewEmailDelegaite(ByVal emailAddress As String, ByVal URL As String, ByVal pageTitle As String, ByVal source As String, ByVal group As String, ByVal telephoneNumber As String, referenceKeywordOrURL As String)

    ''' <summary>
    ''' Unlike the e-mail delegate, this one returns a Boolean, so whoever invokes it gets a result
    ''' back from the target method.
    ''' </summary>
    Protected Delegate Function AddNewURLDelegate(ByVal visited As Boolean, ByVal URL As String, ByVal source As String, ByVal status As String, ByVal referenceKeywordOrURL As String) As Boolean

    Protected Delegate Sub WriteLogLineDelagate(ByVal str As String)

    ''' <summary>
    ''' Carries a maximum and a current value for depth and another such pair for URL level.
    ''' </summary>
    Protected Delegate Sub ReadURLsDeletage(ByVal iMaximumDepth As Integer, ByVal iCurrentDepth As Integer, ByVal maxLevelToScan As Integer, ByVal currenURLLevel As Integer)

    ''' <summary>
    ''' The brackets let the Visual Basic keyword Select serve as a parameter name.
    ''' </summary>
    Protected Delegate Sub SelectOrUnselectGridviewRowDeledate(ByVal theGridControl As DevExpress.XtraGrid.GridControl, ByVal theGridview As DevExpress.XtraGrid.Views.Grid.GridView, ByVal row As Integer, ByVal [select] As Boolean)
    Protected Delegate Sub inverseSelectionDelagate(ByVal theGridControl As DevExpress.XtraGrid.GridControl, ByVal theGridview As DevExpress.XtraGrid.Views.Grid.GridView)

    ''' <summary>
    ''' Takes no arguments and returns a String, so a thread can read a value through the target
    ''' method.
    ''' </summary>
    Protected Delegate Function GetTextdelegate() As String
    Protected Delegate Sub ShowMessageDelegate()
    ''' <summary>
    ''' Carries the text, title, buttons and icon that a message box needs.
    ''' </summary>
    Protected Delegate Sub ShowMessageOnlyDelegate(ByVal theMessage As String, ByVal theMessageTitle As String, ByVal messageBoxButtons As MessageBoxButtons, ByVal messageBoxIcon As MessageBoxIcon)


    ''' <summary>
    ''' Identifies a cell by grid control, view, column and row index; the value is typed Object, so
    ''' any column type fits.
    ''' </summary>
    Protected Delegate Sub SetGridviewRowCellValueDelegate(ByVal theGridControl As DevExpress.XtraGrid.GridControl, ByVal theGridview As DevExpress.XtraGrid.Views.Grid.GridView, ByVal column As DevExpress.XtraGrid.Columns.GridColumn, ByVal row As Integer, ByVal columnValue As Object)

    ''' <summary>
    ''' Private, unlike the Protected delegates, so only this class can name it.
    ''' </summary>
    Private Delegate Sub UpdateBarEditItemDelegate(ByVal ctl As DevExpress.XtraBars.BarEditItem, ByVal propertyValue As Object)
    Private Delegate Sub UpdateUIDelegate(ByVal ctl As DevExpress.XtraBars.BarStaticItem, ByVal propertyValue As Object)

    ''' <summary>
    ''' Starts unsignaled, so WaitOne blocks until Set is called, and it stays signaled until Reset;
    ''' being Shared, one event serves every frmMain instance and thread.
    ''' </summary>
    Public Shared allDone As New ManualResetEvent(False)
    Protected Delegate Sub SingleTaskDelegate()

    Protected Delegate Sub DeleteURLDelegate(ByVal row As Integer)
    ''' <summary>
    ''' Three parameters are ByRef, so a target method can replace the caller's HTML, URL and
    ''' keyword strings.
    ''' </summary>
    Protected Delegate Sub exractmailsDelegate(ByRef htmlCode As String, ByRef URL As String, ByVal searchType As ENUMSEARCHTYPE, ByRef referenceKeywordOrURL As String)
    Protected Delegate Sub LoadBingResultsDelegate(ByVal URLToNavigate As String)

    Protected Delegate Function getHtmlSourceDelegate() As String
    Protected Delegate Function getsourceDelegate(ByVal ulr As String) As String

#End Region

End Class
