Imports System.IO

Imports System.ComponentModel
Imports System.Threading
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraBars

Imports System.Security.Cryptography

Partial Public Class frmMain
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Reset to zero at the start of every file extraction run and read by the completion handler
    ''' to fill in the count shown in the import message.
    ''' </summary>
    Private totalImportItems As Integer

#Region " Import /Extract Emails"


#End Region

#Region "Multicolumn listbox comlumns at down"

    ''' <summary>
    ''' Suppresses the bar manager's context menu over the grid's column header panel and group
    ''' panel, so it only opens over rows. If the menu is raised from elsewhere while a grid cell
    ''' editor is open, it is also suppressed over row cells, so it cannot appear on top of an
    ''' active edit.
    ''' </summary>
    Private Sub barManager1_QueryShowPopupMenu(ByVal sender As Object, ByVal e As QueryShowPopupMenuEventArgs)
        If TypeOf e.Control Is GridControl Then
            Dim grid As GridControl = TryCast(e.Control, GridControl)
            Dim view As GridView = TryCast(grid.FocusedView, GridView)
            ' CalcHitInfo works in grid client coordinates, so the screen position of the popup
            ' request is converted first.
            Dim info As GridHitInfo = view.CalcHitInfo(grid.PointToClient(e.Position))
            e.Cancel = info.InColumnPanel OrElse info.InGroupPanel
        ElseIf gridViewEmailList.IsEditing Then
            Dim info As GridHitInfo = gridViewEmailList.CalcHitInfo(gridControlEmailList.PointToClient(e.Position))
            e.Cancel = info.InColumnPanel OrElse info.InGroupPanel OrElse info.InRowCell
        End If
    End Sub

#End Region

    ''' <summary>
    ''' The shared popup menu is cancelled whenever the keyword box, or any control inside it, holds
    ''' the focus.
    ''' </summary>
    Private Sub popupMenu1_BeforePopup(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs)
        If txtkeyword.ContainsFocus Then e.Cancel = True
    End Sub

#Region "Search And Replace"


