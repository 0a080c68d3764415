''' <summary>
''' The program settings that dlgSettings edits, the jobs of frmMain obey and SaveSettings writes as
''' XML into the user's application data folder. The defaults are those of a first start.
''' </summary>
Public Class AppSettings

    Public Property UseEmailAddressPhrases As Boolean = False
    Public Property EmailAddressPhraseList As New List(Of String)

    Public Property UseProxyServer As Boolean = False
    Public Property ProxyServerName As String = ""
    Public Property ProxyServerPort As Integer = 80
    Public Property ProxySertverUserName As String = ""
    ''' <summary>Kept encrypted with the SettingsPasswordPass setting.</summary>
    Public Property ProxySertverPassword As String = ""
    Public Property ProxyServerConnectionTimeOut As Integer = 30

    ''' <summary>When set, WebPageVisitCustomDelayInSec seconds is the time-out of each page request.</summary>
    Public Property EnableWebPageVisitCustomDelayInSec As Boolean = False
    Public Property WebPageVisitCustomDelayInSec As Integer = 30

    ''' <summary>Number of pages read at the same time (1 to 512 in the dialog).</summary>
    Public Property MaxThreads As Integer = 10
    Public Property MaxinumURLToFound As Integer = 20000
    ''' <summary>A crawl stops once it has run this many minutes.</summary>
    Public Property MaximunMinutes As Integer = 10

    Public Property UseURLFilter As Boolean = False
    ''' <summary>True: keep only the links that contain a ContainOnlyURLList word; False: drop the
    ''' links that contain a DoNotContainURLList word.</summary>
    Public Property UseContainOnlyURL As Boolean = False
    Public Property ContainOnlyURLList As New List(Of String)
    Public Property DoNotContainURLList As New List(Of String)

    Public Property AutoSave As Boolean = False
    ''' <summary>Position of the chosen auto-save frequency in the dialog (0 = 5 minutes).</summary>
    Public Property AutoSaveFreqency As Integer = 0
    Public Property CombinePlusSign As Boolean = False
    Public Property Translate64Bits As Boolean = False

    ''' <summary>Culture name of the user interface ("en", "fr", "es", ...).</summary>
    Public Property ProgramUILanguage As String = "en"

    ''' <summary>The find-and-replace rules applied to page sources.</summary>
    Public Property HTMLSourceListToReplacesList As HTMLSourceToReplace() = New HTMLSourceToReplace() {}

    Public Sub ClearHtmlToReplace()
        HTMLSourceListToReplacesList = New HTMLSourceToReplace() {}
    End Sub

    Public Sub AddHTMlToReplaceBY(ByVal item As HTMLSourceToReplace)
        Dim count As Integer = HTMLSourceListToReplacesList.Length
        ReDim Preserve HTMLSourceListToReplacesList(count)
        HTMLSourceListToReplacesList(count) = item
    End Sub

End Class
