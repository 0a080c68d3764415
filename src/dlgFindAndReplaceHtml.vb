Imports System.Windows.Forms

Public Class dlgFindAndReplaceHtml


    ''' <summary>
    ''' Prefills the active flag and both HTML texts; the controls exist only after
    ''' InitializeComponent, so these assignments must follow it.
    ''' </summary>
    Public Sub New(ByVal active As Boolean, ByVal theHtmlCodeToReplace As String, ByVal ReplaceHtmlCodeBy As String)


        'This is a required call for designer!!
        InitializeComponent()

        checkEditActive.Checked = active
        memoEditHtmlToReplace.Text = theHtmlCodeToReplace
        memoEditReplaceBy.Text = ReplaceHtmlCodeBy
    End Sub
End Class