#End Region
    ''' <summary>
    ''' Several menu items share this handler; which item was clicked decides the confirmation text
    ''' and the Boolean passed to the worker. After a Yes, the UI is locked in a fixed order: flag,
    ''' cancel button, menus, start/pause/stop buttons, cursor, progress bar. The completion handler
    ''' undoes each of these.
    ''' </summary>
    Private Sub iToolAddGroupBatch_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        Application.DoEvents()

        ' True when the click came from any item other than iToolAddGroupBatch; that item itself
        ' gets the "All" variant of the question.
        Dim onlySelectedRows As Boolean = False
        If e.Item IsNot iToolAddGroupBatch Then onlySelectedRows = True
        If onlySelectedRows = True Then
            ' Button2 (No) is the default, so pressing Enter declines the batch change.
            If MessageBox.Show(Properties.Resources.BatchGroupAddMSG, Properties.Resources.BatchGroupAddTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                Exit Sub
            End If
        Else
            If MessageBox.Show(Properties.Resources.BatchGroupAddMSGAll, Properties.Resources.BatchGroupAddTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                Exit Sub
            End If

        End If

        ' A new worker is built on every click. Its completion goes to
        ' backgroundWorkerSearchColumn_RunWorkerCompleted, which restores the UI this handler
        ' locks.
        Dim worker As New BackgroundWorker
        worker.WorkerReportsProgress = True
        worker.WorkerSupportsCancellation = True

        AddHandler worker.ProgressChanged, AddressOf backgroundWorkerSearchAndReplace_ProgressChanged
        AddHandler worker.RunWorkerCompleted, AddressOf backgroundWorkerSearchColumn_RunWorkerCompleted
        AddHandler worker.DoWork, AddressOf backgroundWorkerSearchAndReplace_DoWork

        jobInProgress = True

        ibtnImportCancel.Visibility = BarItemVisibility.Always

        UnEnableAllMenuItemsBridge()

        btnstart.Enabled = False
        btnPause.Enabled = False
        btnstop.Enabled = False


        Cursor.Current = Cursors.WaitCursor
        iStatusProgressBar.Visibility = BarItemVisibility.Always
        CancelJob = False
        iStatusProgressBar.EditValue = 0

        ' The Boolean reaches the worker as e.Argument.
        worker.RunWorkerAsync(onlySelectedRows)


    End Sub

    Private Sub backgroundWorkerSearchAndReplace_DoWork(ByVal sender As Object, ByVal e As DoWorkEventArgs)
        Dim worker As BackgroundWorker = DirectCast(sender, BackgroundWorker)
        Dim theGroup As String = If(iBatchGroupName.EditValue Is Nothing, "", iBatchGroupName.EditValue.ToString)
        Dim rows As Integer()
        If CBool(e.Argument) Then
            rows = CType(gridControlEmailList.Invoke(New Func(Of Integer())(AddressOf gridViewEmailList.GetSelectedRows)), Integer())
        Else
            rows = Enumerable.Range(0, gridViewEmailList.RowCount).ToArray
        End If
        For i As Integer = 0 To rows.Length - 1
            If CancelJob Then e.Cancel = True : Exit Sub
            SearcAndReplace(colColumnGroup.FieldName, theGroup, rows(i), CInt((i + 1) * 100 / rows.Length))
            worker.ReportProgress(CInt((i + 1) * 100 / rows.Length))
        Next
    End Sub

    ''' <summary>
    ''' Runs on the UI thread once the batch job ends. Grid data is committed first, then the flags
    ''' are cleared and the controls restored. Only then is the result reported: a cancel notice
    ''' when the worker flagged cancellation, otherwise the completion notice titled with
    ''' JobCompletedMSG.
    ''' </summary>
    Private Sub backgroundWorkerSearchColumn_RunWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs)

        '/save all grid changes before saving to file
        '/!!! this is verey important before saving 
        IfDirty = True
        ' AcceptChanges marks every added or modified row as Unchanged and drops deleted rows for
        ' good, so row states no longer show these edits.
        dataSetEmailList.Tables(0).AcceptChanges()

        ibtnImportCancel.Visibility = BarItemVisibility.Never

        CancelJob = False
        jobInProgress = False

        EnableAllMenuItemsBridge()

        btnstart.Enabled = True
        btnPause.Enabled = False
        btnstop.Enabled = False
        Me.Cursor = Cursors.Default
        iStatusProgressBar.EditValue = 0
        iStatusProgressBar.Visibility = BarItemVisibility.Never
        ' e.Cancelled is True only when the DoWork handler set e.Cancel, not merely because
        ' CancelJob was set.
        If e.Cancelled Then
            MessageBox.Show(Properties.Resources.JobCancelled, Properties.Resources.JobStopedTile, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        MessageBox.Show(Properties.Resources.SearchAndReplceCompletedMSG, JobCompletedMSG, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)

    End Sub


    ''' <summary>
    ''' Writes replamentEmptyValueByThis into the colColumnGroup cell of row rowID, going through
    ''' SetGridviewRowCellValue rather than touching the grid directly.
    ''' </summary>
    Private Sub SearcAndReplace(ByVal fieldName As String, ByVal replamentEmptyValueByThis As String, ByVal rowID As Integer, ByVal totalPercentDone As Integer)


        Me.SetGridviewRowCellValue(gridControlEmailList, gridViewEmailList, colColumnGroup, rowID, replamentEmptyValueByThis)


    End Sub

#Region "Delegates for better thread safe "


    ''' <summary>
    ''' Runs on the UI thread for each progress report. The wait cursor is re-applied on every
    ''' report except 100, so it stays visible for the whole job.
    ''' </summary>
    Private Sub backgroundWorkerSearchAndReplace_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs)
        ' Change the value of the ProgressBar to the BackgroundWorker progress. 
        Me.iStatusProgressBar.EditValue = e.ProgressPercentage
        If e.ProgressPercentage <> 100 Then
            Me.Cursor = Cursors.WaitCursor
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Undoes in the first editor, in this fixed order, that contains the focus and has something
    ''' to undo, then stops. At most one editor is undone per click. ContainsFocus is also True when
    ''' an inner child of the editor holds the focus.
    ''' </summary>
    Private Sub iUndo_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)

        If txtkeyword.ContainsFocus = True AndAlso txtkeyword.CanUndo = True Then
            txtkeyword.Undo()
            Exit Sub
        End If
        If SearchEngineList.ContainsFocus = True AndAlso SearchEngineList.CanUndo = True Then
            SearchEngineList.Undo()
            Exit Sub
        End If
        If comboBoxEditCountryListForGoogle.ContainsFocus = True AndAlso comboBoxEditCountryListForGoogle.CanUndo = True Then
            comboBoxEditCountryListForGoogle.Undo()
            Exit Sub
        End If

        If cmbmaxnooflinks.ContainsFocus = True AndAlso cmbmaxnooflinks.CanUndo = True Then
            cmbmaxnooflinks.Undo()
            Exit Sub
        End If
        If comboBoxEditLanguageList.ContainsFocus = True AndAlso comboBoxEditLanguageList.CanUndo = True Then
            comboBoxEditLanguageList.Undo()
            Exit Sub
        End If

        If memoKeywordList.ContainsFocus = True AndAlso memoKeywordList.CanUndo = True Then
            memoKeywordList.Undo()
            Exit Sub
        End If

        If cbStartURLSpecificPage.ContainsFocus = True AndAlso cbStartURLSpecificPage.CanUndo = True Then
            cbStartURLSpecificPage.Undo()
            Exit Sub
        End If

        If comboBoxEditMaxURLStart.ContainsFocus = True AndAlso comboBoxEditMaxURLStart.CanUndo = True Then
            comboBoxEditMaxURLStart.Undo()
            Exit Sub
        End If
        If memoEditURLList.ContainsFocus = True AndAlso memoEditURLList.CanUndo = True Then
            memoEditURLList.Undo()
            Exit Sub
        End If

        If comboBoxEditMaxURLStart.ContainsFocus = True AndAlso comboBoxEditMaxURLStart.CanUndo = True Then
            comboBoxEditMaxURLStart.Undo()
        End If

    End Sub

    Private Sub gridViewEmailList_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
    End Sub

    ''' <summary>
    ''' The menu attachment is decided on mouse down, before the context menu would open.
    ''' </summary>
    Private Sub gridViewEmailList_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        SetOrRemovePopmenu(sender, e)
    End Sub

    ''' <summary>
    ''' A left click, or any click while a cell is being edited, detaches popupMenu1 from the grid.
    ''' Other buttons attach it. For example, a right click during a cell edit shows no grid menu,
    ''' while the same right click after the edit is closed shows popupMenu1.
    ''' </summary>
    Private Sub SetOrRemovePopmenu(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If gridViewEmailList.IsEditing = True OrElse e.Button = Windows.Forms.MouseButtons.Left Then
            barManager1.SetPopupContextMenu(gridControlEmailList, Nothing)

        Else
            barManager1.SetPopupContextMenu(gridControlEmailList, popupMenu1)
        End If

    End Sub

    Private Sub groupControl1_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
    End Sub

    Private Sub iToolsMenu_Popup(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Application.DoEvents()
        If gridViewEmailList.RowCount > 0 Then
        End If
    End Sub


    ''' <summary>
    ''' Asks for one address; on OK it starts a worker with that text and returns at once, so the
    ''' cursor goes back to normal while the work continues. Unlike the file jobs, this path does
    ''' not hide menus or show the progress bar.
    ''' </summary>
    Private Sub iExtractURLsFromWebSite_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)

        Application.DoEvents()
        '/
        '/start a sub proccess on background to read the given URL
        '/
        '/Set the working cursor
        Cursor.Current = Cursors.WaitCursor
        Dim dlG As New dlgURLAddress
        If dlG.ShowDialog = Windows.Forms.DialogResult.OK Then

            Dim workerExtractEmailsFromGivenURL As New BackgroundWorker
            workerExtractEmailsFromGivenURL.WorkerReportsProgress = True
            workerExtractEmailsFromGivenURL.WorkerSupportsCancellation = True

            AddHandler workerExtractEmailsFromGivenURL.ProgressChanged, AddressOf importURLsWorker_ProgressChanged
            AddHandler workerExtractEmailsFromGivenURL.RunWorkerCompleted, AddressOf importURLsWorker_RunWorkerCompleted
            AddHandler workerExtractEmailsFromGivenURL.DoWork, AddressOf importURLsWorker_DoWork


            ' The text is read here on the UI thread, so the worker gets a plain string and never
            ' touches the dialog.
            workerExtractEmailsFromGivenURL.RunWorkerAsync(dlG.txtURL.Text)


        End If
        dlG.Dispose()
        Cursor.Current = Cursors.Default
        '
        'procces will continue on background
        '

    End Sub


    Private Sub importURLsWorker_DoWork(ByVal sender As Object, ByVal e As DoWorkEventArgs)
        ' The URL string is handed to ReadUrls twice, together with the DoWorkEventArgs of this
        ' run.
        Dim argument As String = e.Argument.ToString
        ReadUrls(argument, e, argument)


    End Sub

    Private Sub importURLsWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs)
    End Sub

    Private Sub importURLsWorker_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs)
    End Sub

    ''' <summary>
    ''' Lets the user pick several files, switches the status bar into job mode and starts a worker
    ''' with the chosen paths. If the dialog is cancelled, nothing is started and no UI state
    ''' changes.
    ''' </summary>
    Private Sub iToolExtractEmailsFromFile_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)

        Application.DoEvents()
        ' Set working resources
        Cursor.Current = Cursors.WaitCursor
        Dim dal As New OpenFileDialog
        dal.Multiselect = True
        dal.Filter = Properties.Resources.TextFileExt
        If dal.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            iStatusProgressBar.EditValue = 0
            ibtnImportCancel.Visibility = BarItemVisibility.Always
            iStatusProgressBar.Visibility = BarItemVisibility.Always

            iStatusTotalExtractedEmail.Visibility = BarItemVisibility.Always
            UnEnableAllMenuItemsBridge()
            Dim extractEmailFromFileBGW As New BackgroundWorker
            extractEmailFromFileBGW.WorkerReportsProgress = True
            extractEmailFromFileBGW.WorkerSupportsCancellation = True

            AddHandler extractEmailFromFileBGW.ProgressChanged, AddressOf extractEmailsFromFileBackgroundWorder_ProgressChanged
            AddHandler extractEmailFromFileBGW.RunWorkerCompleted, AddressOf extractEmailsFromFileBackgroundWorder_RunWorkerCompleted
            AddHandler extractEmailFromFileBGW.DoWork, AddressOf extractEmailsFromFileBackgroundWorder_DoWork

            Dim allfiles As New ArrayList

            ' DoWork casts e.Argument to ArrayList, so the paths are copied into one; the
            ' directory path hands over the same type and shares this DoWork.
            allfiles.AddRange(dal.FileNames)
            extractEmailFromFileBGW.RunWorkerAsync(allfiles)

        End If

    End Sub

    ''' <summary>
    ''' Runs on a worker thread, one file at a time. For each file it waits while a save is running,
    ''' reads the whole file, passes the text through GetTheCleanHtmlSource and hands it to
    ''' exractmails with the full path and the file name. Errors for a single file are swallowed, so
    ''' one unreadable file does not stop the rest.
    ''' </summary>
    Private Sub extractEmailsFromFileBackgroundWorder_DoWork(ByVal sender As Object, ByVal e As DoWorkEventArgs)
        Dim worker As BackgroundWorker = TryCast(sender, BackgroundWorker)
        totalImportItems = 0

        Dim importfilelist As ArrayList = TryCast(e.Argument, ArrayList)

        ' With an empty list, importfilelist(0) throws. BackgroundWorker catches that into
        ' e.Error, and the completion handler still runs and shows its message.
        Dim fileCount As Integer = importfilelist.Count
        Dim currentNR As Integer
        CancelJob = False
        ' Only the first path is checked; if it is missing, the run ends with no progress reports
        ' and no files read.
        If Not File.Exists(importfilelist(0).ToString) Then
            Exit Sub
        End If

        Dim fl As New FileInfo(importfilelist(0).ToString)
        Dim fldrName As String = fl.DirectoryName

        If foundEmail Is Nothing Then
            foundEmail = New List(Of String)
        End If

        For Each filename As String In importfilelist
            '//
            '//if the saving is in progress,wait unitil completed
            '//
            While savingIsInProgress
                ' Sleep plus DoEvents keeps the wait polling every quarter second; a cancel only
                ' leaves the wait, and the current file is still processed before the cancel check
                ' at the end of the loop.
                Threading.Thread.Sleep(250)
                Application.DoEvents()
                If CancelJob = True Then Exit While
            End While
            ' The counter rises before the read is tried, so a failed file still moves the
            ' position. With 4 files where the second fails, the reports are 25, 75 and 100.
            currentNR += 1
            Dim f As New FileInfo(filename)
            Try
                Dim streamContent As String
                Using sr As StreamReader = New StreamReader(filename)

                    streamContent = sr.ReadToEnd
                    streamContent = GetTheCleanHtmlSource(streamContent)

                    exractmails(streamContent, filename, ENUMSEARCHTYPE.ExtractFromFiles, f.Name)
                End Using
                ' Integer division: with 3 files, the reports are 100\3 = 33, 200\3 = 66 and 300\3
                ' = 100.
                worker.ReportProgress(currentNR * 100 \ fileCount)
            Catch
            End Try
            ' Cancellation is checked only after a file is finished, so a large file already being
            ' read always completes first.
            If CancelJob Then Exit For
        Next


    End Sub

    ''' <summary>
    ''' Does not inspect e, so the import message with totalImportItems appears after a normal end,
    ''' a cancel or an error alike. The extracted-count status item is left visible.
    ''' </summary>
    Private Sub extractEmailsFromFileBackgroundWorder_RunWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs)
        iStatusProgressBar.Visibility = BarItemVisibility.Never


        Me.Cursor = Cursors.Default
        ibtnImportCancel.Visibility = BarItemVisibility.Never
        EnableAllMenuItemsBridge()
        MessageBox.Show(String.Format(Properties.Resources.ImportCompliteted, totalImportItems), Properties.Resources.JobDone, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
    End Sub

    ''' <summary>
    ''' Each report sets the bar to the reported percentage and re-applies the wait cursor.
    ''' </summary>
    Private Sub extractEmailsFromFileBackgroundWorder_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs)
        iStatusProgressBar.EditValue = e.ProgressPercentage
        Me.Cursor = Cursors.WaitCursor

    End Sub

    Private Sub iToolExtractEmailsFromDirectories_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        '//
        '//EXTRACT EMAILS FROM DIRECtORIES
        '//
        Application.DoEvents()
        '/
        '/start a sub proccess on background to extract the emails of each file found
        '/
        '/Set the working cursor
        Cursor.Current = Cursors.WaitCursor


        ' The file list is built by DirSearch on the UI thread before the worker starts, so the
        ' form does not respond while a large folder tree is being scanned.
        Dim dal As New dldSelectDirectoryToExtractEmails
        If dal.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim Files As New ArrayList
            DirSearch(dal.GetDirectoryPath, Files, dal.GetFileType, dal.GetSubDirectoriesAlso)

            iStatusProgressBar.EditValue = 0
            ibtnImportCancel.Visibility = BarItemVisibility.Always
            iStatusProgressBar.Visibility = BarItemVisibility.Always

            iStatusTotalExtractedEmail.Visibility = BarItemVisibility.Always
            UnEnableAllMenuItemsBridge()

            Dim extractEmailFromFileBGW As New BackgroundWorker
            extractEmailFromFileBGW.WorkerReportsProgress = True
            extractEmailFromFileBGW.WorkerSupportsCancellation = True

            AddHandler extractEmailFromFileBGW.ProgressChanged, AddressOf extractEmailsFromFileBackgroundWorder_ProgressChanged
            AddHandler extractEmailFromFileBGW.RunWorkerCompleted, AddressOf extractEmailsFromFileBackgroundWorder_RunWorkerCompleted
            AddHandler extractEmailFromFileBGW.DoWork, AddressOf extractEmailsFromFileBackgroundWorder_DoWork

            extractEmailFromFileBGW.RunWorkerAsync(Files)

        End If
    End Sub

    ''' <summary>
    ''' Fills files with matching paths, in extension order for each folder. With
    ''' searchForFileRecursively set, it walks each subfolder and then calls itself on it. Any
    ''' exception, such as a folder that cannot be read, is written to the console and ends the scan
    ''' of that branch; paths already added stay in the list.
    ''' </summary>
    Public Sub DirSearch(ByVal sDir As String, ByRef files As ArrayList, ByVal fileType As String, ByVal searchForFileRecursively As Boolean)
        Try
            ' An empty type list falls back to the default extensions.
            If fileType = "" Then
                fileType = "txt,html,htm,eml,xml,csv"

            End If

            ' Types are comma-separated and trimmed, so "txt, eml" becomes the patterns "*.txt"
            ' and "*.eml".
            Dim allType As String() = fileType.Split(","c)

            ' A subfolder's files were already added by the loop below in the call for its parent.
            For Each ftType As String In allType
                For Each f As String In Directory.GetFiles(sDir, "*." & ftType.Trim)
                    If Not files.Contains(f) Then files.Add(f)
                Next
            Next

            If searchForFileRecursively Then

                For Each d As String In Directory.GetDirectories(sDir)
                    For Each ftType As String In allType

                        For Each f As String In Directory.GetFiles(d, "*." & ftType.Trim)
                            files.Add(f)
                        Next
                    Next

                    DirSearch(d, files, fileType, searchForFileRecursively)

                Next
            End If


        Catch excpt As System.Exception
            Console.WriteLine(excpt.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Index 0 disables the page-number fields, and any other index enables them. The preview link
    ''' is then rebuilt for list entry 0.
    ''' </summary>
    Private Sub radioGroupUrlType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Me.radioGroupUrlType.SelectedIndex = 0 Then
            EnableNumberedURLFields(False)

        Else
            EnableNumberedURLFields(True)
        End If
        ' textEdit1 shows the link that the current settings would produce, so it is refreshed
        ' from every handler that changes an input to it.
        Me.textEdit1.Text = GenerateTheLinkForNumberedURl(Me.txtFirstNumber.Text, 0)
    End Sub

    Private Sub EnableNumberedURLFields(ByVal isEnable As Boolean)
        Me.txtFirstNumber.Enabled = isEnable
        Me.txtStepSize.Enabled = isEnable
        Me.txtTotalPages.Enabled = isEnable
        Me.cbLeadingZeros.Enabled = isEnable

    End Sub

    Private Sub txtFirstNumber_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.textEdit1.Text = GenerateTheLinkForNumberedURl(Me.txtFirstNumber.Text, 0)


    End Sub

    Private Sub cbLeadingZeros_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.textEdit1.Text = GenerateTheLinkForNumberedURl(Me.txtFirstNumber.Text, 0)
    End Sub

    ''' <summary>
    ''' Maps the selected index to that many zeros: index 3 gives "000". Index 0, and any index
    ''' outside 1 to 9 (including -1 when nothing is chosen), gives Nothing, which adds no
    ''' characters when concatenated. The zeros are a fixed prefix, not padding to a width: with
    ''' index 2, "12" becomes "0012".
    ''' </summary>
    Private Function GetLeadingZeros() As String
        Select Case Me.cbLeadingZeros.SelectedIndex
            Case 0
                Return Nothing
            Case 1
                Return "0"
            Case 2
                Return "00"
            Case 3
                Return "000"
            Case 4
                Return "0000"
            Case 5
                Return "00000"
            Case 6
                Return "000000"
            Case 7
                Return "0000000"
            Case 8
                Return "00000000"
            Case 9
                Return "000000000"
            Case Else
                Return Nothing

        End Select

    End Function

    ''' <summary>
    ''' The start URL text is fetched through Invoke. Search option 0 treats the whole text as one
    ''' URL; any other option splits it into lines and uses line currentIndex. In the chosen URL,
    ''' each &lt;N&gt; or &lt;n&gt; becomes the zero prefix plus currentNumber; a URL without a
    ''' placeholder is returned unchanged. Example: "page&lt;N&gt;.html" with index 2 and number "5"
    ''' gives "page005.html".
    ''' </summary>
    Private Function GenerateTheLinkForNumberedURl(ByVal currentNumber As String, ByVal currentIndex As Integer) As String
        Dim zeroPrefix As String = GetLeadingZeros()

        ' Invoke runs GetStartURL on the UI thread and waits for it, so this method can also be
        ' called from a worker thread.
        Me.strStartBase = Me.Invoke(New GetTextdelegate(AddressOf GetStartURL)).ToString

        Dim generatedLink As String = ""

        If Me.radioGroupSearchOptions.SelectedIndex = 0 Then

            '
            'for a specific url 
            'the <N> will replace with the Current Number 
            '


            If Me.strStartBase.Trim <> String.Empty Then


                ' Only the exact forms <N> and <n> are recognised.
                If Me.strStartBase.Contains("<N>") OrElse Me.strStartBase.Contains("<n>") Then
                    generatedLink = Me.strStartBase.Replace("<N>", zeroPrefix & currentNumber).Replace("<n>", zeroPrefix & currentNumber)


                Else
                    generatedLink = Me.strStartBase
                End If

            Else
                generatedLink = "Please enter an URL into the URL field"
            End If
        Else

            If Me.strStartBase.Trim <> String.Empty Then

                ' Lines are split on line feed only; each entry keeps the carriage return of its
                ' line.
                Dim allList = Me.strStartBase.Split(ControlChars.Lf)
                '//
                '//make sure that the current URL are exists on the list
                '//
                If allList.Length > currentIndex Then
                    ' An index beyond the last line leaves generatedLink as an empty string, which is what
                    ' gets returned.
                    If allList(currentIndex).Contains("<N>") OrElse allList(currentIndex).Contains("<n>") Then
                        generatedLink = allList(currentIndex).Replace("<N>", zeroPrefix & currentNumber).Replace("<n>", zeroPrefix & currentNumber)


                    Else
                        generatedLink = allList(currentIndex)
                    End If
                End If

            Else
                generatedLink = "Please add one or many URLs into the list"
            End If
        End If


        Return generatedLink

    End Function


#Region "Function to contact Email Search Engine Service And Files "

    ''' <summary>
    ''' Passing Me as the owner makes the box modal to this form.
    ''' </summary>
    Private Sub ShowMessageOnly(ByVal theMessage As String, ByVal theMessageTitle As String, ByVal messageBoxButtons As MessageBoxButtons, ByVal messageBoxIcon As MessageBoxIcon)

        MessageBox.Show(Me, theMessage, theMessageTitle, messageBoxButtons, messageBoxIcon)


    End Sub

#End Region

    ''' <summary>
    ''' Saving needs a non-zero edition and a file title. In VB, a Nothing fileTitle compares equal
    ''' to String.Empty, so an unsaved document never triggers SaveFile.
    ''' </summary>
    Private Sub timerAutoSave_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If APP_CURRENT_EDITION = 0 Then
            savingIsInProgress = False
            Exit Sub
        End If
        If fileTitle <> String.Empty Then
            SaveFile(False)

        Else
            savingIsInProgress = False
        End If

    End Sub
    Private Sub imageListBoxControlLog_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        ' Ctrl+A selects every log entry.
        If e.Control AndAlso e.KeyCode = Keys.A Then
            Me.imageListBoxControlLog.SelectAll()
        End If
        ' Delete removes index 0 over and over until the list is empty, so the whole log is
        ' cleared whatever is selected.
        If e.KeyCode = Keys.Delete Then
            Do
                If Me.imageListBoxControlLog.Items.Count > 0 Then
                    Me.imageListBoxControlLog.Items.RemoveAt(0)
                Else
                    Exit Sub
                End If

            Loop
        End If

    End Sub


    Private Sub iFileImportURL_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)



        Dim ofile As New OpenFileDialog
        ofile.Multiselect = True

        If ofile.ShowDialog() <> DialogResult.OK Then Exit Sub
        For Each fileName As String In ofile.FileNames
            AddURLList(IO.File.ReadAllText(fileName))
        Next

    End Sub
    Private Sub AddURLList(ByRef URLList As String)
        For Each line As String In URLList.Split(New Char() {ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
            If line.Trim <> "" Then memoEditURLList.Text &= If(memoEditURLList.Text.Trim = "", "", Environment.NewLine) & line.Trim
        Next
    End Sub

    ''' <summary>
    ''' Releases the designer's component container when disposing is True, then lets the base form
    ''' release its own resources.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

#Region " Designer Code "

    Private barManager1 As DevExpress.XtraBars.BarManager

    Private components As System.ComponentModel.IContainer

    Private ibtnImportCancel As DevExpress.XtraBars.BarLargeButtonItem

    ''' <summary>
    ''' Attached to and detached from the grid at run time by SetOrRemovePopmenu.
    ''' </summary>
    Private popupMenu1 As DevExpress.XtraBars.PopupMenu
    Private iToolAddGroupBatch As DevExpress.XtraBars.BarLargeButtonItem

    ''' <summary>
    ''' Shows the preview of the generated page link.
    ''' </summary>
    Private textEdit1 As DevExpress.XtraEditors.TextEdit
#End Region

End Class
