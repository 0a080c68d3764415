Imports System.Threading
Imports System.IO
Imports System.Text
Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports System.Globalization
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Utils

Partial Public Class frmMain
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Globals Declarations"

    ''' <summary>
    ''' Culture most recently applied to the UI thread by ApplyUISelectedLanguage; it is replaced
    ''' each time the language changes.
    ''' </summary>
    Dim culture As System.Globalization.CultureInfo

    ' Current product edition

    Private gridViewEmailList As DevExpress.XtraGrid.Views.Grid.GridView
    Private colColumnEmailAddress As DevExpress.XtraGrid.Columns.GridColumn
    Private colColumnURL As DevExpress.XtraGrid.Columns.GridColumn
    Private colColumnGroup As DevExpress.XtraGrid.Columns.GridColumn
    Private iHelpRegister As DevExpress.XtraBars.BarLargeButtonItem
    Private iHelpBuyNow As DevExpress.XtraBars.BarLargeButtonItem
    ''' <summary>
    ''' Progress bar shown only while an export or duplicate scan runs and hidden again at the end
    ''' of each.
    ''' </summary>
    Private iStatusProgressBar As DevExpress.XtraBars.BarEditItem
    Private iToolLanguageChinese As DevExpress.XtraBars.BarCheckItem
    Private iToolLanguageDeutsch As DevExpress.XtraBars.BarCheckItem
    Private iToolLanguageEnglish As DevExpress.XtraBars.BarCheckItem
    Private iToolLanguageSpanish As DevExpress.XtraBars.BarCheckItem
    Private iToolLanguageFrench As DevExpress.XtraBars.BarCheckItem
    Private iToolLanguageMagyar As DevExpress.XtraBars.BarCheckItem
    Private iToolLanguagePolski As DevExpress.XtraBars.BarCheckItem
    Private iHelpTransferLicense As DevExpress.XtraBars.BarLargeButtonItem
    Private colColumnPhone As DevExpress.XtraGrid.Columns.GridColumn
    Private colColumnReference As DevExpress.XtraGrid.Columns.GridColumn

    ''' <summary>
    ''' These values are passed unchanged to the registration dialog, which uses them to locate and
    ''' write the licence files.
    ''' </summary>
    Dim ComputerID As String
    Dim OurProductName As String 'Name of Product.
    Dim FullFilePathBackUpLicense As String 'Full path of the license backup file.
    Dim CommonApplicationData As String
    Dim ApplicationDataFolder As String 'Name of directory where license is
    Dim MyEncryptedFileName As String
    Dim mOldFormTitle As String
    Dim ProductVersionCode As String

#End Region


