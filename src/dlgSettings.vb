Imports System.Xml
Imports System.Xml.Serialization
Imports System.IO
Imports QUARITIX.Crypto

Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors
''' <summary>
''' Dialog that copies an AppSettings object into its tabs when the form loads and copies the
''' controls back into the same object when OK is pressed, then writes it as XML. The list-editing
''' handlers change only the controls; mySetting itself stays untouched until SaveSettings runs.
''' </summary>
Public Class dlgSettings

    ''' <summary>
    ''' Edition codes that are compared with the value passed to the constructor; of these, only the
    ''' standard edition changes the dialog's behaviour.
    ''' </summary>
    Private Const EMAILADDRESSFINDER_TRIALDEMO As Integer = 0
    Private Const EMAILADDRESSFINDER_STANDARD As Integer = 1
    Private Const EMAILADDRESSFINDER_PROFESIONAL As Integer = 2


    Private APP_CURRENT_EDITION As Integer
    ''' <summary>
    ''' The settings object that LoadSettings reads from and SaveSettings writes into. Callers can
    ''' read their changes from it after the dialog closes with OK.
    ''' </summary>
    Public mySetting As AppSettings

    ''' <summary>
    ''' InitializeComponent must run before the fields are stored, because the controls have to
    ''' exist. No values reach the controls here; that waits for the Load event.
    ''' </summary>
    Public Sub New(ByVal theSetting As AppSettings, ByVal application_current_Edition As Integer)
        MyBase.New()
        InitializeComponent()
        Me.mySetting = theSetting
        Me.APP_CURRENT_EDITION = application_current_Edition
    End Sub

    ''' <summary>
    ''' Turns the phrase list and its add, edit and remove buttons on or off together with the
    ''' checkbox. LoadSettings also calls it directly, with Nothing arguments.
    ''' </summary>
    Private Sub checkEditUsePhrase_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If checkEditUsePhrase.Checked Then
            groupBoxPhrase.Enabled = True
            btnAddPhrase.Enabled = True
            btnRemovePhrase.Enabled = True
            btnEditWordorPhrase.Enabled = True
        Else
            groupBoxPhrase.Enabled = False
            btnAddPhrase.Enabled = False
            btnEditWordorPhrase.Enabled = False
            btnRemovePhrase.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Fills every tab from mySetting. If any step throws, the Catch ends the load with no message,
    ''' and every control after that step keeps its designer value. Decrypting the password comes
    ''' last, so a failure there leaves all the other fields filled.
    ''' </summary>
    Private Sub LoadSettings()

        Try
            checkEditUsePhrase.Checked = Me.mySetting.UseEmailAddressPhrases
            checkEditUseProxyServer.Checked = Me.mySetting.UseProxyServer
            txtConnection.EditValue = Me.mySetting.ProxyServerConnectionTimeOut
            checkEditEnablWebPageVisitDelay.Checked = Me.mySetting.EnableWebPageVisitCustomDelayInSec
            ' The delay and duration numbers are shown as text, so SaveSettings has to parse them
            ' back with Integer.Parse.
            txtCustomDelay.Text = Me.mySetting.WebPageVisitCustomDelayInSec.ToString

            spinEditMaxThreads.EditValue = Me.mySetting.MaxThreads
            spinEditMaximunURLs.EditValue = Me.mySetting.MaxinumURLToFound

            txtSearchDuration.Text = Me.mySetting.MaximunMinutes.ToString

            txtProxyPort.EditValue = Me.mySetting.ProxyServerPort
            txtProxyServer.EditValue = Me.mySetting.ProxyServerName
            txtProxyUserName.EditValue = Me.mySetting.ProxySertverUserName
            checkEditURLFilter.Checked = Me.mySetting.UseURLFilter
            checkEditEnableAutoSave.Checked = Me.mySetting.AutoSave
            checkEditCombineStrings.Checked = Me.mySetting.CombinePlusSign
            ' The auto-save frequency is stored as the position of the selected radio item, 0 to 5
            ' for the six designer items. Reordering those items changes what stored values mean.
            radioGroupAutoSaveFrequency.SelectedIndex = Me.mySetting.AutoSaveFreqency
            checkEditTranslate64bit.Checked = Me.mySetting.Translate64Bits

            ' UseContainOnlyURL maps to radio item 0 and False maps to item 1. SaveSettings
            ' applies the reverse mapping, so the value survives a load and save unchanged.
            If Me.mySetting.UseContainOnlyURL Then
                radioGroupSearchOptions.SelectedIndex = 0
            Else
                radioGroupSearchOptions.SelectedIndex = 1
            End If
            ' The items are appended without clearing first. This relies on the lists being empty
            ' when the form loads.
            For Each tmp As String In Me.mySetting.ContainOnlyURLList
                listBoxControlUseURL.Items.Add(tmp)
            Next
            For Each tmp As String In Me.mySetting.DoNotContainURLList
                listBoxControlDoNotUSeURL.Items.Add(tmp)
            Next

            For Each tmp2 As String In Me.mySetting.EmailAddressPhraseList
                listEmailPhrase.Items.Add(tmp2)
            Next


            ' Each replacement rule becomes one list view row: sub item 0 holds the source HTML,
            ' sub item 1 holds the replacement, and the checkbox holds the active flag.
            ' SaveSettings reads these same positions back.
            For count As Integer = 0 To Me.mySetting.HTMLSourceListToReplacesList.Length - 1
                Dim item As System.Windows.Forms.ListViewItem
                item = Me.listView1.Items.Add(Me.mySetting.HTMLSourceListToReplacesList(count).TheHtmlSource)
                item.SubItems.Add(Me.mySetting.HTMLSourceListToReplacesList(count).ReplaceHTMLBy)
                item.Checked = Me.mySetting.HTMLSourceListToReplacesList(count).ItemIsActive
            Next count


            ' Setting Checked raises CheckedChanged only when the value actually changes. An
            ' unchecked stored value would therefore never update the phrase controls, so the
            ' handler is called explicitly.
            checkEditUsePhrase_CheckedChanged(Nothing, Nothing)
            ' The proxy password is stored encrypted. It is decrypted with the key from the
            ' application settings, the same key SaveSettings uses to encrypt it.
            txtPassword.EditValue = QUARITIXStringAndFileCrypto.Decrypt(mySetting.ProxySertverPassword, Global.EmailAddressFinder.Properties.Settings.Default.SettingsPasswordPass)
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Copies every control back into mySetting and then serializes the whole object to the
    ''' settings file. Any exception, such as non-numeric text reaching Integer.Parse, is shown in a
    ''' message box. Values assigned before the failure stay in mySetting.
    ''' </summary>
    Private Sub SaveSettings()

        Dim myFile As TextWriter = Nothing
        Try
            Me.mySetting.UseEmailAddressPhrases = checkEditUsePhrase.Checked
            Me.mySetting.UseProxyServer = checkEditUseProxyServer.Checked
            ' Blank timeout or port text skips the parse, so the previous stored value is kept
            ' instead of throwing.
            If txtConnection.EditValue.ToString <> String.Empty Then
                Me.mySetting.ProxyServerConnectionTimeOut = Integer.Parse(txtConnection.Text)
            End If

            ' Makes sure Encrypt receives a string, even an empty one, rather than Nothing.
            If txtPassword.Text Is Nothing Then
                txtPassword.Text = ""
            End If

            Me.mySetting.ProxySertverPassword = QUARITIXStringAndFileCrypto.Encrypt(txtPassword.Text, Global.EmailAddressFinder.Properties.Settings.Default.SettingsPasswordPass)
            If txtProxyPort.EditValue.ToString <> String.Empty Then
                Me.mySetting.ProxyServerPort = Integer.Parse(txtProxyPort.Text)
            End If

            Me.mySetting.ProxyServerName = txtProxyServer.Text
            Me.mySetting.ProxySertverUserName = txtProxyUserName.Text
            Me.mySetting.UseURLFilter = checkEditURLFilter.Checked

            ' The spin editors limit threads to 1 through 512 and URLs to at least 1. EditValue is
            ' converted through its string form before parsing.
            Me.mySetting.MaxThreads = Integer.Parse(spinEditMaxThreads.EditValue.ToString)
            Me.mySetting.MaxinumURLToFound = Integer.Parse(spinEditMaximunURLs.EditValue.ToString)
            Me.mySetting.MaximunMinutes = Integer.Parse(txtSearchDuration.Text)

            Me.mySetting.EnableWebPageVisitCustomDelayInSec = checkEditEnablWebPageVisitDelay.Checked
            ' Unlike the timeout and port, this text is parsed even when it is blank. A blank
            ' value throws and is reported by the Catch below.
            Me.mySetting.WebPageVisitCustomDelayInSec = Integer.Parse(txtCustomDelay.Text)


            Me.mySetting.AutoSave = checkEditEnableAutoSave.Checked
            Me.mySetting.CombinePlusSign = checkEditCombineStrings.Checked
            Me.mySetting.AutoSaveFreqency = radioGroupAutoSaveFrequency.SelectedIndex
            Me.mySetting.Translate64Bits = checkEditTranslate64bit.Checked

            If radioGroupSearchOptions.SelectedIndex = 0 Then
                mySetting.UseContainOnlyURL = True
            Else
                mySetting.UseContainOnlyURL = False
            End If
            ' Each list in mySetting is cleared and rebuilt from its control in display order.
            ' Removals made in the dialog therefore reach the saved file, and duplicates are kept
            ' as entered.
            mySetting.EmailAddressPhraseList.Clear()

            For count2 As Integer = 0 To listEmailPhrase.Items.Count - 1

                mySetting.EmailAddressPhraseList.Add(listEmailPhrase.GetItemValue(count2))

            Next

            mySetting.ContainOnlyURLList.Clear()
            For count3 As Integer = 0 To listBoxControlUseURL.Items.Count - 1

                mySetting.ContainOnlyURLList.Add(listBoxControlUseURL.GetItemValue(count3))

            Next

            mySetting.DoNotContainURLList.Clear()
            For count As Integer = 0 To listBoxControlDoNotUSeURL.Items.Count - 1

                mySetting.DoNotContainURLList.Add(listBoxControlDoNotUSeURL.GetItemValue(count))

            Next

            ' The replacement rules are rebuilt through ClearHtmlToReplace and AddHTMlToReplaceBY
            ' rather than by assigning the array directly.
            Me.mySetting.ClearHtmlToReplace()

            For Each item As System.Windows.Forms.ListViewItem In Me.listView1.Items
                mySetting.AddHTMlToReplaceBY(New HTMLSourceToReplace(item.SubItems(0).Text, item.SubItems(1).Text, item.Checked))
            Next

            Dim MyFilename As String = Application.UserAppDataPath + Global.EmailAddressFinder.Properties.Settings.Default.AppLocalSettingsXMLFileName

            Dim x As XmlSerializer = New XmlSerializer(GetType(AppSettings))
            ' StreamWriter overwrites an existing file with the new serialized content.
            myFile = New StreamWriter(MyFilename)
            x.Serialize(myFile, Me.mySetting)
            myFile.Close()

        Catch ex As System.Exception
            If myFile IsNot Nothing Then myFile.Close()
            MessageBox.Show(Me, ex.Message, Me.ProductName, MessageBoxButtons.OK)
        Finally
            If myFile IsNot Nothing Then myFile.Close()
        End Try

    End Sub

    Private Sub checkEditUseProxyServer_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If checkEditUseProxyServer.Checked Then
            Me.groupBoxProxy.Enabled = True
        Else
            Me.groupBoxProxy.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Opens the phrase dialog and appends its text only on OK. Blank or whitespace-only entries
    ''' are dropped, but accepted text keeps its surrounding spaces.
    ''' </summary>
    Private Sub btnAddPhrase_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim phraseWindow As AddPhrasesToExclude
        phraseWindow = New AddPhrasesToExclude
        If phraseWindow.ShowDialog = Windows.Forms.DialogResult.OK Then
            If phraseWindow.txtWordOrPhrase.Text.Trim <> String.Empty Then

                listEmailPhrase.Items.Add(phraseWindow.txtWordOrPhrase.Text)

            End If
        End If
    End Sub


    ''' <summary>
    ''' The index is read before the dialog opens, so the edited text replaces the same row in place
    ''' and the list order is kept. An OK with blank text leaves the old value unchanged.
    ''' </summary>
    Private Sub btnEditWordorPhrase_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If listEmailPhrase.Items.Count > 0 Then
            Dim index As Integer = listEmailPhrase.SelectedIndex
            Dim editPhrase As AddPhrasesToExclude
            editPhrase = New AddPhrasesToExclude
            editPhrase.txtWordOrPhrase.Text = listEmailPhrase.SelectedValue.ToString
            If editPhrase.ShowDialog = Windows.Forms.DialogResult.OK Then
                If editPhrase.txtWordOrPhrase.Text.Trim <> String.Empty Then
                    listEmailPhrase.SetItemValue(editPhrase.txtWordOrPhrase.EditValue, index)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The selected positions are copied to an array first because SelectedIndices shrinks as items
    ''' are removed. Walking from the last copied position down keeps positions not yet visited
    ''' valid when the copy is ascending. For example, with 1 and 3 selected, item 3 is removed
    ''' before item 1, so item 1 has not moved.
    ''' </summary>
    Private Sub btnRemovePhrase_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If listEmailPhrase.Items.Count > 0 Then
            Dim selectItems(listEmailPhrase.SelectedIndices.Count - 1) As Integer
            listEmailPhrase.SelectedIndices.CopyTo(selectItems, 0)
            'Delete Highlighted items
            For i As Integer = selectItems.Length - 1 To 0 Step -1
                listEmailPhrase.Items.RemoveAt(selectItems(i))
            Next i
        End If
    End Sub

    ''' <summary>
    ''' The dialog closes with OK even when SaveSettings has reported an error.
    ''' </summary>
    Private Sub btnButton_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        SaveSettings()
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Loading must happen here rather than in the constructor, because the fields are set only
    ''' after InitializeComponent. The standard edition shows the upgrade link and message and caps
    ''' maximum URLs at 20000. Any other edition value keeps the designer range.
    ''' </summary>
    Private Sub dlgSettings_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        LoadSettings()
        If Me.APP_CURRENT_EDITION = EMAILADDRESSFINDER_STANDARD Then
            Me.lblProUpgradeMSG.Visible = True
            Me.linkLabelUpgrade.Visible = True
            spinEditMaximunURLs.Properties.MaxValue = 20000
        End If
    End Sub

    ''' <summary>
    ''' Double-clicking, and pressing Enter in the handler below, both reuse the edit button logic,
    ''' so the list always follows the same rules. Delete reuses the remove logic.
    ''' </summary>
    Private Sub listEmailPhrase_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
        btnEditWordorPhrase_Click(Nothing, Nothing)
    End Sub

    Private Sub listEmailPhrase_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            btnEditWordorPhrase_Click(Nothing, Nothing)
        ElseIf e.KeyCode = Keys.Delete Then
            btnRemovePhrase_Click(Nothing, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Pressing Enter in the proxy server box saves and closes, the same as clicking OK.
    ''' </summary>
    Private Sub txtProxyServer_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            btnButton_Click(Nothing, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Reuses the phrase dialog for the include-link list, changing its title and description from
    ''' resources before showing it. Blank entries are dropped.
    ''' </summary>
    Private Sub brnContainLink_Click(ByVal sender As Object, ByVal e As System.EventArgs)


        Dim phraseWindow As AddPhrasesToExclude
        phraseWindow = New AddPhrasesToExclude
        phraseWindow.Text = Global.EmailAddressFinder.Properties.Resources.AddURLWordWinTitle
        phraseWindow.labelDescription.Text = Global.EmailAddressFinder.Properties.Resources.AddURLWordWinInclude
        If phraseWindow.ShowDialog = Windows.Forms.DialogResult.OK Then
            If phraseWindow.txtWordOrPhrase.Text.Trim <> String.Empty Then

                listBoxControlUseURL.Items.Add(phraseWindow.txtWordOrPhrase.Text)

            End If
        End If
    End Sub

    ''' <summary>
    ''' Same as the include case, but with the exclude description, and the result goes into the
    ''' do-not-contain list.
    ''' </summary>
    Private Sub btnAddNotContainURL_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim phraseWindow As AddPhrasesToExclude
        phraseWindow = New AddPhrasesToExclude
        phraseWindow.Text = Global.EmailAddressFinder.Properties.Resources.AddURLWordWinTitle
        phraseWindow.labelDescription.Text = Global.EmailAddressFinder.Properties.Resources.AddURLWordWinNotInclude
        If phraseWindow.ShowDialog = Windows.Forms.DialogResult.OK Then
            If phraseWindow.txtWordOrPhrase.Text.Trim <> String.Empty Then

                listBoxControlDoNotUSeURL.Items.Add(phraseWindow.txtWordOrPhrase.Text)

            End If
        End If
    End Sub

    ''' <summary>
    ''' Uses the same edit-in-place rule as the phrase list: the index is captured before the dialog
    ''' opens, and blank results are ignored.
    ''' </summary>
    Private Sub btnEditContainLink_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If listBoxControlUseURL.Items.Count > 0 Then
            Dim index As Integer = listBoxControlUseURL.SelectedIndex
            Dim editPhrase As AddPhrasesToExclude
            editPhrase = New AddPhrasesToExclude
            editPhrase.Text = Global.EmailAddressFinder.Properties.Resources.AddURLWordWinTitle
            editPhrase.labelDescription.Text = Global.EmailAddressFinder.Properties.Resources.AddURLWordWinInclude
            editPhrase.txtWordOrPhrase.Text = listBoxControlUseURL.SelectedValue.ToString
            If editPhrase.ShowDialog = Windows.Forms.DialogResult.OK Then
                If editPhrase.txtWordOrPhrase.Text.Trim <> String.Empty Then
                    listBoxControlUseURL.SetItemValue(editPhrase.txtWordOrPhrase.EditValue, index)
                End If
            End If
        End If
    End Sub

    Private Sub btnEditDotContainURL_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If listBoxControlDoNotUSeURL.Items.Count > 0 Then
            Dim index As Integer = listBoxControlDoNotUSeURL.SelectedIndex
            Dim editPhrase As AddPhrasesToExclude
            editPhrase = New AddPhrasesToExclude
            editPhrase.Text = Global.EmailAddressFinder.Properties.Resources.AddURLWordWinTitle
            editPhrase.labelDescription.Text = Global.EmailAddressFinder.Properties.Resources.AddURLWordWinNotInclude
            editPhrase.txtWordOrPhrase.Text = listBoxControlDoNotUSeURL.SelectedValue.ToString
            If editPhrase.ShowDialog = Windows.Forms.DialogResult.OK Then
                If editPhrase.txtWordOrPhrase.Text.Trim <> String.Empty Then
                    listBoxControlDoNotUSeURL.SetItemValue(editPhrase.txtWordOrPhrase.EditValue, index)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Removes only the item at SelectedIndex. Unlike the phrase list, extra selected items are not
    ''' removed.
    ''' </summary>
    Private Sub btnRemoveContainLink_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If listBoxControlUseURL.Items.Count > 0 Then
            Dim index As Integer = listBoxControlUseURL.SelectedIndex
            'Delete Highlighted items

            listBoxControlUseURL.Items.RemoveAt(index)

        End If
    End Sub

    Private Sub btnRemoveDoNotContainURL_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If listBoxControlDoNotUSeURL.Items.Count > 0 Then
            Dim index As Integer = listBoxControlDoNotUSeURL.SelectedIndex
            'Delete Highlighted items

            listBoxControlDoNotUSeURL.Items.RemoveAt(index)

        End If
    End Sub

    ''' <summary>
    ''' Disables the whole filter group, including both lists, the radio options and their buttons,
    ''' when URL filtering is off.
    ''' </summary>
    Private Sub checkEditURLFilter_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If checkEditURLFilter.Checked Then

            groupBoxURLFilter.Enabled = True

        Else
            groupBoxURLFilter.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Disables the group that holds the custom delay field when the delay option is unchecked.
    ''' </summary>
    Private Sub checkEditEnablWebPageVisitDelay_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If checkEditEnablWebPageVisitDelay.Checked Then
            groupBoxTimeOut.Enabled = True
        Else
            groupBoxTimeOut.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Hands the resource string to the shell, which opens it with the program registered for it.
    ''' </summary>
    Private Sub linkLabelUpgrade_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Process.Start(Global.EmailAddressFinder.Properties.Resources.ApplicationBuyNow)
    End Sub


    ''' <summary>
    ''' Edits only the first selected row. Its source text, replacement text and active flag go into
    ''' the dialog, and on OK the trimmed results are written back into the same row positions.
    ''' </summary>
    Private Sub btnEditFindReplaceHTML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Me.listView1.SelectedItems.Count = 0 Then Exit Sub
        Dim index As Integer = Me.listView1.SelectedItems(0).Index
        Dim theSource As String = Me.listView1.Items(index).SubItems(0).Text
        Dim ReplaceBy As String = Me.listView1.Items(index).SubItems(1).Text
        Dim itemIsChecked As Boolean = Me.listView1.Items(index).Checked
        Dim win As New dlgFindAndReplaceHtml(itemIsChecked, theSource, ReplaceBy)
        If win.ShowDialog = Windows.Forms.DialogResult.OK Then
            Me.listView1.Items(index).SubItems(0).Text = win.memoEditHtmlToReplace.Text.Trim
            Me.listView1.Items(index).SubItems(1).Text = win.memoEditReplaceBy.Text.Trim
            Me.listView1.Items(index).Checked = win.checkEditActive.Checked
        End If
    End Sub

    ''' <summary>
    ''' A new rule starts as active with no text. Both texts are trimmed before they are added, so
    ''' sub item 1 always exists for SaveSettings to read.
    ''' </summary>
    Private Sub btnAddFindReplaceHTML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim win As New dlgFindAndReplaceHtml(True, Nothing, Nothing)
        If win.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim item As System.Windows.Forms.ListViewItem
            item = Me.listView1.Items.Add(win.memoEditHtmlToReplace.Text.Trim)
            item.SubItems.Add(win.memoEditReplaceBy.Text.Trim)
            item.Checked = win.checkEditActive.Checked
        End If
    End Sub

    Private Sub btnDeleteFindReplaceHTML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' With nothing selected, SelectedItems(0) throws, the empty Catch absorbs the
            ' exception, and no row is removed.
            Dim index As Integer = Me.listView1.SelectedItems(0).Index
            For Each item As System.Windows.Forms.ListViewItem In Me.listView1.SelectedItems
                item.Remove()
            Next

        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Delete goes to the delete button logic only when the list has at least one row.
    ''' </summary>
    Private Sub listView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If Me.listView1.Items.Count > 0 AndAlso e.KeyCode = Keys.Delete Then
            btnDeleteFindReplaceHTML_Click(Nothing, Nothing)
        End If
    End Sub
End Class
