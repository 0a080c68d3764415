Imports EmailAddressFinder.Data_Library

Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors

Imports System.Math
Imports System.Windows.Forms
Imports System.IO
Imports System.Management
Imports System.Security.Cryptography
Imports System.Web
Imports System.Runtime.InteropServices


Partial Public Class frmMain
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Asks for confirmation with No as the default button, then reads the licence through
    ''' ReadLicenseFile(False); an empty result means no usable licence and ends with an error box.
    ''' When dlgTransferingLicense returns OK, this copy falls back to the trial edition, and
    ''' otherwise the dialog's ErrorMessage is shown.
    ''' </summary>
    Private Sub iHelpTransferLicense_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)

        If MessageBox.Show(Me, My.Resources.LicenseTransferConfirm, My.Resources.LicenseTransferConfirmTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then 'Verify
            Dim neededString As String = "" : neededString = ReadLicenseFile(False)
            If neededString <> "" Then
                ' The dialog gets the computer ID, the backup licence path, the encrypted file
                ' name and the licence text it just read, so the transfer works on the same
                ' licence that passed the check above.
                Dim transferLicenseDlg As New dlgTransferingLicense(ComputerID, FullFilePathBackUpLicense, MyEncryptedFileName, neededString)
                If transferLicenseDlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    MessageBox.Show(Me, My.Resources.LicenseTransferedWithSuccess, Success, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    ' After a transfer succeeds, the form switches itself to edition 0 (trial). It
                    ' retitles the window and shows Buy Now and Register again. It hides Transfer
                    ' so the licence cannot be moved a second time from this copy.
                    Me.Text = My.Resources.ProductEditionTrial & fileTitle : APP_CURRENT_EDITION = 0 : iHelpBuyNow.Visibility = BarItemVisibility.Always : iHelpTransferLicense.Visibility = BarItemVisibility.Never : iHelpRegister.Visibility = BarItemVisibility.Always
                Else
                    MessageBox.Show(Me, transferLicenseDlg.ErrorMessage, Me.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
            Else
                MessageBox.Show(Me, My.Resources.InvalidLicense, My.Resources.Error, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        End If

    End Sub

    Private Sub iHelpBuyNow_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        buyNowWebPageNavigate()
    End Sub

    ''' <summary>
    ''' Process.Start hands the resource string to the Windows shell, so its default handler opens
    ''' it (for a web address, the default browser). DoEvents first lets the menu finish repainting
    ''' before the shell call.
    ''' </summary>
    Private Sub buyNowWebPageNavigate()
        Application.DoEvents()
        Try
            System.Diagnostics.Process.Start(My.Resources.ApplicationBuyNow)
        Catch Ex As Exception

        End Try
    End Sub

    Private Sub iHelpAboutUs_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        Application.DoEvents() : Dim AboutDlg As New frmAboutUS : AboutDlg.ShowDialog()
    End Sub

    Private Sub iImportCancel_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        ' Sets the shared CancelJob flag and gives the menus back right away, without waiting for
        ' the running job to stop. The cancel button is hidden so it cannot be clicked again.
        CancelJob = True : EnableAllMenuItemsBridge() : ibtnImportCancel.Visibility = BarItemVisibility.Never
    End Sub

    Private Sub EnableAllMenuItemsBridge()
        ' All five flags are True, so every File, Search, Tools and Save Results item is enabled
        ' again.
        EnableOrUnEnableAllMenuItems(True, True, True, True, True)
    End Sub

    Private Sub UnEnableAllMenuItemsBridge()
        ' All five flags are False, so every item in the four menus is disabled while a job or a
        ' load runs; File Exit is still turned back on.
        EnableOrUnEnableAllMenuItems(False, False, False, False, False)
    End Sub

    ''' <summary>
    ''' EnableOrUnEnableAllMenuItems
    ''' </summary>
    Private Sub EnableOrUnEnableAllMenuItems(ByVal enableFileMenuItem As Boolean, ByVal enableSearchMenuItems As Boolean, ByVal enableToolsMenuItems As Boolean, ByVal enableiToolbarSaveResults As Boolean, ByVal enableURLToolsMenuItems As Boolean)
        'FileMenu
        For sCpt As Integer = 0 To iFileMenu.ItemLinks.Count - 1
            ' Every link in the File menu gets the same state, including Exit, which the line
            ' after the loop turns back on.
            iFileMenu.ItemLinks.Item(sCpt).Item.Enabled = enableFileMenuItem
        Next
        ' Exit is always re-enabled after the loop, so the user can leave the program even while
        ' the other menus are locked.
        iFileExit.Enabled = True

        'iSearchMenu
        For sCpt As Integer = 0 To iSearchMenu.ItemLinks.Count - 1
            iSearchMenu.ItemLinks.Item(sCpt).Item.Enabled = enableSearchMenuItems
        Next

        'iToolsMenu
        For sCpt As Integer = 0 To iToolsMenu.ItemLinks.Count - 1
            iToolsMenu.ItemLinks.Item(sCpt).Item.Enabled = enableToolsMenuItems
        Next

        'i ToolbarSaveResults
        For sCpt As Integer = 0 To iToolbarSaveResults.ItemLinks.Count - 1
            ' The last flag, enableURLToolsMenuItems, is not read anywhere in this method; only
            ' the four collections above change.
            iToolbarSaveResults.ItemLinks.Item(sCpt).Item.Enabled = enableiToolbarSaveResults
        Next

    End Sub

    Private Sub liMostRecentFiles_ListItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ListItemClickEventArgs)
        ' The current cursor is saved so it can be put back at the end; the wait cursor covers the
        ' save prompt and the profile load.
        Application.DoEvents() : Dim myCursor As Cursor = Cursor.Current : Cursor.Current = Cursors.WaitCursor

        ' The current profile has unsaved changes. In the trial edition the demo message appears
        ' and the chosen file is not loaded. Otherwise the user picks Yes (save first), No
        ' (discard) or Cancel (stay).
        If IfDirty Then
            If APP_CURRENT_EDITION = 0 Then
                ShowDemoMessage(True, Nothing)
            Else
                Select Case MessageBox.Show(My.Resources.SaveChangeToProfile, Me.Text, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning)
                    Case Windows.Forms.DialogResult.Cancel
                        Exit Sub
                    Case Windows.Forms.DialogResult.Yes
                        If fileTitle = "" Then
                            ' An untitled profile needs Save As; if the user cancels that dialog
                            ' or the save fails, the chosen recent file is not opened.
                            If Not SaveFile(True) Then Exit Sub
                        Else
                            If Not SaveFile(False) Then Exit Sub
                        End If
                End Select
                ' Any exception from loading or from moving the entry in the recent-files list is
                ' swallowed here. LoadProfile reports its own file errors and removes a bad entry
                ' from the list.
                Try : LoadProfile(liMostRecentFiles.Strings(e.Index)) : AddToMostRecentFiles(liMostRecentFiles.Strings(e.Index), liMostRecentFiles) : Catch : End Try
            End If
        Else
            ' With no unsaved changes, the only gate is the edition: trial users get the demo
            ' message instead of the profile.
            If APP_CURRENT_EDITION = 0 Then
                ShowDemoMessage(True, Nothing)
            Else
                Try : LoadProfile(liMostRecentFiles.Strings(e.Index)) : AddToMostRecentFiles(liMostRecentFiles.Strings(e.Index), liMostRecentFiles) : Catch : End Try
            End If
        End If

        Cursor.Current = myCursor
    End Sub

    Private Sub LoadProfile(ByVal filetoLoad As String)
        ' appIsOpening stays True until the Finally block. While it is set, ShowDemoMessage
        ' returns at once, so control events fired by filling the fields below show no dialogs.
        appIsOpening = True
        Dim beginLoading As DateTime = DateTime.Now : Dim numberOfContact As Integer = 0 : Dim totlaRecordRead As Integer = 0 : Dim recNumber As Integer = 0 : Dim errorOccured As Integer = 0
        jobInProgress = True
        btnstart.Enabled = False : btnPause.Enabled = False : btnstop.Enabled = False : iStatusTotalURL.Visibility = BarItemVisibility.Always
        ' Buttons and menus are locked and the email table is emptied before reading, so the grid
        ' never mixes old rows with the loaded profile.
        UnEnableAllMenuItemsBridge() : Cursor.Current = Cursors.WaitCursor : iStatusProgressBar.Visibility = BarItemVisibility.Always : iStatusProgressBar.EditValue = 0 : dataSetEmailList.Clear()

        'Load the file
        Dim results As ClassFile
        Dim serializer As New Xml.Serialization.XmlSerializer(GetType(ClassFile))
        Dim reader As TextReader
        Try
            reader = New StreamReader(filetoLoad)
            ' The XML reader is built with DtdProcessing set to Prohibit, so a file that carries a
            ' DTD fails to deserialize and lands in the Catch block below.
            Dim xmlReader As New Xml.XmlTextReader(reader) : xmlReader.DtdProcessing = Xml.DtdProcessing.Prohibit
            results = CType(serializer.Deserialize(xmlReader), ClassFile)
            reader.Close()
        Catch ex As Exception
            If reader IsNot Nothing Then reader.Close()
            ' When the file cannot be read or parsed, the method shows the error and drops the
            ' path from the recent-files list. It then puts the form back into its idle state:
            ' grid bound again, menus and Start enabled, Pause and Stop disabled. It then exits
            ' before any field is touched.
            MessageBox.Show(My.Resources.ErrorOpeningProfile & " " & ex.Message, My.Resources.LoaFileTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
            With liMostRecentFiles
                .Strings.Remove(filetoLoad)
            End With : IfDirty = False : Me.Text = mOldFormTitle : Cursor.Current = Cursors.Default : iStatusProgressBar.Visibility = BarItemVisibility.Never : iStatusTotalURL.Visibility = BarItemVisibility.Never : Me.gridControlEmailList.DataSource = dataSetEmailList : Me.gridControlEmailList.DataMember = "EmailAddressTable" : jobInProgress = False : EnableAllMenuItemsBridge() : btnstart.Enabled = True : btnPause.Enabled = False : btnstop.Enabled = False : Exit Sub
        End Try

        'Read whole data file
        Try
            ' From here on, each saved setting is written back into its control in turn. Setting
            ' Checked or SelectedIndex raises those controls' change handlers while appIsOpening
            ' is still True.
            Me.memoKeywordList.Text = results.KeuwordList
            cmbmaxnooflinks.EditValue = results.maxLinks
            checkEditSearchUsingKeywordList.Checked = results.SearchWithKeyWordList
            SearchEngineList.SelectedIndex = results.SelectedSearchEngine
            Me.cbStartURLSpecificPage.Text = results.StartURL
            comboBoxEditMaxURLStart.EditValue = results.StartURLMaxLinkToGet
            radioGroupSearchOptions.SelectedIndex = results.StartURLOption
            Me.memoEditURLList.Text = results.URLListFilter
            ' recNumber keeps the number of addresses in the file for the status message shown
            ' when loading ends.
            recNumber = results.Addresses.Length
            Me.txtFirstNumber.Text = results.NumberedURLFirstPage
            cbLeadingZeros.SelectedIndex = results.NumberedURLLeadingZeros
            Me.txtStepSize.Text = results.NumberedURLStepPages
            Me.txtTotalPages.Text = results.NumberedURLTotalPages
            radioGroupUrlType.SelectedIndex = results.URLType
            Me.txtKeywordExactPhrase.Text = results.WithExactPhrase
            Me.txtKeywordWithoutWords.Text = results.WithoutKeyword
            Me.txtKeywordWithAtLeast.Text = results.ContainOneOfKeyword
            Me.txtkeyword.Text = results.SearchEngineKeyword
            Me.checkEditSearchEngineFollowFoundURLs.Checked = results.GetPhoneNumber
            Me.checkEditPhone2.Checked = results.GetPhoneNumberSpecificWebPage
            Me.checkEditFollowFoundURLsSpecificPage.Checked = results.FollowFoundURLsStartURL

            'Turn of Grid Binding to the database
            Me.gridControlEmailList.DataSource = Nothing : beginLoading = DateTime.Now : iStatusProgressBar.EditValue = 0 : Cursor.Current = Cursors.WaitCursor : Dim totalRecord As Integer = 0 : numberOfContact = results.Addresses.Length
            For Each AddInProfile As Address In results.Addresses
                ' Each Address becomes one row of the first table, filled by column position: 0
                ' email, 1 and 2 from URLSourcePageTitle, 3 date added, 4 mailing-list source, 5
                ' group and 7 phone. Column 6 is left unset.
                Dim newRow = dataSetEmailList.Tables(0).NewRow : newRow(0) = AddInProfile.EmailAddress : newRow(1) = AddInProfile.URLSourcePageTitle : newRow(2) = AddInProfile.URLSourcePageTitle 'PageTitle
                newRow(3) = AddInProfile.URLSourceDateAdd : newRow(4) = AddInProfile.URLSourceForMailingList : newRow(5) = AddInProfile.URLSourceGroupClassification : newRow(7) = AddInProfile.URLSourcePhone : dataSetEmailList.Tables(0).Rows.Add(newRow)
                totalRecord += 1
                ' Progress is pushed every 500 rows. On the 500th row of a 1200-address file,
                ' totlaRecordRead is still 499, so the bar gets 499*100\1200 = 41 by integer
                ' division. An empty file never enters the loop, so there is no division by zero.
                If totalRecord = 500 Then
                    ' Invoke calls the small update helpers below through delegates, and DoEvents
                    ' then lets the bar and caption repaint in the middle of the loop.
                    Me.Invoke(New UpdateBarEditItemDelegate(AddressOf UpdateBarEditItemObject), iStatusProgressBar, totlaRecordRead * 100 \ numberOfContact)
                    Me.Invoke(New UpdateUIDelegate(AddressOf UpdateControlText), iStatusTotalURL, String.Format(My.Resources.TotalEmailLoaded, totlaRecordRead.ToString)) : Application.DoEvents() : totalRecord = 0
                End If
                ' totlaRecordRead counts the rows already added, so after an exception it is the
                ' zero-based position of the address that failed.
                totlaRecordRead += 1
            Next
            totalRecord = 0 : totlaRecordRead = 0
        Catch ex As Exception
            MessageBox.Show(ex.Message & " Contact ID that caused the Error:" & (totlaRecordRead + 1), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            ' Runs after both a full load and a row error. AcceptChanges marks the loaded rows as
            ' unchanged, and the file name and a clean title are set, so an error partway through
            ' still leaves a usable partial list. The grid is then bound again to
            ' EmailAddressTable and the controls are unlocked. The status bar shows the count and
            ' the elapsed time measured since the grid was unbound.
            fileTitle = filetoLoad : IfDirty = False : dataSetEmailList.Tables(0).AcceptChanges() : Me.gridControlEmailList.DataSource = dataSetEmailList : Me.gridControlEmailList.DataMember = "EmailAddressTable" : jobInProgress = False : EnableAllMenuItemsBridge() : btnstart.Enabled = True : btnPause.Enabled = False : btnstop.Enabled = False : Dim finishTime As DateTime = DateTime.Now : Dim elapseTime As TimeSpan = finishTime - beginLoading : iStatusTotalURL.Caption = String.Format(My.Resources.FileLoadInSec, numberOfContact, recNumber, elapseTime.ToString) : iStatusProgressBar.EditValue = 0 : iStatusProgressBar.Visibility = BarItemVisibility.Never : Cursor.Current = Cursors.Default : appIsOpening = False
            results = Nothing : serializer = Nothing
        End Try
        ' errorOccured starts at zero and is not changed anywhere in this method.
        If errorOccured > 0 Then
            ShowMessageOnly(My.Resources.ErrorWhileLoadingTheContactMGS, My.Resources.Error, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    Private Sub UpdateControlText(ByVal ctl As BarStaticItem, ByVal propertyValue As Object)
        ' Target of UpdateUIDelegate: puts the text value into a status bar caption.
        ctl.Caption = CStr(propertyValue)
    End Sub

    Private Sub UpdateBarEditItemObject(ByVal ctl As BarEditItem, ByVal propertyValue As Object)
        ' Target of UpdateBarEditItemDelegate: sets the progress value, keeps the wait cursor up
        ' and pumps messages so the change is painted during long loops.
        ctl.EditValue = propertyValue : Cursor.Current = Cursors.WaitCursor : System.Windows.Forms.Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Reading gives back the dirty flag. Setting it also rebuilds the window title from
    ''' mOldFormTitle and the file name (Untitled1 when fileTitle is empty), with a trailing "*"
    ''' while changes are unsaved.
    ''' </summary>
    Private Property IfDirty() As Boolean
        Get
            Return _ifModified
        End Get
        Set(ByVal value As Boolean)
            Dim fileName As String = "" : If fileTitle = "" Then
                fileName = Untitled1
            Else
                fileName = fileTitle
            End If
            If value Then
                Me.Text = mOldFormTitle & " - " & fileName & "*"
            Else
                Me.Text = mOldFormTitle & " - " & fileName
            End If
            _ifModified = value
        End Set
    End Property

    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)
        ' A job counts as running when jobInProgress is set and Start is disabled. Yes saves, then
        ' stops the jobs and lets the form close; No cancels the close, and is the default button.
        If jobInProgress AndAlso Not btnstart.Enabled Then
            Dim ans As DialogResult = MessageBox.Show(String.Format(My.Resources.BeforeCloseStopSending, Application.ProductName), My.Resources.StopAllJobTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)
            Select Case ans
                Case Windows.Forms.DialogResult.Yes
                    'Give USer the oportunity to register right away now or wait until the next time he/she uses the software
                    If Me.APP_CURRENT_EDITION = 0 Then 'Trial Mode
                        If (MessageBox.Show(UnsaveDataWillBeLost, FeatureNotAvailalbeTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes) Then
                            If RegisterNow() Then
                                If fileTitle = "" Then
                                    ' If Save As is cancelled or fails, the close is cancelled
                                    ' and the jobs go on.
                                    If Not SaveFile(True) Then e.Cancel = True : Exit Sub
                                Else
                                    If Not SaveFile(False) Then e.Cancel = True : Exit Sub
                                End If
                                'Save the most recent list
                                SaveMostRecentFiles(liMostRecentFiles)
                            End If
                        End If
                    Else
                        If fileTitle = "" Then
                            If Not SaveFile(True) Then e.Cancel = True : Exit Sub
                        Else
                            If Not SaveFile(False) Then e.Cancel = True : Exit Sub
                        End If
                    End If

                    StopJobs(False, True, False)
                Case Windows.Forms.DialogResult.No
                    e.Cancel = True : Exit Sub
            End Select

        Else
            ' With no job running, prompts appear only when the profile is dirty. Settings are
            ' saved and the jobs stopped only on that path.
            If IfDirty Then
                If Me.APP_CURRENT_EDITION = 0 Then 'Trial Mode
                    If (MessageBox.Show(UnsaveDataWillBeLost, FeatureNotAvailalbeTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes) Then
                        If RegisterNow() Then
                            If fileTitle = "" Then
                                If Not SaveFile(True) Then e.Cancel = True : Exit Sub
                            Else
                                If Not SaveFile(False) Then e.Cancel = True : Exit Sub
                            End If
                            'Save the most recent list
                            SaveMostRecentFiles(liMostRecentFiles)
                        End If
                    End If
                Else
                    'Give User the Oportunity to Save the Profile Or Contact list Edited
                    If MessageBox.Show(SaveBeforeExit, SaveBeforeExitTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                        ' A cancelled Save As or a failed save cancels the close.
                        If fileTitle = "" Then
                            If Not SaveFile(True) Then e.Cancel = True : Exit Sub
                        Else
                            If Not SaveFile(False) Then e.Cancel = True : Exit Sub
                        End If
                        'Save the most recent list
                        SaveMostRecentFiles(liMostRecentFiles)
                    End If
                End If

                SaveSettings()
                StopJobs(False, True, False)
            End If
        End If

        ' Whenever the close goes ahead, the recent-files list is saved first. Then the whole
        ' per-user application data folder is deleted, with everything inside it.
        If Not e.Cancel = True Then
            'Save the most recent fielsMostRecentFiles
            SaveMostRecentFiles(liMostRecentFiles)
            Dim strDataPath As String = System.Windows.Forms.Application.UserAppDataPath
            If Directory.Exists(strDataPath) Then
                Directory.Delete(strDataPath, True)
            End If
        End If
    End Sub

    Private Sub iOpenFile_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        OpenMailingList()
    End Sub

    Private Sub OpenMailingList()
        Application.DoEvents()
        Dim myCursor As Cursor = Cursor.Current : Cursor.Current = Cursors.WaitCursor

        'Centralize everything in one function so it is consistent
        'Before we close the form we need to save the current form to disk
        If Me.IfDirty Then
            Dim DialogBoxAnswer As DialogResult = MessageBox.Show(My.Resources.SaveChangeToProfile, Me.Text, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning)
            Select Case DialogBoxAnswer
                Case Windows.Forms.DialogResult.Cancel
                    Exit Sub
                Case Windows.Forms.DialogResult.Yes
                    If fileTitle = "" Then
                        'We open an existing profile we save it but there no such profile
                        'Ask the user to do a save as
                        If Not SaveFile(True) Then Exit Sub
                    Else
                        'We are loading a file its means that the last profile was saved so just save it again
                        If Not SaveFile(False) Then Exit Sub
                    End If
            End Select
        End If

        Dim OpenFileDialogBox As New OpenFileDialog()
        OpenFileDialogBox.Filter = My.Resources.SaveAndOpenFileFilter : OpenFileDialogBox.FileName = ""
        If OpenFileDialogBox.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Application.DoEvents()
            ' Only the first filter entry loads a profile and adds it to the recent files. With
            ' any other filter chosen, nothing is loaded, yet the dirty flag is still cleared
            ' below.
            If OpenFileDialogBox.FilterIndex = 1 Then
                LoadProfile(OpenFileDialogBox.FileName) : AddToMostRecentFiles(OpenFileDialogBox.FileName, liMostRecentFiles)
            End If
            IfDirty = False
        End If

        Cursor.Current = myCursor
    End Sub

    ''' <summary>
    ''' Shows the feature dialog with its default text, with the Pro-edition text when
    ''' showDefaultMSG is False, or with messageToShow when that is given. If the user confirms and
    ''' asks to register, RegisterNow runs.
    ''' </summary>
    Private Sub ShowDemoMessage(ByVal showDefaultMSG As Boolean, ByVal messageToShow As String)
        ' Suppressed while a profile is loading, so restoring saved options never pops up dialogs.
        If appIsOpening Then Exit Sub
        Dim msg As New dlgProgramFeatureOptions : If Not showDefaultMSG Then msg.lblDescription.Text = My.Resources.FeatureAvailableOnProEdition
        If Not IsNothing(messageToShow) Then msg.lblDescription.Text = messageToShow
        If msg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If msg.RegisterNow Then
                RegisterNow()
            End If
        End If
    End Sub

    Private Sub iSaveProfileAs_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        ' Trial users cannot save at all. For everyone else this one handler serves both items:
        ' the Save As item forces the file dialog, and any other sender saves to the current file.
        If APP_CURRENT_EDITION = 0 Then
            ShowDemoMessage(True, Nothing) : Exit Sub
        End If
        If e.Item Is iSaveProfileAs Then
            SaveFile(True)
        Else
            SaveFile(False)
        End If
    End Sub

    Private Sub iFileExit_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        Me.Close()
    End Sub

    Private Sub memoKeywordList_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Any change to the keyword list rebuilds the numbered-URL preview in textEdit1 from the
        ' first-page number and marks the profile dirty.
        Me.textEdit1.Text = GenerateTheLinkForNumberedURl(Me.txtFirstNumber.Text, 0) : IfDirty = True
    End Sub

    Private Sub radioGroupSearchOptions_SelectedIndexChanged(sender As System.Object, e As System.EventArgs)
        ' Option 0 uses the single start-page box and any other option uses the URL list memo, so
        ' only one of the two can be edited at a time.
        If radioGroupSearchOptions.SelectedIndex = 0 Then
            cbStartURLSpecificPage.Enabled = True : memoEditURLList.Enabled = False
        Else
            ' Edition value 1 shows the feature dialog and forces the choice back to option 0.
            If APP_CURRENT_EDITION = 1 Then
                ShowDemoMessage(False, Nothing)
                radioGroupSearchOptions.SelectedIndex = 0 : cbStartURLSpecificPage.Enabled = True : memoEditURLList.Enabled = False
            Else
                cbStartURLSpecificPage.Enabled = False : memoEditURLList.Enabled = True
            End If
        End If
        Me.textEdit1.Text = GenerateTheLinkForNumberedURl(Me.txtFirstNumber.Text, 0) : IfDirty = True
    End Sub

    Private Sub iFileNew_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        ' The data, the log and the title are reset only when NewProfile returns True.
        If NewProfile() Then
            dataSetEmailList.Clear()
            Me.imageListBoxControlLog.Items.Clear()
            fileTitle = "" : Me.Text = mOldFormTitle & " - " & My.Resources.Untitled
        End If
    End Sub

    Private Sub iToolsEnableTAbleEditing_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        If iToolsEnableTAbleEditing.Checked Then
            SetGridViewEmailEditable(gridViewEmailList, True)
        Else
            SetGridViewEmailEditable(gridViewEmailList, False)
        End If
    End Sub

    Private Sub SetGridViewEmailEditable(ByVal theGridview As DevExpress.XtraGrid.Views.Grid.GridView, ByVal canEdit As Boolean)
        ' Edit rights are set on every column and also on the view as a whole. Both must allow
        ' editing before a cell opens an editor.
        For cptGrid As Integer = 0 To theGridview.Columns.Count - 1
            theGridview.Columns.Item(cptGrid).OptionsColumn.AllowEdit = canEdit
        Next
        ' The view-level switch always targets gridViewEmailList, whatever view is passed in.
        gridViewEmailList.OptionsBehavior.Editable = canEdit
    End Sub

    Private Sub EnableFields(ByVal isEnable As Boolean)
        'Other Informations
        Me.comboBoxEditCountryListForGoogle.Enabled = isEnable
        Me.txtkeyword.Enabled = isEnable
        Me.txtKeywordWithAtLeast.Enabled = isEnable
        Me.txtKeywordExactPhrase.Enabled = isEnable
        Me.txtKeywordWithoutWords.Enabled = isEnable
        Me.comboBoxEditLanguageList.Enabled = isEnable
    End Sub

    Private Sub SearchEngineList_SelectedIndexChanged(sender As System.Object, e As System.EventArgs)
        'Check Searching User Search Engine 
        ' Google enables every keyword field, including the country list. Yahoo, Bing, Altavista
        ' and Ask enable the same fields except the country list. Baidu and Dmoz leave only the
        ' main keyword box enabled. Any other index changes nothing.
        Select Case SearchEngineList.SelectedIndex
            Case EnumSearchEngine.Google
                Me.EnableFields(True)
            Case EnumSearchEngine.Yahoo
                Me.EnableFields(True) : comboBoxEditCountryListForGoogle.Enabled = False
            Case EnumSearchEngine.Bing
                Me.EnableFields(True) : comboBoxEditCountryListForGoogle.Enabled = False
            Case EnumSearchEngine.Altavista
                Me.EnableFields(True) : comboBoxEditCountryListForGoogle.Enabled = False
            Case EnumSearchEngine.Ask
                Me.EnableFields(True) : comboBoxEditCountryListForGoogle.Enabled = False
            Case EnumSearchEngine.Baidu
                Me.EnableFields(False) : comboBoxEditCountryListForGoogle.Enabled = False : txtkeyword.Enabled = True
            Case EnumSearchEngine.Dmoz
                Me.EnableFields(False) : comboBoxEditCountryListForGoogle.Enabled = False : txtkeyword.Enabled = True
        End Select
    End Sub

    Private Sub checkEditSearchEngineFollowFoundURLs_CheckedChanged(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub checkEditSearchUsingKeywordList_CheckedChanged(sender As System.Object, e As System.EventArgs)
        If checkEditSearchUsingKeywordList.Checked Then
            ' Edition value 1 may not search with a keyword list: the dialog shows and the box is
            ' cleared again, which raises this handler once more with Checked False.
            If APP_CURRENT_EDITION = 1 Then
                ShowDemoMessage(False, Nothing) : checkEditSearchUsingKeywordList.Checked = False
            End If
        End If
        ' The keyword list and the single keyword box exclude each other: exactly one of them is
        ' enabled after every change.
        memoKeywordList.Enabled = checkEditSearchUsingKeywordList.Checked
        txtkeyword.Enabled = Not checkEditSearchUsingKeywordList.Checked
    End Sub

    Private Sub checkEditFollowFoundURLsSpecificPage_CheckedChanged(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub iToolEmailSelectAll_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        ' Select All goes to the first input that holds focus, in this fixed order. Failing all of
        ' them it goes to the results grid, and failing that to the log list.
        If txtkeyword.ContainsFocus Then
            txtkeyword.SelectAll() : Exit Sub
        ElseIf cmbmaxnooflinks.ContainsFocus Then
            cmbmaxnooflinks.SelectAll() : Exit Sub
        ElseIf SearchEngineList.ContainsFocus Then
            SearchEngineList.SelectAll() : Exit Sub
        ElseIf comboBoxEditCountryListForGoogle.ContainsFocus Then
            comboBoxEditCountryListForGoogle.SelectAll() : Exit Sub
        ElseIf comboBoxEditLanguageList.ContainsFocus Then
            comboBoxEditLanguageList.SelectAll() : Exit Sub
        ElseIf memoKeywordList.ContainsFocus Then
            memoKeywordList.SelectAll() : Exit Sub
        ElseIf cbStartURLSpecificPage.ContainsFocus Then
            cbStartURLSpecificPage.SelectAll() : Exit Sub
        ElseIf comboBoxEditMaxURLStart.ContainsFocus Then
            comboBoxEditMaxURLStart.SelectAll() : Exit Sub
        ElseIf memoEditURLList.ContainsFocus Then
            memoEditURLList.SelectAll() : Exit Sub
        End If

        'Select List Line
        If gridControlEmailList.Focused Then
            gridViewEmailList.SelectAll() : Exit Sub
        End If

        'If none of the above has the focus so we select all line in imageListBoxControlLog
        imageListBoxControlLog.SelectAll()
    End Sub

End Class