#Region "Save to different format: CSV, HTML, RTF, Text File, XML, XLS, PDF, and Email Address Only"

    ''' <summary>
    ''' Writes a header and one quoted line per grid row to fn, using separator between fields, and
    ''' returns how many data lines were written. The existing file is deleted first, so the
    ''' append-mode writer always starts an empty file, encoded as UTF-8. Rows come from the grid
    ''' view, so they follow its current sort and filter. Any option other than all or selected
    ''' addresses writes the header only and returns 0.
    ''' </summary>
    Private Function DoDelimitedExport(fn As String, separator As String, options As EnumSavingOption) As Integer
        Dim rowsSinceUpdate As Integer = 0
        Dim TotalEmailSavedCounter As Integer = 0
        If File.Exists(fn) Then
            File.Delete(fn)
        End If
        Using writer As New StreamWriter(fn, True, Encoding.UTF8)
            Dim sb As New StringBuilder
            ' The header order here must match the field order in WriteDelimitedExportLine, or
            ' columns will be mislabelled.
            sb.Append("Email" & separator)
            sb.Append("EmailFoundFromURL" & separator)
            sb.Append("Group" & separator)
            sb.Append("Phone" & separator)
            sb.Append("Reference")

            writer.WriteLine(sb.ToString())

            iStatusProgressBar.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
            If options = EnumSavingOption.AllAddresses Then
                For row As Integer = 0 To gridViewEmailList.RowCount - 1
                    writer.WriteLine(WriteDelimitedExportLine(separator, row))
                    TotalEmailSavedCounter += 1
                    ' Integer division gives a whole percentage; for 1000 rows, row 500 gives 500
                    ' * 100 \ 1000 = 50.
                    Dim perc As Integer = row * 100 \ gridViewEmailList.RowCount
                    rowsSinceUpdate += 1
                    ' The UI is refreshed every 200 rows and on every row of the last 199. For
                    ' 1000 rows, rowsSinceUpdate reaches 200 at rows 199, 399, 599 and 799, and
                    ' rows 801 to 999 each refresh because 1000 - row is 199 or less.
                    If rowsSinceUpdate = 200 Or (gridViewEmailList.RowCount - row <= 199) Then
                        ' Both updates go through Invoke so the bar and caption are changed on the
                        ' thread that owns the form.
                        Invoke(New UpdateBarEditItemDelegate(AddressOf UpdateBarEditItemObject), iStatusProgressBar, perc)
                        Invoke(New UpdateUIDelegate(AddressOf UpdateControlText), iStatusTotalURL, String.Format(Properties.Resources.TotalEmailExported, (row + 1), gridViewEmailList.RowCount))
                        rowsSinceUpdate = 0
                    End If
                Next

            ElseIf options = EnumSavingOption.SelectedAddress Then
                If gridViewEmailList.SelectedRowsCount > 0 Then
                    ' GetSelectedRows yields row handles in selection order, and each is written
                    ' with the same line layout as the full export.
                    For Each row As Integer In gridViewEmailList.GetSelectedRows

                        writer.WriteLine(WriteDelimitedExportLine(separator, row))

                        Dim perc As Integer = TotalEmailSavedCounter * 100 \ gridViewEmailList.SelectedRowsCount
                        rowsSinceUpdate += 1
                        TotalEmailSavedCounter += 1
                        If rowsSinceUpdate = 200 Or (gridViewEmailList.SelectedRowsCount - TotalEmailSavedCounter < 199) Then
                            Invoke(New UpdateBarEditItemDelegate(AddressOf UpdateBarEditItemObject), iStatusProgressBar, perc)
                            Invoke(New UpdateUIDelegate(AddressOf UpdateControlText), iStatusTotalURL, String.Format(Properties.Resources.TotalEmailExported, TotalEmailSavedCounter, gridViewEmailList.SelectedRowsCount))
                            rowsSinceUpdate = 0
                        End If
                    Next
                End If
            End If
            ' The progress bar is hidden before the confirmation box, so it is not left visible
            ' behind the dialog.
            iStatusProgressBar.Visibility = DevExpress.XtraBars.BarItemVisibility.Never

            ShowMessageOnly(String.Format(Properties.Resources.FileSavedTo, fn), Success, MessageBoxButtons.OK, MessageBoxIcon.Information)

            writer.Close()

        End Using
        Return TotalEmailSavedCounter
    End Function

    Private Function WriteDelimitedExportLine(separator As String, row As Integer) As String
        Dim sb As New StringBuilder
        Dim TheEmailAddress As String = gridViewEmailList.GetRowCellDisplayText(row, colColumnEmailAddress)
        Dim TheFoundOnURL As String = gridViewEmailList.GetRowCellDisplayText(row, colColumnURL)
        Dim TheGroup As String = gridViewEmailList.GetRowCellDisplayText(row, colColumnGroup)
        Dim ThePhone As String = gridViewEmailList.GetRowCellDisplayText(row, colColumnPhone)
        Dim TheReference As String = gridViewEmailList.GetRowCellDisplayText(row, colColumnReference)

        sb.Append("""" & TheEmailAddress & """" & separator)
        sb.Append("""" & TheFoundOnURL & """".Replace(":", "").Replace("<", "").Replace(">", "").Replace(separator, " ") & separator)
        sb.Append("""" & TheGroup & """".Replace(":", "").Replace("<", "").Replace(">", "").Replace(separator, " ") & separator)
        sb.Append("""" & ThePhone & """".Replace(":", "").Replace("<", "").Replace(">", "").Replace(separator, " ") & separator)
        sb.Append("""" & TheReference & """".Replace(":", "").Replace("<", "").Replace(">", "").Replace(separator, " "))

        Return sb.ToString
    End Function

    ''' <summary>
    ''' Each save menu item below maps to a format, a scope and an address-only flag; all of the
    ''' work happens in SaveEmailAddresses.
    ''' </summary>
    Private Sub iSaveXLS_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs)
        SaveEmailAddresses(EnumSavingFormats.XLS, EnumSavingOption.AllAddresses, False)
    End Sub

    Private Sub iSaveSelectedAddressCSV_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs)
        SaveEmailAddresses(EnumSavingFormats.CSV, EnumSavingOption.SelectedAddress, False)
    End Sub

    Private Sub iSaveXML_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs)
        SaveEmailAddresses(EnumSavingFormats.XML, EnumSavingOption.AllAddresses, False)
    End Sub

    Private Sub iSaveAllAddressCSV_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs)
        SaveEmailAddresses(EnumSavingFormats.CSV, EnumSavingOption.AllAddresses, False)
    End Sub

    Private Sub iSaveHTML_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs)
        SaveEmailAddresses(EnumSavingFormats.HTML, EnumSavingOption.AllAddresses, False)
    End Sub

    Private Sub uSavePDF_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs)
        SaveEmailAddresses(EnumSavingFormats.PDF, EnumSavingOption.AllAddresses, False)
    End Sub

    Private Sub iSaveRTF_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs)
        SaveEmailAddresses(EnumSavingFormats.RTF, EnumSavingOption.AllAddresses, False)
    End Sub

    ''' <summary>
    ''' The three address-only items write plain text and differ only in scope: all, selected or
    ''' checked rows.
    ''' </summary>
    Private Sub iSaveEmailAddreOnlyAll_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs)
        SaveEmailAddresses(EnumSavingFormats.TXT, EnumSavingOption.AllAddresses, True)
    End Sub

    Private Sub iSaveEmailAddreOnlySelected_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs)
        SaveEmailAddresses(EnumSavingFormats.TXT, EnumSavingOption.SelectedAddress, True)
    End Sub

    Private Sub iSaveEmailAddreOnlyChecked_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs)
        SaveEmailAddresses(EnumSavingFormats.TXT, EnumSavingOption.CheckedAddresses, True)
    End Sub

#End Region

#Region "Remove duplicates"

    ''' <summary>
    ''' Starts the background scan that selects every repeated address so the user can delete them
    ''' in one step.
    ''' </summary>
    Private Sub iToolsSelectDuplicates_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs)
        SelectDuplicatedContacts()
    End Sub

    ''' <summary>
    ''' Sets up the UI for the scan and starts a BackgroundWorker whose three handlers below do the
    ''' work, report progress and restore the UI. Menus stay disabled from here until
    ''' RunWorkerCompleted re-enables them, so no other command can change the grid while it is
    ''' being scanned.
    ''' </summary>
    Private Sub SelectDuplicatedContacts()
        Application.DoEvents()

        ' Show only the status text and the progress bar
        iStatusTotalURLDone.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        iStatusTotalExtractedEmail.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        iStatusTotalURL.Visibility = DevExpress.XtraBars.BarItemVisibility.Always

        iStatusProgressBar.Visibility = DevExpress.XtraBars.BarItemVisibility.Always

        ' Disable all menus and button...
        UnEnableAllMenuItemsBridge()

        Cursor.Current = Cursors.WaitCursor

        gridViewEmailList.Focus()

        ' If nothing is focused yet, the first row gets focus so the grid has a current row during
        ' selection.
        If (gridViewEmailList.RowCount > 0) AndAlso (gridViewEmailList.FocusedRowHandle = -1) Then
            gridViewEmailList.FocusedRowHandle = 0
        End If

        ' The worker is created per scan and is not stored, so each click gets fresh handlers and
        ' no state is left over from an earlier run.
        Dim BackgroundWorkerBridge As BackgroundWorker = New BackgroundWorker()
        BackgroundWorkerBridge.WorkerReportsProgress = True
        BackgroundWorkerBridge.WorkerSupportsCancellation = True
        AddHandler BackgroundWorkerBridge.DoWork, AddressOf BackgroundWorkerSearchForDuplicated_DoWork
        AddHandler BackgroundWorkerBridge.ProgressChanged, AddressOf BackgroundWorkerSearchForDuplicated_ProgressChanged
        AddHandler BackgroundWorkerBridge.RunWorkerCompleted, AddressOf BackgroundWorkerSearchForDuplicated_RunWorkerCompleted
        BackgroundWorkerBridge.RunWorkerAsync()
    End Sub

    ''' <summary>
    ''' Runs on the UI thread; it copies the percentage to the bar, and the row text passed as user
    ''' state is not shown.
    ''' </summary>
    Private Sub BackgroundWorkerSearchForDuplicated_ProgressChanged(sender As Object, e As ProgressChangedEventArgs)
        iStatusProgressBar.EditValue = e.ProgressPercentage
        iStatusTotalURL.Caption = Properties.Resources.StatusLookingForDuplicates
    End Sub

    ''' <summary>
    ''' Runs on the UI thread after the scan. The rows the scan selected are exactly the duplicates,
    ''' so their count is shown and, on Yes (the default button), they are deleted in one call. With
    ''' no selection the same message reports zero with an OK button only. Menus, cursor, progress
    ''' bar, cancel flag and caption are then restored in every case.
    ''' </summary>
    Private Sub BackgroundWorkerSearchForDuplicated_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs)
        If gridViewEmailList.SelectedRowsCount > 0 Then
            If MessageBox.Show(String.Format(Properties.Resources.TotalDuplicatesEmailsFound, gridViewEmailList.SelectedRowsCount.ToString), Properties.Resources.TotalDuplicatesFoundTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1) = System.Windows.Forms.DialogResult.Yes Then
                Cursor.Current = Cursors.WaitCursor
                gridViewEmailList.DeleteSelectedRows()
            End If
        Else
            MessageBox.Show(String.Format(Properties.Resources.TotalDuplicatesEmailsFound, gridViewEmailList.SelectedRowsCount.ToString), Properties.Resources.TotalDuplicatesFoundTitle, MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
        End If

        EnableAllMenuItemsBridge()

        Cursor.Current = Cursors.Default

        iStatusProgressBar.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        CancelJob = False
        iStatusTotalURL.Caption = Properties.Resources.Ready
    End Sub

    ''' <summary>
    ''' Selects or deselects one grid row. Called from the worker thread, it re-posts itself with
    ''' BeginInvoke so the grid is changed only on its own thread, and the caller does not wait for
    ''' the change.
    ''' </summary>
    Private Sub SelectOrUnselectGridviewRow(ByVal theGridControl As GridControl, ByVal theGridview As GridView, row As Integer, ByVal [select] As Boolean)
        If theGridControl.InvokeRequired Then
            theGridControl.BeginInvoke(New SelectOrUnselectGridviewRowDeledate(AddressOf SelectOrUnselectGridviewRow), theGridControl, theGridview, row, [select])
        Else
            If [select] Then
                theGridview.SelectRow(row)
            Else
                theGridview.UnselectRow(row)
            End If
        End If
    End Sub

    Private Sub BackgroundWorkerSearchForDuplicated_DoWork(sender As Object, e As DoWorkEventArgs)
        Dim worker As BackgroundWorker = TryCast(sender, BackgroundWorker)
        Dim TotalContentForRemoveDuplicateTasks As Integer
        Dim rowsSinceReport As Integer
        Dim perc As Integer = 0

        TotalContentForRemoveDuplicateTasks = gridViewEmailList.RowCount
        rowsSinceReport = 0

        ' Only the keys matter; the values are always Nothing, so the table acts as a set of
        ' addresses already seen.
        Dim ht As New System.Collections.Hashtable(StringComparer.OrdinalIgnoreCase)

        For row As Integer = 0 To gridViewEmailList.RowCount - 1

            ' If already present, select the current row as a duplicate
            If ht.ContainsKey(gridViewEmailList.GetRowCellDisplayText(row, colColumnEmailAddress)) Then
                SelectOrUnselectGridviewRow(gridControlEmailList, gridViewEmailList, row, True)
            Else
                SelectOrUnselectGridviewRow(gridControlEmailList, gridViewEmailList, row, False)

                ht.Add(gridViewEmailList.GetRowCellDisplayText(row, colColumnEmailAddress), Nothing)
            End If

            ' rowsSinceReport starts at 0 and is reset to 0 before the increment, so progress is
            ' reported at rows 250, 500, 750 and so on. For 1000 rows, row 250 reports
            ' 250 * 100 \ 1000 = 25.
            If rowsSinceReport = 250 Then
                perc = row * 100 \ TotalContentForRemoveDuplicateTasks
                Dim theItem As String = String.Format(Properties.Resources.CurrentItem, (row + 1))
                worker.ReportProgress(perc, theItem)
                rowsSinceReport = 0
                Application.DoEvents()
            End If
            rowsSinceReport += 1

            ' Checked after every row, so a cancel request stops the scan within one row and
            ' leaves the earlier selections in place.
            If CancelJob Then
                e.Cancel = True
                Return
            End If

        Next

    End Sub

