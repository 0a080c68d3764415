''' <summary>
''' One find-and-replace rule of the settings: TheHtmlSource is replaced by ReplaceHTMLBy in the
''' page sources while ItemIsActive is set.
''' </summary>
Public Class HTMLSourceToReplace

    Public Property TheHtmlSource As String = ""
    Public Property ReplaceHTMLBy As String = ""
    Public Property ItemIsActive As Boolean = True

    ''' <summary>Needed by XmlSerializer.</summary>
    Public Sub New()
    End Sub

    Public Sub New(ByVal theHtmlSource As String, ByVal replaceHTMLBy As String, ByVal itemIsActive As Boolean)
        Me.TheHtmlSource = theHtmlSource
        Me.ReplaceHTMLBy = replaceHTMLBy
        Me.ItemIsActive = itemIsActive
    End Sub

End Class