#End Region

#Region "Delete emails"

    ''' <summary>
    ''' Clears every table of the dataset behind the grid after an OK/Cancel prompt whose default
    ''' button is Cancel.
    ''' </summary>
    Private Sub iToolsClearEmailList_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs)
        If MessageBox.Show(Properties.Resources.ConfirmDeleteAllEmails, Properties.Resources.ConfirmDelete, MessageBoxButtons.OKCancel, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.OK Then
            dataSetEmailList.Clear()
        End If
    End Sub

    Private Sub iToolsDeleteSelected_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs)
        DeleteTheSelectedEmails()
    End Sub

    ''' <summary>
    ''' Deletes the selected rows after a Yes/No prompt that defaults to No and shows how many rows
    ''' are affected. Returns True only when rows were actually deleted; with no selection it
    ''' returns False without prompting. On deletion IfDirty is set to mark the list as changed.
    ''' </summary>
    Private Function DeleteTheSelectedEmails() As Boolean
        Dim Done As Boolean = False
        If gridViewEmailList.SelectedRowsCount > 0 Then
            If MessageBox.Show(String.Format(Properties.Resources.ConfirmDeleteSelectedEmails, gridViewEmailList.SelectedRowsCount.ToString), Properties.Resources.ConfirmDelete, MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                Application.DoEvents()
                Cursor.Current = Cursors.WaitCursor
                gridViewEmailList.DeleteSelectedRows()
                Cursor.Current = Cursors.Default

                Done = True
                IfDirty = True
            End If
        End If
        Return Done
    End Function

    Private Sub iToolsInverseSelection_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs)
        inverseSelection(gridControlEmailList, gridViewEmailList)
    End Sub

    ''' <summary>
    ''' Flips the selection state of every visible row, marshalling to the grid's thread with a
    ''' blocking Invoke when called from another thread.
    ''' </summary>
    Private Sub inverseSelection(ByVal theGridControl As GridControl, ByVal theGridview As GridView)
        If theGridControl.InvokeRequired Then
            theGridControl.Invoke(New inverseSelectionDelagate(AddressOf inverseSelection), theGridControl, theGridview)
        Else
            For row As Integer = 0 To theGridview.RowCount - 1
                theGridview.InvertRowSelection(row)
            Next
        End If
    End Sub

    ''' <summary>
    ''' The Delete key uses the same confirmation path as the menu command, so the user is always
    ''' asked before rows are removed.
    ''' </summary>
    Private Sub gridViewEmailList_KeyDown(sender As System.Object, e As KeyEventArgs)
        If e.KeyCode = Keys.Delete Then
            DeleteTheSelectedEmails()
        End If

    End Sub

#End Region

#Region "Column Chooser"

    ''' <summary>
    ''' Opens the grid's filter editor with the email address column preselected for the first
    ''' condition.
    ''' </summary>
    Private Sub iToolFilterEditor_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs)
        gridViewEmailList.ShowFilterEditor(colColumnEmailAddress)
    End Sub

    Private Sub iToolColumnChooser_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs)
        gridViewEmailList.ShowCustomization()
    End Sub

#End Region

#Region "Settings"

    ''' <summary>
    ''' Opens the external keyword page in the default browser through the shell.
    ''' </summary>
    Private Sub hyperLinkEditKeywordIdeas_OpenLink(sender As System.Object, e As OpenLinkEventArgs)
        Try
            System.Diagnostics.Process.Start("https://adwords.google.com/select/KeywordToolExternal")
        Catch Ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Shows the settings dialog on the shared settings object and edition. Settings are reloaded
    ''' only when the dialog returns OK, and the auto-save timer is then brought in line with the
    ''' new values.
    ''' </summary>
    Private Sub iSearchSettings_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs)
        Application.DoEvents()
        ' Show the form
        Dim f As New dlgSettings(mySetting, APP_CURRENT_EDITION)
        If f.ShowDialog = Windows.Forms.DialogResult.OK Then
            LoadSettings()

            ' With a non-zero edition, auto-save on and a current file, the timer is stopped
            ' before its interval changes, so the new interval applies from a clean start.
            If APP_CURRENT_EDITION <> 0 Then
                If mySetting.AutoSave AndAlso fileTitle <> String.Empty Then
                    timerAutoSave.Stop()
                    timerAutoSave.Interval = AutoSaveMilliSeconds()
                    timerAutoSave.Enabled = True
                    timerAutoSave.Start()
                ElseIf Not mySetting.AutoSave Then
                    timerAutoSave.Enabled = False
                    timerAutoSave.Stop()
                End If
            End If

            ' Runs for every edition, so turning auto-save off always stops the timer, even when
            ' the edition is 0 and the block above is skipped.
            If Not mySetting.AutoSave Then
                timerAutoSave.Enabled = False
                timerAutoSave.Stop()
            End If

        End If
    End Sub

    ''' <summary>
    ''' Stores the language code in the settings and persists it before switching the UI culture of
    ''' the current thread. SetMessage then reapplies texts for that culture, and a final message
    ''' tells the user about the change.
    ''' </summary>
    Private Sub ApplyUISelectedLanguage(UILanguage As String)
        mySetting.ProgramUILanguage = UILanguage
        SaveSettings()

        System.Threading.Thread.CurrentThread.CurrentUICulture = New CultureInfo(UILanguage)
        culture = CultureInfo.CurrentUICulture
        Properties.Resources.Culture = culture

        SetMessage()

        MessageBox.Show(Me, Properties.Resources.ChangeLanguageMSG, Properties.Resources.ChangeLanguageTitle, MessageBoxButtons.OK)
    End Sub

    ''' <summary>
    ''' Serializes the settings object to XML in the per-user application data folder, replacing any
    ''' earlier file. The file-name setting is appended directly with no separator added, so it must
    ''' start with a path separator to land inside that folder. Any error is shown in a message box
    ''' and the settings are not saved.
    ''' </summary>
    Private Sub SaveSettings()
        Dim writer As TextWriter = Nothing
        Try
            Dim path As String = Application.UserAppDataPath & Properties.Settings.Default.AppLocalSettingsXMLFileName
            Dim serializer As New System.Xml.Serialization.XmlSerializer(GetType(AppSettings))
            writer = New StreamWriter(path)
            serializer.Serialize(writer, mySetting)
            writer.Close()
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message, Me.ProductName, MessageBoxButtons.OK)
        End Try
    End Sub

#End Region

#Region "Support Other Languages"

    ''' <summary>
    ''' Each language handler below applies a culture code and then leaves exactly one language item
    ''' checked. RegisterNow later reads these checked states to choose the language of the
    ''' registration dialog.
    ''' </summary>
    Private Sub iToolLanguageChinese_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs)
        Application.DoEvents()
        ApplyUISelectedLanguage("zh-CN")

        iToolLanguageChinese.Checked = True
        iToolLanguageDeutsch.Checked = False
        iToolLanguageEnglish.Checked = False
        iToolLanguageSpanish.Checked = False
        iToolLanguageFrench.Checked = False
        iToolLanguageMagyar.Checked = False
        iToolLanguagePolski.Checked = False
    End Sub

    Private Sub iToolLanguageDeutsch_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs)
        Application.DoEvents()
        ApplyUISelectedLanguage("en")

        iToolLanguageDeutsch.Checked = True
        iToolLanguageChinese.Checked = False
        iToolLanguageEnglish.Checked = False
        iToolLanguageSpanish.Checked = False
        iToolLanguageFrench.Checked = False
        iToolLanguageMagyar.Checked = False
        iToolLanguagePolski.Checked = False
    End Sub

    Private Sub iToolLanguageEnglish_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs)
        Application.DoEvents()
        ApplyUISelectedLanguage("en")

        iToolLanguageEnglish.Checked = True
        iToolLanguageChinese.Checked = False
        iToolLanguageDeutsch.Checked = False
        iToolLanguageSpanish.Checked = False
        iToolLanguageFrench.Checked = False
        iToolLanguageMagyar.Checked = False
        iToolLanguagePolski.Checked = False
    End Sub

    Private Sub iToolLanguageSpanish_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs)
        Application.DoEvents()
        ApplyUISelectedLanguage("es")

        iToolLanguageSpanish.Checked = True
        iToolLanguageChinese.Checked = False
        iToolLanguageDeutsch.Checked = False
        iToolLanguageEnglish.Checked = False
        iToolLanguageFrench.Checked = False
        iToolLanguageMagyar.Checked = False
        iToolLanguagePolski.Checked = False
    End Sub

    Private Sub iToolLanguageFrench_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs)
        Application.DoEvents()
        ApplyUISelectedLanguage("fr")

        iToolLanguageFrench.Checked = True
        iToolLanguageChinese.Checked = False
        iToolLanguageDeutsch.Checked = False
        iToolLanguageEnglish.Checked = False
        iToolLanguageSpanish.Checked = False
        iToolLanguageMagyar.Checked = False
        iToolLanguagePolski.Checked = False
    End Sub

    Private Sub iToolLanguageMagyar_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs)
        Application.DoEvents()
        ApplyUISelectedLanguage("en")

        iToolLanguageMagyar.Checked = True
        iToolLanguageChinese.Checked = False
        iToolLanguageDeutsch.Checked = False
        iToolLanguageEnglish.Checked = False
        iToolLanguageSpanish.Checked = False
        iToolLanguageFrench.Checked = False
        iToolLanguagePolski.Checked = False
    End Sub

    ''' <summary>
    ''' This handler sets its own check before applying the language and clears the others
    ''' afterwards; the end state is the same as in the other handlers.
    ''' </summary>
    Private Sub iToolLanguagePolski_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs)
        Application.DoEvents()
        iToolLanguagePolski.Checked = True
        ApplyUISelectedLanguage("en")

        iToolLanguageChinese.Checked = False
        iToolLanguageDeutsch.Checked = False
        iToolLanguageEnglish.Checked = False
        iToolLanguageSpanish.Checked = False
        iToolLanguageFrench.Checked = False
        iToolLanguageMagyar.Checked = False
    End Sub

#End Region

#Region "Help menu"

    ''' <summary>
    ''' Picks the help file matching the saved UI language code; any code without its own file falls
    ''' back to the default help file. Errors such as a missing file are shown in a message box.
    ''' </summary>
    Private Sub iHelpTopics_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs)
        Try
            Application.DoEvents()
            Select Case mySetting.ProgramUILanguage
                Case "en"
                    Help.ShowHelp(Me, Application.StartupPath & "\Help\QUARITIXEmailAddressFinder.chm")
                Case "fr"
                    Help.ShowHelp(Me, Application.StartupPath & "\Help\QUARITIXEmailAddressFinder_fr.chm")
                Case "es"
                    Help.ShowHelp(Me, Application.StartupPath & "\Help\QUARITIXEmailAddressFinder_es.chm")
                Case Else
                    Help.ShowHelp(Me, Application.StartupPath & "\Help\QUARITIXEmailAddressFinder.chm")
            End Select
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message, Me.ProductName)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the support address from resources with the shell's default handler; any failure is
    ''' ignored and nothing is shown to the user.
    ''' </summary>
    Private Sub iHelpSupportRequest_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs)
        Application.DoEvents()
        Try
            System.Diagnostics.Process.Start(Properties.Resources.WebSiteSupportRequest)
        Catch Ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Opens the product home page from resources the same way, also ignoring failures.
    ''' </summary>
    Private Sub iHelpProductHomePage_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs)
        Application.DoEvents()
        Try
            System.Diagnostics.Process.Start(Properties.Resources.ApplicatioNWebSiteURL)
        Catch Ex As Exception

        End Try
    End Sub

    Private Sub iHelpRegister_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs)
        Application.DoEvents()
        RegisterNow()
    End Sub

    ''' <summary>
    ''' Runs two dialogs in a row and returns True only when both return OK. The language of the
    ''' registration dialog comes from the checked language item: French, English or Spanish, and
    ''' English otherwise.
    ''' </summary>
    Private Function RegisterNow() As Boolean
        Dim theDialogInstance As New frmUpgradeMyApplication
        If theDialogInstance.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim LanguageChoice As ENUMLanguageList = ENUMLanguageList.ENGLISH
            If iToolLanguageFrench.Checked Then
                LanguageChoice = ENUMLanguageList.FRENCH

            ElseIf iToolLanguageEnglish.Checked Then
                LanguageChoice = ENUMLanguageList.ENGLISH

            ElseIf iToolLanguageSpanish.Checked Then
                LanguageChoice = ENUMLanguageList.ESPAGNOL

            Else
                LanguageChoice = ENUMLanguageList.ENGLISH

            End If

            Dim fShowMeDialogBox As New dlgRegistration(ComputerID, ProductVersionCode, CommonApplicationData, ApplicationDataFolder, FullFilePathBackUpLicense, OurProductName, MyEncryptedFileName, LanguageChoice)
            If fShowMeDialogBox.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' On success the title becomes the registered edition name followed by the file
                ' title, and that edition name is also kept in mOldFormTitle.
                mOldFormTitle = fShowMeDialogBox.RegisteredProductEditionName
                Me.Text = fShowMeDialogBox.RegisteredProductEditionName + " - " + fileTitle
                APP_CURRENT_EDITION = fShowMeDialogBox.RegisteredProductEditionID
                iHelpBuyNow.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                iHelpTransferLicense.Visibility = DevExpress.XtraBars.BarItemVisibility.Always

                ' After registering, Buy Now is hidden and Transfer Licence is shown; Register
                ' stays visible only for edition 1.
                If APP_CURRENT_EDITION = 1 Then
                    iHelpRegister.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                Else
                    iHelpRegister.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                End If

                Return True
            Else
                Return False
            End If
        Else
            Return False
        End If

    End Function

#End Region

End Class
