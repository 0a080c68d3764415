<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMain
    Inherits DevExpress.XtraEditors.XtraForm

    Public Sub New()
        LoadSettingsAndUILanguage()
        InitializeComponent()
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.components = New System.ComponentModel.Container
        Me.barManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.barMainMenu = New DevExpress.XtraBars.Bar
        Me.barTools = New DevExpress.XtraBars.Bar
        Me.barStatus = New DevExpress.XtraBars.Bar
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl
        Me.repositoryItemMarqueeProgressBar1 = New DevExpress.XtraEditors.Repository.RepositoryItemMarqueeProgressBar
        Me.repositoryItemProgressBar1 = New DevExpress.XtraEditors.Repository.RepositoryItemProgressBar
        Me.repositoryItemTextEditGroup = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
        Me.iFileMenu = New DevExpress.XtraBars.BarSubItem
        Me.iSearchMenu = New DevExpress.XtraBars.BarSubItem
        Me.iToolsMenu = New DevExpress.XtraBars.BarSubItem
        Me.iToolbarSaveResults = New DevExpress.XtraBars.BarSubItem
        Me.iHelpMenu = New DevExpress.XtraBars.BarSubItem
        Me.iToolsLanguageMenu = New DevExpress.XtraBars.BarSubItem
        Me.iFileRecentFiles = New DevExpress.XtraBars.BarSubItem
        Me.iFileNew = New DevExpress.XtraBars.BarButtonItem
        Me.iOpenFile = New DevExpress.XtraBars.BarButtonItem
        Me.iSaveProfile = New DevExpress.XtraBars.BarLargeButtonItem
        Me.iSaveProfileAs = New DevExpress.XtraBars.BarButtonItem
        Me.iFileImportURL = New DevExpress.XtraBars.BarButtonItem
        Me.liMostRecentFiles = New DevExpress.XtraBars.BarListItem
        Me.iFileExit = New DevExpress.XtraBars.BarButtonItem
        Me.iExtractURLsFromWebSite = New DevExpress.XtraBars.BarButtonItem
        Me.iSearchSettings = New DevExpress.XtraBars.BarButtonItem
        Me.iUndo = New DevExpress.XtraBars.BarButtonItem
        Me.iToolEmailSelectAll = New DevExpress.XtraBars.BarButtonItem
        Me.iToolsInverseSelection = New DevExpress.XtraBars.BarButtonItem
        Me.iToolsSelectDuplicates = New DevExpress.XtraBars.BarButtonItem
        Me.iToolsDeleteSelected = New DevExpress.XtraBars.BarButtonItem
        Me.iToolsClearEmailList = New DevExpress.XtraBars.BarButtonItem
        Me.iToolsEnableTAbleEditing = New DevExpress.XtraBars.BarCheckItem
        Me.iToolFilterEditor = New DevExpress.XtraBars.BarButtonItem
        Me.iToolColumnChooser = New DevExpress.XtraBars.BarButtonItem
        Me.iBatchGroupName = New DevExpress.XtraBars.BarEditItem
        Me.iToolAddGroupBatch = New DevExpress.XtraBars.BarLargeButtonItem
        Me.iToolAddGroupBatchSelected = New DevExpress.XtraBars.BarButtonItem
        Me.iToolExtractEmailsFromFile = New DevExpress.XtraBars.BarButtonItem
        Me.iToolExtractEmailsFromDirectories = New DevExpress.XtraBars.BarButtonItem
        Me.iToolLanguageEnglish = New DevExpress.XtraBars.BarCheckItem
        Me.iToolLanguageFrench = New DevExpress.XtraBars.BarCheckItem
        Me.iToolLanguageSpanish = New DevExpress.XtraBars.BarCheckItem
        Me.iToolLanguageDeutsch = New DevExpress.XtraBars.BarCheckItem
        Me.iToolLanguageMagyar = New DevExpress.XtraBars.BarCheckItem
        Me.iToolLanguagePolski = New DevExpress.XtraBars.BarCheckItem
        Me.iToolLanguageChinese = New DevExpress.XtraBars.BarCheckItem
        Me.iSaveAllAddressCSV = New DevExpress.XtraBars.BarButtonItem
        Me.iSaveSelectedAddressCSV = New DevExpress.XtraBars.BarButtonItem
        Me.iSaveXML = New DevExpress.XtraBars.BarButtonItem
        Me.iSaveHTML = New DevExpress.XtraBars.BarButtonItem
        Me.uSavePDF = New DevExpress.XtraBars.BarButtonItem
        Me.iSaveRTF = New DevExpress.XtraBars.BarButtonItem
        Me.iSaveXLS = New DevExpress.XtraBars.BarButtonItem
        Me.iSaveEmailAddreOnlyAll = New DevExpress.XtraBars.BarButtonItem
        Me.iSaveEmailAddreOnlySelected = New DevExpress.XtraBars.BarButtonItem
        Me.iSaveEmailAddreOnlyChecked = New DevExpress.XtraBars.BarButtonItem
        Me.iHelpTopics = New DevExpress.XtraBars.BarButtonItem
        Me.iHelpSupportRequest = New DevExpress.XtraBars.BarButtonItem
        Me.iHelpProductHomePage = New DevExpress.XtraBars.BarButtonItem
        Me.iHelpBuyNow = New DevExpress.XtraBars.BarLargeButtonItem
        Me.iHelpRegister = New DevExpress.XtraBars.BarLargeButtonItem
        Me.iHelpTransferLicense = New DevExpress.XtraBars.BarLargeButtonItem
        Me.iHelpAboutUs = New DevExpress.XtraBars.BarButtonItem
        Me.btnstart = New DevExpress.XtraBars.BarLargeButtonItem
        Me.btnPause = New DevExpress.XtraBars.BarLargeButtonItem
        Me.btnstop = New DevExpress.XtraBars.BarLargeButtonItem
        Me.ibtnImportCancel = New DevExpress.XtraBars.BarLargeButtonItem
        Me.iStatusTotalURL = New DevExpress.XtraBars.BarStaticItem
        Me.iStatusTotalURLDone = New DevExpress.XtraBars.BarStaticItem
        Me.iStatusTotalExtractedEmail = New DevExpress.XtraBars.BarStaticItem
        Me.pbar = New DevExpress.XtraBars.BarEditItem
        Me.iStatusProgressBar = New DevExpress.XtraBars.BarEditItem
        Me.popupMenu1 = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.xtraTabControlSearchOption = New DevExpress.XtraTab.XtraTabControl
        Me.xtraTabPageSearchEngine = New DevExpress.XtraTab.XtraTabPage
        Me.label1 = New System.Windows.Forms.Label
        Me.label2 = New System.Windows.Forms.Label
        Me.label3 = New System.Windows.Forms.Label
        Me.label4 = New System.Windows.Forms.Label
        Me.label5 = New System.Windows.Forms.Label
        Me.label6 = New System.Windows.Forms.Label
        Me.label7 = New System.Windows.Forms.Label
        Me.label8 = New System.Windows.Forms.Label
        Me.txtkeyword = New DevExpress.XtraEditors.TextEdit
        Me.txtKeywordWithAtLeast = New DevExpress.XtraEditors.TextEdit
        Me.txtKeywordExactPhrase = New DevExpress.XtraEditors.TextEdit
        Me.txtKeywordWithoutWords = New DevExpress.XtraEditors.TextEdit
        Me.SearchEngineList = New DevExpress.XtraEditors.ImageComboBoxEdit
        Me.comboBoxEditLanguageList = New DevExpress.XtraEditors.ComboBoxEdit
        Me.comboBoxEditCountryListForGoogle = New DevExpress.XtraEditors.ComboBoxEdit
        Me.cmbmaxnooflinks = New DevExpress.XtraEditors.SpinEdit
        Me.checkEditSearchUsingKeywordList = New DevExpress.XtraEditors.CheckEdit
        Me.memoKeywordList = New DevExpress.XtraEditors.MemoEdit
        Me.checkEditSearchEngineFollowFoundURLs = New DevExpress.XtraEditors.CheckEdit
        Me.hyperLinkEditKeywordIdeas = New DevExpress.XtraEditors.HyperLinkEdit
        Me.xtraTabPageStartURL = New DevExpress.XtraTab.XtraTabPage
        Me.radioGroupSearchOptions = New DevExpress.XtraEditors.RadioGroup
        Me.label9 = New System.Windows.Forms.Label
        Me.cbStartURLSpecificPage = New DevExpress.XtraEditors.ComboBoxEdit
        Me.label10 = New System.Windows.Forms.Label
        Me.memoEditURLList = New DevExpress.XtraEditors.MemoEdit
        Me.checkEditFollowFoundURLsSpecificPage = New DevExpress.XtraEditors.CheckEdit
        Me.checkEditPhone2 = New DevExpress.XtraEditors.CheckEdit
        Me.label11 = New System.Windows.Forms.Label
        Me.comboBoxEditMaxURLStart = New DevExpress.XtraEditors.SpinEdit
        Me.radioGroupUrlType = New DevExpress.XtraEditors.RadioGroup
        Me.label12 = New System.Windows.Forms.Label
        Me.txtFirstNumber = New DevExpress.XtraEditors.TextEdit
        Me.label13 = New System.Windows.Forms.Label
        Me.txtTotalPages = New DevExpress.XtraEditors.TextEdit
        Me.label14 = New System.Windows.Forms.Label
        Me.txtStepSize = New DevExpress.XtraEditors.TextEdit
        Me.label15 = New System.Windows.Forms.Label
        Me.cbLeadingZeros = New DevExpress.XtraEditors.ImageComboBoxEdit
        Me.label16 = New System.Windows.Forms.Label
        Me.textEdit1 = New DevExpress.XtraEditors.TextEdit
        Me.splitContainerControl1 = New DevExpress.XtraEditors.SplitContainerControl
        Me.dataSetEmailList = New System.Data.DataSet
        Me.gridControlEmailList = New DevExpress.XtraGrid.GridControl
        Me.dataTableEmailAddress = New System.Data.DataTable
        Me.dataColumn1 = New System.Data.DataColumn
        Me.dataColumn2 = New System.Data.DataColumn
        Me.dataColumn3 = New System.Data.DataColumn
        Me.dataColumn4 = New System.Data.DataColumn
        Me.dataColumn5 = New System.Data.DataColumn
        Me.dataColumn6 = New System.Data.DataColumn
        Me.dataColumn7 = New System.Data.DataColumn
        Me.dataColumn8 = New System.Data.DataColumn
        Me.gridViewEmailList = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.colColumnEmailAddress = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colColumnURL = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colColumnPageTitle = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colColumnDateAdded = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colColumnSource = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colColumnGroup = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colColumnReference = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colColumnPhone = New DevExpress.XtraGrid.Columns.GridColumn
        Me.groupControl1 = New DevExpress.XtraEditors.GroupControl
        Me.imageListBoxControlLog = New DevExpress.XtraEditors.ImageListBoxControl
        Me.panelControl1 = New DevExpress.XtraEditors.PanelControl
        Me.pictureBox1 = New System.Windows.Forms.PictureBox
        Me.lblScanning = New System.Windows.Forms.Label
        Me.timerAutoSave = New System.Windows.Forms.Timer(Me.components)
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.webBrowser1 = New System.Windows.Forms.WebBrowser
        CType(Me.barManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xtraTabControlSearchOption, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.xtraTabControlSearchOption.SuspendLayout()
        Me.xtraTabPageSearchEngine.SuspendLayout()
        Me.xtraTabPageStartURL.SuspendLayout()
        Me.splitContainerControl1.SuspendLayout()
        CType(Me.dataSetEmailList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dataTableEmailAddress, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridControlEmailList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridViewEmailList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.groupControl1.SuspendLayout()
        Me.panelControl1.SuspendLayout()
        CType(Me.pictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'barManager1
        '
        Me.barManager1.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.barMainMenu, Me.barTools, Me.barStatus})
        Me.barManager1.DockControls.Add(Me.barDockControlTop)
        Me.barManager1.DockControls.Add(Me.barDockControlBottom)
        Me.barManager1.DockControls.Add(Me.barDockControlLeft)
        Me.barManager1.DockControls.Add(Me.barDockControlRight)
        Me.barManager1.Form = Me
        Me.barManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.iFileMenu, Me.iSearchMenu, Me.iToolsMenu, Me.iToolbarSaveResults, Me.iHelpMenu, Me.iToolsLanguageMenu, Me.iFileRecentFiles, Me.iFileNew, Me.iOpenFile, Me.iSaveProfile, Me.iSaveProfileAs, Me.iFileImportURL, Me.liMostRecentFiles, Me.iFileExit, Me.iExtractURLsFromWebSite, Me.iSearchSettings, Me.iUndo, Me.iToolEmailSelectAll, Me.iToolsInverseSelection, Me.iToolsSelectDuplicates, Me.iToolsDeleteSelected, Me.iToolsClearEmailList, Me.iToolsEnableTAbleEditing, Me.iToolFilterEditor, Me.iToolColumnChooser, Me.iBatchGroupName, Me.iToolAddGroupBatch, Me.iToolAddGroupBatchSelected, Me.iToolExtractEmailsFromFile, Me.iToolExtractEmailsFromDirectories, Me.iToolLanguageEnglish, Me.iToolLanguageFrench, Me.iToolLanguageSpanish, Me.iToolLanguageDeutsch, Me.iToolLanguageMagyar, Me.iToolLanguagePolski, Me.iToolLanguageChinese, Me.iSaveAllAddressCSV, Me.iSaveSelectedAddressCSV, Me.iSaveXML, Me.iSaveHTML, Me.uSavePDF, Me.iSaveRTF, Me.iSaveXLS, Me.iSaveEmailAddreOnlyAll, Me.iSaveEmailAddreOnlySelected, Me.iSaveEmailAddreOnlyChecked, Me.iHelpTopics, Me.iHelpSupportRequest, Me.iHelpProductHomePage, Me.iHelpBuyNow, Me.iHelpRegister, Me.iHelpTransferLicense, Me.iHelpAboutUs, Me.btnstart, Me.btnPause, Me.btnstop, Me.ibtnImportCancel, Me.iStatusTotalURL, Me.iStatusTotalURLDone, Me.iStatusTotalExtractedEmail, Me.pbar, Me.iStatusProgressBar})
        Me.barManager1.MainMenu = Me.barMainMenu
        Me.barManager1.MaxItemId = 63
        Me.barManager1.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.repositoryItemMarqueeProgressBar1, Me.repositoryItemProgressBar1, Me.repositoryItemTextEditGroup})
        Me.barManager1.StatusBar = Me.barStatus
        AddHandler Me.barManager1.QueryShowPopupMenu, AddressOf Me.barManager1_QueryShowPopupMenu
        '
        'barMainMenu
        '
        Me.barMainMenu.BarName = "Main menu"
        Me.barMainMenu.DockCol = 0
        Me.barMainMenu.DockRow = 0
        Me.barMainMenu.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.barMainMenu.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.iFileMenu), New DevExpress.XtraBars.LinkPersistInfo(Me.iSearchMenu), New DevExpress.XtraBars.LinkPersistInfo(Me.iToolsMenu), New DevExpress.XtraBars.LinkPersistInfo(Me.iToolbarSaveResults), New DevExpress.XtraBars.LinkPersistInfo(Me.iHelpMenu)})
        Me.barMainMenu.OptionsBar.MultiLine = True
        Me.barMainMenu.OptionsBar.UseWholeRow = True
        resources.ApplyResources(Me.barMainMenu, "barMainMenu")
        '
        'barTools
        '
        Me.barTools.BarName = "Tools"
        Me.barTools.DockCol = 0
        Me.barTools.DockRow = 1
        Me.barTools.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.barTools.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.btnstart), New DevExpress.XtraBars.LinkPersistInfo(Me.btnPause), New DevExpress.XtraBars.LinkPersistInfo(Me.btnstop), New DevExpress.XtraBars.LinkPersistInfo(Me.iSaveProfile, True), New DevExpress.XtraBars.LinkPersistInfo(Me.ibtnImportCancel, True), New DevExpress.XtraBars.LinkPersistInfo(Me.iBatchGroupName, True), New DevExpress.XtraBars.LinkPersistInfo(Me.iToolAddGroupBatch), New DevExpress.XtraBars.LinkPersistInfo(Me.iToolAddGroupBatchSelected)})
        resources.ApplyResources(Me.barTools, "barTools")
        '
        'barStatus
        '
        Me.barStatus.BarName = "Status bar"
        Me.barStatus.CanDockStyle = DevExpress.XtraBars.BarCanDockStyle.Bottom
        Me.barStatus.DockCol = 0
        Me.barStatus.DockRow = 0
        Me.barStatus.DockStyle = DevExpress.XtraBars.BarDockStyle.Bottom
        Me.barStatus.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.iStatusTotalURL), New DevExpress.XtraBars.LinkPersistInfo(Me.iStatusTotalURLDone, True), New DevExpress.XtraBars.LinkPersistInfo(Me.iStatusTotalExtractedEmail, True), New DevExpress.XtraBars.LinkPersistInfo(Me.pbar, True), New DevExpress.XtraBars.LinkPersistInfo(Me.iStatusProgressBar)})
        Me.barStatus.OptionsBar.AllowQuickCustomization = False
        Me.barStatus.OptionsBar.DrawDragBorder = False
        Me.barStatus.OptionsBar.UseWholeRow = True
        resources.ApplyResources(Me.barStatus, "barStatus")
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Size = New System.Drawing.Size(900, 52)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 636)
        Me.barDockControlBottom.Size = New System.Drawing.Size(900, 24)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 52)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 584)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(900, 52)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 584)
        '
        'iFileMenu
        '
        resources.ApplyResources(Me.iFileMenu, "iFileMenu")
        Me.iFileMenu.Id = 0
        Me.iFileMenu.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.iFileNew), New DevExpress.XtraBars.LinkPersistInfo(Me.iOpenFile), New DevExpress.XtraBars.LinkPersistInfo(Me.iSaveProfile, True), New DevExpress.XtraBars.LinkPersistInfo(Me.iSaveProfileAs), New DevExpress.XtraBars.LinkPersistInfo(Me.iFileImportURL, True), New DevExpress.XtraBars.LinkPersistInfo(Me.iFileRecentFiles, True), New DevExpress.XtraBars.LinkPersistInfo(Me.iFileExit, True)})
        Me.iFileMenu.Name = "iFileMenu"
        '
        'iSearchMenu
        '
        resources.ApplyResources(Me.iSearchMenu, "iSearchMenu")
        Me.iSearchMenu.Id = 1
        Me.iSearchMenu.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.iExtractURLsFromWebSite), New DevExpress.XtraBars.LinkPersistInfo(Me.iSearchSettings, True)})
        Me.iSearchMenu.Name = "iSearchMenu"
        '
        'iToolsMenu
        '
        resources.ApplyResources(Me.iToolsMenu, "iToolsMenu")
        Me.iToolsMenu.Id = 2
        Me.iToolsMenu.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.iUndo), New DevExpress.XtraBars.LinkPersistInfo(Me.iToolEmailSelectAll, True), New DevExpress.XtraBars.LinkPersistInfo(Me.iToolsInverseSelection), New DevExpress.XtraBars.LinkPersistInfo(Me.iToolsSelectDuplicates, True), New DevExpress.XtraBars.LinkPersistInfo(Me.iToolsDeleteSelected), New DevExpress.XtraBars.LinkPersistInfo(Me.iToolsClearEmailList), New DevExpress.XtraBars.LinkPersistInfo(Me.iToolsEnableTAbleEditing, True), New DevExpress.XtraBars.LinkPersistInfo(Me.iToolFilterEditor), New DevExpress.XtraBars.LinkPersistInfo(Me.iToolColumnChooser), New DevExpress.XtraBars.LinkPersistInfo(Me.iToolAddGroupBatch, True), New DevExpress.XtraBars.LinkPersistInfo(Me.iToolAddGroupBatchSelected), New DevExpress.XtraBars.LinkPersistInfo(Me.iToolExtractEmailsFromFile, True), New DevExpress.XtraBars.LinkPersistInfo(Me.iToolExtractEmailsFromDirectories), New DevExpress.XtraBars.LinkPersistInfo(Me.iToolsLanguageMenu, True)})
        Me.iToolsMenu.Name = "iToolsMenu"
        AddHandler Me.iToolsMenu.Popup, AddressOf Me.iToolsMenu_Popup
        '
        'iToolbarSaveResults
        '
        resources.ApplyResources(Me.iToolbarSaveResults, "iToolbarSaveResults")
        Me.iToolbarSaveResults.Id = 3
        Me.iToolbarSaveResults.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.iSaveAllAddressCSV), New DevExpress.XtraBars.LinkPersistInfo(Me.iSaveSelectedAddressCSV), New DevExpress.XtraBars.LinkPersistInfo(Me.iSaveXML, True), New DevExpress.XtraBars.LinkPersistInfo(Me.iSaveHTML), New DevExpress.XtraBars.LinkPersistInfo(Me.uSavePDF), New DevExpress.XtraBars.LinkPersistInfo(Me.iSaveRTF), New DevExpress.XtraBars.LinkPersistInfo(Me.iSaveXLS), New DevExpress.XtraBars.LinkPersistInfo(Me.iSaveEmailAddreOnlyAll, True), New DevExpress.XtraBars.LinkPersistInfo(Me.iSaveEmailAddreOnlySelected), New DevExpress.XtraBars.LinkPersistInfo(Me.iSaveEmailAddreOnlyChecked)})
        Me.iToolbarSaveResults.Name = "iToolbarSaveResults"
        '
        'iHelpMenu
        '
        resources.ApplyResources(Me.iHelpMenu, "iHelpMenu")
        Me.iHelpMenu.Id = 4
        Me.iHelpMenu.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.iHelpTopics), New DevExpress.XtraBars.LinkPersistInfo(Me.iHelpSupportRequest), New DevExpress.XtraBars.LinkPersistInfo(Me.iHelpProductHomePage), New DevExpress.XtraBars.LinkPersistInfo(Me.iHelpBuyNow, True), New DevExpress.XtraBars.LinkPersistInfo(Me.iHelpRegister), New DevExpress.XtraBars.LinkPersistInfo(Me.iHelpTransferLicense), New DevExpress.XtraBars.LinkPersistInfo(Me.iHelpAboutUs, True)})
        Me.iHelpMenu.Name = "iHelpMenu"
        '
        'iToolsLanguageMenu
        '
        resources.ApplyResources(Me.iToolsLanguageMenu, "iToolsLanguageMenu")
        Me.iToolsLanguageMenu.Id = 5
        Me.iToolsLanguageMenu.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.iToolLanguageEnglish), New DevExpress.XtraBars.LinkPersistInfo(Me.iToolLanguageFrench), New DevExpress.XtraBars.LinkPersistInfo(Me.iToolLanguageSpanish), New DevExpress.XtraBars.LinkPersistInfo(Me.iToolLanguageDeutsch), New DevExpress.XtraBars.LinkPersistInfo(Me.iToolLanguageMagyar), New DevExpress.XtraBars.LinkPersistInfo(Me.iToolLanguagePolski), New DevExpress.XtraBars.LinkPersistInfo(Me.iToolLanguageChinese)})
        Me.iToolsLanguageMenu.Name = "iToolsLanguageMenu"
        '
        'iFileRecentFiles
        '
        resources.ApplyResources(Me.iFileRecentFiles, "iFileRecentFiles")
        Me.iFileRecentFiles.Id = 6
        Me.iFileRecentFiles.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.liMostRecentFiles)})
        Me.iFileRecentFiles.Name = "iFileRecentFiles"
        '
        'iFileNew
        '
        resources.ApplyResources(Me.iFileNew, "iFileNew")
        Me.iFileNew.ItemShortcut = New DevExpress.XtraBars.BarShortcut((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N))
        Me.iFileNew.Id = 7
        Me.iFileNew.Name = "iFileNew"
        AddHandler Me.iFileNew.ItemClick, AddressOf Me.iFileNew_ItemClick
        '
        'iOpenFile
        '
        resources.ApplyResources(Me.iOpenFile, "iOpenFile")
        Me.iOpenFile.ItemShortcut = New DevExpress.XtraBars.BarShortcut((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O))
        Me.iOpenFile.Id = 8
        Me.iOpenFile.Name = "iOpenFile"
        AddHandler Me.iOpenFile.ItemClick, AddressOf Me.iOpenFile_ItemClick
        '
        'iSaveProfile
        '
        resources.ApplyResources(Me.iSaveProfile, "iSaveProfile")
        Me.iSaveProfile.ItemShortcut = New DevExpress.XtraBars.BarShortcut((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S))
        Me.iSaveProfile.Id = 9
        Me.iSaveProfile.Name = "iSaveProfile"
        AddHandler Me.iSaveProfile.ItemClick, AddressOf Me.iSaveProfileAs_ItemClick
        '
        'iSaveProfileAs
        '
        resources.ApplyResources(Me.iSaveProfileAs, "iSaveProfileAs")
        Me.iSaveProfileAs.Id = 10
        Me.iSaveProfileAs.Name = "iSaveProfileAs"
        AddHandler Me.iSaveProfileAs.ItemClick, AddressOf Me.iSaveProfileAs_ItemClick
        '
        'iFileImportURL
        '
        resources.ApplyResources(Me.iFileImportURL, "iFileImportURL")
        Me.iFileImportURL.Id = 11
        Me.iFileImportURL.Name = "iFileImportURL"
        AddHandler Me.iFileImportURL.ItemClick, AddressOf Me.iFileImportURL_ItemClick
        '
        'liMostRecentFiles
        '
        resources.ApplyResources(Me.liMostRecentFiles, "liMostRecentFiles")
        Me.liMostRecentFiles.Id = 12
        Me.liMostRecentFiles.Name = "liMostRecentFiles"
        AddHandler Me.liMostRecentFiles.ListItemClick, AddressOf Me.liMostRecentFiles_ListItemClick
        '
        'iFileExit
        '
        resources.ApplyResources(Me.iFileExit, "iFileExit")
        Me.iFileExit.Id = 13
        Me.iFileExit.Name = "iFileExit"
        AddHandler Me.iFileExit.ItemClick, AddressOf Me.iFileExit_ItemClick
        '
        'iExtractURLsFromWebSite
        '
        resources.ApplyResources(Me.iExtractURLsFromWebSite, "iExtractURLsFromWebSite")
        Me.iExtractURLsFromWebSite.Id = 14
        Me.iExtractURLsFromWebSite.Name = "iExtractURLsFromWebSite"
        AddHandler Me.iExtractURLsFromWebSite.ItemClick, AddressOf Me.iExtractURLsFromWebSite_ItemClick
        '
        'iSearchSettings
        '
        resources.ApplyResources(Me.iSearchSettings, "iSearchSettings")
        Me.iSearchSettings.Id = 15
        Me.iSearchSettings.Name = "iSearchSettings"
        AddHandler Me.iSearchSettings.ItemClick, AddressOf Me.iSearchSettings_ItemClick
        '
        'iUndo
        '
        resources.ApplyResources(Me.iUndo, "iUndo")
        Me.iUndo.Id = 16
        Me.iUndo.Name = "iUndo"
        AddHandler Me.iUndo.ItemClick, AddressOf Me.iUndo_ItemClick
        '
        'iToolEmailSelectAll
        '
        resources.ApplyResources(Me.iToolEmailSelectAll, "iToolEmailSelectAll")
        Me.iToolEmailSelectAll.Id = 17
        Me.iToolEmailSelectAll.Name = "iToolEmailSelectAll"
        AddHandler Me.iToolEmailSelectAll.ItemClick, AddressOf Me.iToolEmailSelectAll_ItemClick
        '
        'iToolsInverseSelection
        '
        resources.ApplyResources(Me.iToolsInverseSelection, "iToolsInverseSelection")
        Me.iToolsInverseSelection.Id = 18
        Me.iToolsInverseSelection.Name = "iToolsInverseSelection"
        AddHandler Me.iToolsInverseSelection.ItemClick, AddressOf Me.iToolsInverseSelection_ItemClick
        '
        'iToolsSelectDuplicates
        '
        resources.ApplyResources(Me.iToolsSelectDuplicates, "iToolsSelectDuplicates")
        Me.iToolsSelectDuplicates.Id = 19
        Me.iToolsSelectDuplicates.Name = "iToolsSelectDuplicates"
        AddHandler Me.iToolsSelectDuplicates.ItemClick, AddressOf Me.iToolsSelectDuplicates_ItemClick
        '
        'iToolsDeleteSelected
        '
        resources.ApplyResources(Me.iToolsDeleteSelected, "iToolsDeleteSelected")
        Me.iToolsDeleteSelected.Id = 20
        Me.iToolsDeleteSelected.Name = "iToolsDeleteSelected"
        AddHandler Me.iToolsDeleteSelected.ItemClick, AddressOf Me.iToolsDeleteSelected_ItemClick
        '
        'iToolsClearEmailList
        '
        resources.ApplyResources(Me.iToolsClearEmailList, "iToolsClearEmailList")
        Me.iToolsClearEmailList.Id = 21
        Me.iToolsClearEmailList.Name = "iToolsClearEmailList"
        AddHandler Me.iToolsClearEmailList.ItemClick, AddressOf Me.iToolsClearEmailList_ItemClick
        '
        'iToolsEnableTAbleEditing
        '
        resources.ApplyResources(Me.iToolsEnableTAbleEditing, "iToolsEnableTAbleEditing")
        Me.iToolsEnableTAbleEditing.Id = 22
        Me.iToolsEnableTAbleEditing.Name = "iToolsEnableTAbleEditing"
        AddHandler Me.iToolsEnableTAbleEditing.ItemClick, AddressOf Me.iToolsEnableTAbleEditing_ItemClick
        '
        'iToolFilterEditor
        '
        resources.ApplyResources(Me.iToolFilterEditor, "iToolFilterEditor")
        Me.iToolFilterEditor.Id = 23
        Me.iToolFilterEditor.Name = "iToolFilterEditor"
        AddHandler Me.iToolFilterEditor.ItemClick, AddressOf Me.iToolFilterEditor_ItemClick
        '
        'iToolColumnChooser
        '
        resources.ApplyResources(Me.iToolColumnChooser, "iToolColumnChooser")
        Me.iToolColumnChooser.Id = 24
        Me.iToolColumnChooser.Name = "iToolColumnChooser"
        AddHandler Me.iToolColumnChooser.ItemClick, AddressOf Me.iToolColumnChooser_ItemClick
        '
        'iBatchGroupName
        '
        resources.ApplyResources(Me.iBatchGroupName, "iBatchGroupName")
        Me.iBatchGroupName.Edit = Me.repositoryItemTextEditGroup
        Me.iBatchGroupName.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.Caption
        Me.iBatchGroupName.Width = 120
        Me.iBatchGroupName.Id = 25
        Me.iBatchGroupName.Name = "iBatchGroupName"
        '
        'iToolAddGroupBatch
        '
        resources.ApplyResources(Me.iToolAddGroupBatch, "iToolAddGroupBatch")
        Me.iToolAddGroupBatch.Id = 26
        Me.iToolAddGroupBatch.Name = "iToolAddGroupBatch"
        AddHandler Me.iToolAddGroupBatch.ItemClick, AddressOf Me.iToolAddGroupBatch_ItemClick
        '
        'iToolAddGroupBatchSelected
        '
        resources.ApplyResources(Me.iToolAddGroupBatchSelected, "iToolAddGroupBatchSelected")
        Me.iToolAddGroupBatchSelected.Id = 27
        Me.iToolAddGroupBatchSelected.Name = "iToolAddGroupBatchSelected"
        AddHandler Me.iToolAddGroupBatchSelected.ItemClick, AddressOf Me.iToolAddGroupBatch_ItemClick
        '
        'iToolExtractEmailsFromFile
        '
        resources.ApplyResources(Me.iToolExtractEmailsFromFile, "iToolExtractEmailsFromFile")
        Me.iToolExtractEmailsFromFile.Id = 28
        Me.iToolExtractEmailsFromFile.Name = "iToolExtractEmailsFromFile"
        AddHandler Me.iToolExtractEmailsFromFile.ItemClick, AddressOf Me.iToolExtractEmailsFromFile_ItemClick
        '
        'iToolExtractEmailsFromDirectories
        '
        resources.ApplyResources(Me.iToolExtractEmailsFromDirectories, "iToolExtractEmailsFromDirectories")
        Me.iToolExtractEmailsFromDirectories.Id = 29
        Me.iToolExtractEmailsFromDirectories.Name = "iToolExtractEmailsFromDirectories"
        AddHandler Me.iToolExtractEmailsFromDirectories.ItemClick, AddressOf Me.iToolExtractEmailsFromDirectories_ItemClick
        '
        'iToolLanguageEnglish
        '
        Me.iToolLanguageEnglish.Caption = "English"
        Me.iToolLanguageEnglish.Id = 30
        Me.iToolLanguageEnglish.Name = "iToolLanguageEnglish"
        AddHandler Me.iToolLanguageEnglish.ItemClick, AddressOf Me.iToolLanguageEnglish_ItemClick
        '
        'iToolLanguageFrench
        '
        Me.iToolLanguageFrench.Caption = "Français"
        Me.iToolLanguageFrench.Id = 31
        Me.iToolLanguageFrench.Name = "iToolLanguageFrench"
        AddHandler Me.iToolLanguageFrench.ItemClick, AddressOf Me.iToolLanguageFrench_ItemClick
        '
        'iToolLanguageSpanish
        '
        Me.iToolLanguageSpanish.Caption = "Español"
        Me.iToolLanguageSpanish.Id = 32
        Me.iToolLanguageSpanish.Name = "iToolLanguageSpanish"
        AddHandler Me.iToolLanguageSpanish.ItemClick, AddressOf Me.iToolLanguageSpanish_ItemClick
        '
        'iToolLanguageDeutsch
        '
        Me.iToolLanguageDeutsch.Caption = "Deutsch"
        Me.iToolLanguageDeutsch.Id = 33
        Me.iToolLanguageDeutsch.Name = "iToolLanguageDeutsch"
        AddHandler Me.iToolLanguageDeutsch.ItemClick, AddressOf Me.iToolLanguageDeutsch_ItemClick
        '
        'iToolLanguageMagyar
        '
        Me.iToolLanguageMagyar.Caption = "Magyar"
        Me.iToolLanguageMagyar.Id = 34
        Me.iToolLanguageMagyar.Name = "iToolLanguageMagyar"
        AddHandler Me.iToolLanguageMagyar.ItemClick, AddressOf Me.iToolLanguageMagyar_ItemClick
        '
        'iToolLanguagePolski
        '
        Me.iToolLanguagePolski.Caption = "Polski"
        Me.iToolLanguagePolski.Id = 35
        Me.iToolLanguagePolski.Name = "iToolLanguagePolski"
        AddHandler Me.iToolLanguagePolski.ItemClick, AddressOf Me.iToolLanguagePolski_ItemClick
        '
        'iToolLanguageChinese
        '
        Me.iToolLanguageChinese.Caption = "Chinese"
        Me.iToolLanguageChinese.Id = 36
        Me.iToolLanguageChinese.Name = "iToolLanguageChinese"
        AddHandler Me.iToolLanguageChinese.ItemClick, AddressOf Me.iToolLanguageChinese_ItemClick
        '
        'iSaveAllAddressCSV
        '
        resources.ApplyResources(Me.iSaveAllAddressCSV, "iSaveAllAddressCSV")
        Me.iSaveAllAddressCSV.Id = 37
        Me.iSaveAllAddressCSV.Name = "iSaveAllAddressCSV"
        AddHandler Me.iSaveAllAddressCSV.ItemClick, AddressOf Me.iSaveAllAddressCSV_ItemClick
        '
        'iSaveSelectedAddressCSV
        '
        resources.ApplyResources(Me.iSaveSelectedAddressCSV, "iSaveSelectedAddressCSV")
        Me.iSaveSelectedAddressCSV.Id = 38
        Me.iSaveSelectedAddressCSV.Name = "iSaveSelectedAddressCSV"
        AddHandler Me.iSaveSelectedAddressCSV.ItemClick, AddressOf Me.iSaveSelectedAddressCSV_ItemClick
        '
        'iSaveXML
        '
        resources.ApplyResources(Me.iSaveXML, "iSaveXML")
        Me.iSaveXML.Id = 39
        Me.iSaveXML.Name = "iSaveXML"
        AddHandler Me.iSaveXML.ItemClick, AddressOf Me.iSaveXML_ItemClick
        '
        'iSaveHTML
        '
        resources.ApplyResources(Me.iSaveHTML, "iSaveHTML")
        Me.iSaveHTML.Id = 40
        Me.iSaveHTML.Name = "iSaveHTML"
        AddHandler Me.iSaveHTML.ItemClick, AddressOf Me.iSaveHTML_ItemClick
        '
        'uSavePDF
        '
        resources.ApplyResources(Me.uSavePDF, "uSavePDF")
        Me.uSavePDF.Id = 41
        Me.uSavePDF.Name = "uSavePDF"
        AddHandler Me.uSavePDF.ItemClick, AddressOf Me.uSavePDF_ItemClick
        '
        'iSaveRTF
        '
        resources.ApplyResources(Me.iSaveRTF, "iSaveRTF")
        Me.iSaveRTF.Id = 42
        Me.iSaveRTF.Name = "iSaveRTF"
        AddHandler Me.iSaveRTF.ItemClick, AddressOf Me.iSaveRTF_ItemClick
        '
        'iSaveXLS
        '
        resources.ApplyResources(Me.iSaveXLS, "iSaveXLS")
        Me.iSaveXLS.Id = 43
        Me.iSaveXLS.Name = "iSaveXLS"
        AddHandler Me.iSaveXLS.ItemClick, AddressOf Me.iSaveXLS_ItemClick
        '
        'iSaveEmailAddreOnlyAll
        '
        resources.ApplyResources(Me.iSaveEmailAddreOnlyAll, "iSaveEmailAddreOnlyAll")
        Me.iSaveEmailAddreOnlyAll.Id = 44
        Me.iSaveEmailAddreOnlyAll.Name = "iSaveEmailAddreOnlyAll"
        AddHandler Me.iSaveEmailAddreOnlyAll.ItemClick, AddressOf Me.iSaveEmailAddreOnlyAll_ItemClick
        '
        'iSaveEmailAddreOnlySelected
        '
        resources.ApplyResources(Me.iSaveEmailAddreOnlySelected, "iSaveEmailAddreOnlySelected")
        Me.iSaveEmailAddreOnlySelected.Id = 45
        Me.iSaveEmailAddreOnlySelected.Name = "iSaveEmailAddreOnlySelected"
        AddHandler Me.iSaveEmailAddreOnlySelected.ItemClick, AddressOf Me.iSaveEmailAddreOnlySelected_ItemClick
        '
        'iSaveEmailAddreOnlyChecked
        '
        resources.ApplyResources(Me.iSaveEmailAddreOnlyChecked, "iSaveEmailAddreOnlyChecked")
        Me.iSaveEmailAddreOnlyChecked.Id = 46
        Me.iSaveEmailAddreOnlyChecked.Name = "iSaveEmailAddreOnlyChecked"
        AddHandler Me.iSaveEmailAddreOnlyChecked.ItemClick, AddressOf Me.iSaveEmailAddreOnlyChecked_ItemClick
        '
        'iHelpTopics
        '
        resources.ApplyResources(Me.iHelpTopics, "iHelpTopics")
        Me.iHelpTopics.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.F1)
        Me.iHelpTopics.Id = 47
        Me.iHelpTopics.Name = "iHelpTopics"
        AddHandler Me.iHelpTopics.ItemClick, AddressOf Me.iHelpTopics_ItemClick
        '
        'iHelpSupportRequest
        '
        resources.ApplyResources(Me.iHelpSupportRequest, "iHelpSupportRequest")
        Me.iHelpSupportRequest.Id = 48
        Me.iHelpSupportRequest.Name = "iHelpSupportRequest"
        AddHandler Me.iHelpSupportRequest.ItemClick, AddressOf Me.iHelpSupportRequest_ItemClick
        '
        'iHelpProductHomePage
        '
        resources.ApplyResources(Me.iHelpProductHomePage, "iHelpProductHomePage")
        Me.iHelpProductHomePage.Id = 49
        Me.iHelpProductHomePage.Name = "iHelpProductHomePage"
        AddHandler Me.iHelpProductHomePage.ItemClick, AddressOf Me.iHelpProductHomePage_ItemClick
        '
        'iHelpBuyNow
        '
        resources.ApplyResources(Me.iHelpBuyNow, "iHelpBuyNow")
        Me.iHelpBuyNow.Id = 50
        Me.iHelpBuyNow.Name = "iHelpBuyNow"
        AddHandler Me.iHelpBuyNow.ItemClick, AddressOf Me.iHelpBuyNow_ItemClick
        '
        'iHelpRegister
        '
        resources.ApplyResources(Me.iHelpRegister, "iHelpRegister")
        Me.iHelpRegister.Id = 51
        Me.iHelpRegister.Name = "iHelpRegister"
        AddHandler Me.iHelpRegister.ItemClick, AddressOf Me.iHelpRegister_ItemClick
        '
        'iHelpTransferLicense
        '
        resources.ApplyResources(Me.iHelpTransferLicense, "iHelpTransferLicense")
        Me.iHelpTransferLicense.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        Me.iHelpTransferLicense.Id = 52
        Me.iHelpTransferLicense.Name = "iHelpTransferLicense"
        AddHandler Me.iHelpTransferLicense.ItemClick, AddressOf Me.iHelpTransferLicense_ItemClick
        '
        'iHelpAboutUs
        '
        resources.ApplyResources(Me.iHelpAboutUs, "iHelpAboutUs")
        Me.iHelpAboutUs.Id = 53
        Me.iHelpAboutUs.Name = "iHelpAboutUs"
        AddHandler Me.iHelpAboutUs.ItemClick, AddressOf Me.iHelpAboutUs_ItemClick
        '
        'btnstart
        '
        resources.ApplyResources(Me.btnstart, "btnstart")
        Me.btnstart.Id = 54
        Me.btnstart.Name = "btnstart"
        AddHandler Me.btnstart.ItemClick, AddressOf Me.btnstart_ItemClick
        '
        'btnPause
        '
        resources.ApplyResources(Me.btnPause, "btnPause")
        Me.btnPause.Enabled = False
        Me.btnPause.Id = 55
        Me.btnPause.Name = "btnPause"
        AddHandler Me.btnPause.ItemClick, AddressOf Me.btnPause_ItemClick
        '
        'btnstop
        '
        resources.ApplyResources(Me.btnstop, "btnstop")
        Me.btnstop.Enabled = False
        Me.btnstop.Id = 56
        Me.btnstop.Name = "btnstop"
        AddHandler Me.btnstop.ItemClick, AddressOf Me.btnstop_ItemClick
        '
        'ibtnImportCancel
        '
        resources.ApplyResources(Me.ibtnImportCancel, "ibtnImportCancel")
        Me.ibtnImportCancel.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        Me.ibtnImportCancel.Id = 57
        Me.ibtnImportCancel.Name = "ibtnImportCancel"
        AddHandler Me.ibtnImportCancel.ItemClick, AddressOf Me.iImportCancel_ItemClick
        '
        'iStatusTotalURL
        '
        resources.ApplyResources(Me.iStatusTotalURL, "iStatusTotalURL")
        Me.iStatusTotalURL.TextAlignment = System.Drawing.StringAlignment.Near
        Me.iStatusTotalURL.Id = 58
        Me.iStatusTotalURL.Name = "iStatusTotalURL"
        '
        'iStatusTotalURLDone
        '
        resources.ApplyResources(Me.iStatusTotalURLDone, "iStatusTotalURLDone")
        Me.iStatusTotalURLDone.TextAlignment = System.Drawing.StringAlignment.Near
        Me.iStatusTotalURLDone.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        Me.iStatusTotalURLDone.Id = 59
        Me.iStatusTotalURLDone.Name = "iStatusTotalURLDone"
        '
        'iStatusTotalExtractedEmail
        '
        resources.ApplyResources(Me.iStatusTotalExtractedEmail, "iStatusTotalExtractedEmail")
        Me.iStatusTotalExtractedEmail.TextAlignment = System.Drawing.StringAlignment.Near
        Me.iStatusTotalExtractedEmail.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        Me.iStatusTotalExtractedEmail.Id = 60
        Me.iStatusTotalExtractedEmail.Name = "iStatusTotalExtractedEmail"
        '
        'pbar
        '
        Me.pbar.Edit = Me.repositoryItemMarqueeProgressBar1
        Me.pbar.Width = 120
        Me.pbar.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        Me.pbar.Id = 61
        Me.pbar.Name = "pbar"
        '
        'iStatusProgressBar
        '
        Me.iStatusProgressBar.Edit = Me.repositoryItemProgressBar1
        Me.iStatusProgressBar.EditValue = 0
        Me.iStatusProgressBar.Width = 160
        Me.iStatusProgressBar.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        Me.iStatusProgressBar.Id = 62
        Me.iStatusProgressBar.Name = "iStatusProgressBar"
        '
        'repositoryItemMarqueeProgressBar1
        '
        Me.repositoryItemMarqueeProgressBar1.Name = "repositoryItemMarqueeProgressBar1"
        '
        'repositoryItemProgressBar1
        '
        Me.repositoryItemProgressBar1.Name = "repositoryItemProgressBar1"
        '
        'repositoryItemTextEditGroup
        '
        Me.repositoryItemTextEditGroup.AutoHeight = False
        Me.repositoryItemTextEditGroup.Name = "repositoryItemTextEditGroup"
        '
        'popupMenu1
        '
        Me.popupMenu1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.iToolEmailSelectAll), New DevExpress.XtraBars.LinkPersistInfo(Me.iToolsInverseSelection), New DevExpress.XtraBars.LinkPersistInfo(Me.iToolsSelectDuplicates, True), New DevExpress.XtraBars.LinkPersistInfo(Me.iToolsDeleteSelected), New DevExpress.XtraBars.LinkPersistInfo(Me.iToolAddGroupBatchSelected, True), New DevExpress.XtraBars.LinkPersistInfo(Me.iSaveSelectedAddressCSV, True), New DevExpress.XtraBars.LinkPersistInfo(Me.iSaveEmailAddreOnlySelected)})
        Me.popupMenu1.Manager = Me.barManager1
        Me.popupMenu1.Name = "popupMenu1"
        AddHandler Me.popupMenu1.BeforePopup, AddressOf Me.popupMenu1_BeforePopup
        '
        'xtraTabControlSearchOption
        '
        Me.xtraTabControlSearchOption.Dock = System.Windows.Forms.DockStyle.Top
        Me.xtraTabControlSearchOption.Location = New System.Drawing.Point(0, 52)
        Me.xtraTabControlSearchOption.Name = "xtraTabControlSearchOption"
        Me.xtraTabControlSearchOption.SelectedTabPage = Me.xtraTabPageSearchEngine
        Me.xtraTabControlSearchOption.Size = New System.Drawing.Size(900, 240)
        Me.xtraTabControlSearchOption.TabIndex = 0
        Me.xtraTabControlSearchOption.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.xtraTabPageSearchEngine, Me.xtraTabPageStartURL})
        '
        'xtraTabPageSearchEngine
        '
        Me.xtraTabPageSearchEngine.Controls.Add(Me.label1)
        Me.xtraTabPageSearchEngine.Controls.Add(Me.txtkeyword)
        Me.xtraTabPageSearchEngine.Controls.Add(Me.label2)
        Me.xtraTabPageSearchEngine.Controls.Add(Me.txtKeywordWithAtLeast)
        Me.xtraTabPageSearchEngine.Controls.Add(Me.label3)
        Me.xtraTabPageSearchEngine.Controls.Add(Me.txtKeywordExactPhrase)
        Me.xtraTabPageSearchEngine.Controls.Add(Me.label4)
        Me.xtraTabPageSearchEngine.Controls.Add(Me.txtKeywordWithoutWords)
        Me.xtraTabPageSearchEngine.Controls.Add(Me.label5)
        Me.xtraTabPageSearchEngine.Controls.Add(Me.SearchEngineList)
        Me.xtraTabPageSearchEngine.Controls.Add(Me.label6)
        Me.xtraTabPageSearchEngine.Controls.Add(Me.comboBoxEditLanguageList)
        Me.xtraTabPageSearchEngine.Controls.Add(Me.label7)
        Me.xtraTabPageSearchEngine.Controls.Add(Me.comboBoxEditCountryListForGoogle)
        Me.xtraTabPageSearchEngine.Controls.Add(Me.label8)
        Me.xtraTabPageSearchEngine.Controls.Add(Me.cmbmaxnooflinks)
        Me.xtraTabPageSearchEngine.Controls.Add(Me.checkEditSearchUsingKeywordList)
        Me.xtraTabPageSearchEngine.Controls.Add(Me.memoKeywordList)
        Me.xtraTabPageSearchEngine.Controls.Add(Me.checkEditSearchEngineFollowFoundURLs)
        Me.xtraTabPageSearchEngine.Controls.Add(Me.hyperLinkEditKeywordIdeas)
        Me.xtraTabPageSearchEngine.Name = "xtraTabPageSearchEngine"
        Me.xtraTabPageSearchEngine.Size = New System.Drawing.Size(893, 211)
        resources.ApplyResources(Me.xtraTabPageSearchEngine, "xtraTabPageSearchEngine")
        '
        'label1
        '
        Me.label1.AutoSize = True
        Me.label1.Location = New System.Drawing.Point(10, 13)
        Me.label1.Name = "label1"
        resources.ApplyResources(Me.label1, "label1")
        '
        'txtkeyword
        '
        Me.txtkeyword.Location = New System.Drawing.Point(160, 10)
        Me.txtkeyword.Name = "txtkeyword"
        Me.txtkeyword.Size = New System.Drawing.Size(270, 20)
        Me.txtkeyword.TabIndex = 0
        AddHandler Me.txtkeyword.KeyDown, AddressOf Me.txtkeyword_KeyDown
        '
        'label2
        '
        Me.label2.AutoSize = True
        Me.label2.Location = New System.Drawing.Point(10, 41)
        Me.label2.Name = "label2"
        resources.ApplyResources(Me.label2, "label2")
        '
        'txtKeywordWithAtLeast
        '
        Me.txtKeywordWithAtLeast.Location = New System.Drawing.Point(160, 38)
        Me.txtKeywordWithAtLeast.Name = "txtKeywordWithAtLeast"
        Me.txtKeywordWithAtLeast.Size = New System.Drawing.Size(270, 20)
        Me.txtKeywordWithAtLeast.TabIndex = 1
        '
        'label3
        '
        Me.label3.AutoSize = True
        Me.label3.Location = New System.Drawing.Point(10, 69)
        Me.label3.Name = "label3"
        resources.ApplyResources(Me.label3, "label3")
        '
        'txtKeywordExactPhrase
        '
        Me.txtKeywordExactPhrase.Location = New System.Drawing.Point(160, 66)
        Me.txtKeywordExactPhrase.Name = "txtKeywordExactPhrase"
        Me.txtKeywordExactPhrase.Size = New System.Drawing.Size(270, 20)
        Me.txtKeywordExactPhrase.TabIndex = 2
        '
        'label4
        '
        Me.label4.AutoSize = True
        Me.label4.Location = New System.Drawing.Point(10, 97)
        Me.label4.Name = "label4"
        resources.ApplyResources(Me.label4, "label4")
        '
        'txtKeywordWithoutWords
        '
        Me.txtKeywordWithoutWords.Location = New System.Drawing.Point(160, 94)
        Me.txtKeywordWithoutWords.Name = "txtKeywordWithoutWords"
        Me.txtKeywordWithoutWords.Size = New System.Drawing.Size(270, 20)
        Me.txtKeywordWithoutWords.TabIndex = 3
        '
        'label5
        '
        Me.label5.AutoSize = True
        Me.label5.Location = New System.Drawing.Point(460, 13)
        Me.label5.Name = "label5"
        resources.ApplyResources(Me.label5, "label5")
        '
        'SearchEngineList
        '
        Me.SearchEngineList.Location = New System.Drawing.Point(570, 10)
        Me.SearchEngineList.Name = "SearchEngineList"
        Me.SearchEngineList.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.SearchEngineList.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Google", 0, -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Yahoo", 1, -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Bing", 2, -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Altavista", 3, -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Ask", 4, -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Baidu", 5, -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Dmoz", 6, -1)})
        Me.SearchEngineList.Size = New System.Drawing.Size(200, 20)
        Me.SearchEngineList.TabIndex = 4
        AddHandler Me.SearchEngineList.SelectedIndexChanged, AddressOf Me.SearchEngineList_SelectedIndexChanged
        '
        'label6
        '
        Me.label6.AutoSize = True
        Me.label6.Location = New System.Drawing.Point(460, 41)
        Me.label6.Name = "label6"
        resources.ApplyResources(Me.label6, "label6")
        '
        'comboBoxEditLanguageList
        '
        Me.comboBoxEditLanguageList.Location = New System.Drawing.Point(570, 38)
        Me.comboBoxEditLanguageList.Name = "comboBoxEditLanguageList"
        Me.comboBoxEditLanguageList.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.comboBoxEditLanguageList.Properties.Items.AddRange(New Object() {"English", "French", "German", "Italian", "Spanish"})
        Me.comboBoxEditLanguageList.Size = New System.Drawing.Size(200, 20)
        Me.comboBoxEditLanguageList.TabIndex = 5
        '
        'label7
        '
        Me.label7.AutoSize = True
        Me.label7.Location = New System.Drawing.Point(460, 69)
        Me.label7.Name = "label7"
        resources.ApplyResources(Me.label7, "label7")
        '
        'comboBoxEditCountryListForGoogle
        '
        Me.comboBoxEditCountryListForGoogle.Location = New System.Drawing.Point(570, 66)
        Me.comboBoxEditCountryListForGoogle.Name = "comboBoxEditCountryListForGoogle"
        Me.comboBoxEditCountryListForGoogle.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.comboBoxEditCountryListForGoogle.Properties.Items.AddRange(New Object() {"Default (google.com)", "United States", "Argentina", "Australia", "Austria", "Belgium", "Brazil", "Canada", "Chile", "China", "Denmark", "Finland", "France", "Germany", "Greece", "Hong Kong", "Hungary", "India", "Ireland", "Italy", "Japan", "Mexico", "Netherlands", "New Zealand", "Norway", "Poland", "Portugal", "Russia", "South Africa", "Spain", "Sweden", "Switzerland", "Turkey", "United Kingdom"})
        Me.comboBoxEditCountryListForGoogle.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.comboBoxEditCountryListForGoogle.Size = New System.Drawing.Size(200, 20)
        Me.comboBoxEditCountryListForGoogle.TabIndex = 6
        '
        'label8
        '
        Me.label8.AutoSize = True
        Me.label8.Location = New System.Drawing.Point(460, 97)
        Me.label8.Name = "label8"
        resources.ApplyResources(Me.label8, "label8")
        '
        'cmbmaxnooflinks
        '
        Me.cmbmaxnooflinks.EditValue = 100
        Me.cmbmaxnooflinks.Location = New System.Drawing.Point(570, 94)
        Me.cmbmaxnooflinks.Name = "cmbmaxnooflinks"
        Me.cmbmaxnooflinks.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.cmbmaxnooflinks.Properties.IsFloatValue = False
        Me.cmbmaxnooflinks.Properties.MaxValue = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.cmbmaxnooflinks.Properties.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.cmbmaxnooflinks.Size = New System.Drawing.Size(100, 20)
        Me.cmbmaxnooflinks.TabIndex = 7
        '
        'checkEditSearchUsingKeywordList
        '
        Me.checkEditSearchUsingKeywordList.Location = New System.Drawing.Point(8, 122)
        Me.checkEditSearchUsingKeywordList.Name = "checkEditSearchUsingKeywordList"
        Me.checkEditSearchUsingKeywordList.Properties.Caption = resources.GetString("checkEditSearchUsingKeywordList.Properties.Caption")
        Me.checkEditSearchUsingKeywordList.Size = New System.Drawing.Size(424, 19)
        Me.checkEditSearchUsingKeywordList.TabIndex = 8
        AddHandler Me.checkEditSearchUsingKeywordList.CheckedChanged, AddressOf Me.checkEditSearchUsingKeywordList_CheckedChanged
        '
        'memoKeywordList
        '
        Me.memoKeywordList.Location = New System.Drawing.Point(10, 145)
        Me.memoKeywordList.Name = "memoKeywordList"
        Me.memoKeywordList.Size = New System.Drawing.Size(420, 58)
        Me.memoKeywordList.TabIndex = 9
        AddHandler Me.memoKeywordList.EditValueChanged, AddressOf Me.memoKeywordList_EditValueChanged
        '
        'checkEditSearchEngineFollowFoundURLs
        '
        Me.checkEditSearchEngineFollowFoundURLs.Location = New System.Drawing.Point(458, 122)
        Me.checkEditSearchEngineFollowFoundURLs.Name = "checkEditSearchEngineFollowFoundURLs"
        Me.checkEditSearchEngineFollowFoundURLs.Properties.Caption = resources.GetString("checkEditSearchEngineFollowFoundURLs.Properties.Caption")
        Me.checkEditSearchEngineFollowFoundURLs.Size = New System.Drawing.Size(320, 19)
        Me.checkEditSearchEngineFollowFoundURLs.TabIndex = 10
        AddHandler Me.checkEditSearchEngineFollowFoundURLs.CheckedChanged, AddressOf Me.checkEditSearchEngineFollowFoundURLs_CheckedChanged
        '
        'hyperLinkEditKeywordIdeas
        '
        Me.hyperLinkEditKeywordIdeas.EditValue = resources.GetString("hyperLinkEditKeywordIdeas.EditValue")
        Me.hyperLinkEditKeywordIdeas.Location = New System.Drawing.Point(460, 150)
        Me.hyperLinkEditKeywordIdeas.Name = "hyperLinkEditKeywordIdeas"
        Me.hyperLinkEditKeywordIdeas.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.hyperLinkEditKeywordIdeas.Size = New System.Drawing.Size(150, 18)
        Me.hyperLinkEditKeywordIdeas.TabIndex = 11
        AddHandler Me.hyperLinkEditKeywordIdeas.OpenLink, AddressOf Me.hyperLinkEditKeywordIdeas_OpenLink
        '
        'xtraTabPageStartURL
        '
        Me.xtraTabPageStartURL.Controls.Add(Me.radioGroupSearchOptions)
        Me.xtraTabPageStartURL.Controls.Add(Me.label9)
        Me.xtraTabPageStartURL.Controls.Add(Me.cbStartURLSpecificPage)
        Me.xtraTabPageStartURL.Controls.Add(Me.label10)
        Me.xtraTabPageStartURL.Controls.Add(Me.memoEditURLList)
        Me.xtraTabPageStartURL.Controls.Add(Me.checkEditFollowFoundURLsSpecificPage)
        Me.xtraTabPageStartURL.Controls.Add(Me.checkEditPhone2)
        Me.xtraTabPageStartURL.Controls.Add(Me.label11)
        Me.xtraTabPageStartURL.Controls.Add(Me.comboBoxEditMaxURLStart)
        Me.xtraTabPageStartURL.Controls.Add(Me.radioGroupUrlType)
        Me.xtraTabPageStartURL.Controls.Add(Me.label12)
        Me.xtraTabPageStartURL.Controls.Add(Me.txtFirstNumber)
        Me.xtraTabPageStartURL.Controls.Add(Me.label13)
        Me.xtraTabPageStartURL.Controls.Add(Me.txtTotalPages)
        Me.xtraTabPageStartURL.Controls.Add(Me.label14)
        Me.xtraTabPageStartURL.Controls.Add(Me.txtStepSize)
        Me.xtraTabPageStartURL.Controls.Add(Me.label15)
        Me.xtraTabPageStartURL.Controls.Add(Me.cbLeadingZeros)
        Me.xtraTabPageStartURL.Controls.Add(Me.label16)
        Me.xtraTabPageStartURL.Controls.Add(Me.textEdit1)
        Me.xtraTabPageStartURL.Name = "xtraTabPageStartURL"
        Me.xtraTabPageStartURL.Size = New System.Drawing.Size(893, 211)
        resources.ApplyResources(Me.xtraTabPageStartURL, "xtraTabPageStartURL")
        '
        'radioGroupSearchOptions
        '
        Me.radioGroupSearchOptions.Location = New System.Drawing.Point(10, 10)
        Me.radioGroupSearchOptions.Name = "radioGroupSearchOptions"
        Me.radioGroupSearchOptions.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(Nothing, resources.GetString("radioGroupSearchOptions.Properties.Items")), New DevExpress.XtraEditors.Controls.RadioGroupItem(Nothing, resources.GetString("radioGroupSearchOptions.Properties.Items1"))})
        Me.radioGroupSearchOptions.Size = New System.Drawing.Size(200, 56)
        Me.radioGroupSearchOptions.TabIndex = 0
        AddHandler Me.radioGroupSearchOptions.SelectedIndexChanged, AddressOf Me.radioGroupSearchOptions_SelectedIndexChanged
        '
        'label9
        '
        Me.label9.AutoSize = True
        Me.label9.Location = New System.Drawing.Point(220, 13)
        Me.label9.Name = "label9"
        resources.ApplyResources(Me.label9, "label9")
        '
        'cbStartURLSpecificPage
        '
        Me.cbStartURLSpecificPage.Location = New System.Drawing.Point(310, 10)
        Me.cbStartURLSpecificPage.Name = "cbStartURLSpecificPage"
        Me.cbStartURLSpecificPage.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cbStartURLSpecificPage.Properties.Items.AddRange(New Object() {"http://"})
        Me.cbStartURLSpecificPage.Size = New System.Drawing.Size(370, 20)
        Me.cbStartURLSpecificPage.TabIndex = 1
        AddHandler Me.cbStartURLSpecificPage.KeyDown, AddressOf Me.cbStartURLSpecificPage_KeyDown
        '
        'label10
        '
        Me.label10.AutoSize = True
        Me.label10.Location = New System.Drawing.Point(220, 41)
        Me.label10.Name = "label10"
        resources.ApplyResources(Me.label10, "label10")
        '
        'memoEditURLList
        '
        Me.memoEditURLList.Location = New System.Drawing.Point(310, 38)
        Me.memoEditURLList.Name = "memoEditURLList"
        Me.memoEditURLList.Size = New System.Drawing.Size(370, 70)
        Me.memoEditURLList.TabIndex = 2
        '
        'checkEditFollowFoundURLsSpecificPage
        '
        Me.checkEditFollowFoundURLsSpecificPage.Location = New System.Drawing.Point(698, 10)
        Me.checkEditFollowFoundURLsSpecificPage.Name = "checkEditFollowFoundURLsSpecificPage"
        Me.checkEditFollowFoundURLsSpecificPage.Properties.Caption = resources.GetString("checkEditFollowFoundURLsSpecificPage.Properties.Caption")
        Me.checkEditFollowFoundURLsSpecificPage.Size = New System.Drawing.Size(190, 19)
        Me.checkEditFollowFoundURLsSpecificPage.TabIndex = 3
        AddHandler Me.checkEditFollowFoundURLsSpecificPage.CheckedChanged, AddressOf Me.checkEditFollowFoundURLsSpecificPage_CheckedChanged
        '
        'checkEditPhone2
        '
        Me.checkEditPhone2.Location = New System.Drawing.Point(698, 35)
        Me.checkEditPhone2.Name = "checkEditPhone2"
        Me.checkEditPhone2.Properties.Caption = resources.GetString("checkEditPhone2.Properties.Caption")
        Me.checkEditPhone2.Size = New System.Drawing.Size(190, 19)
        Me.checkEditPhone2.TabIndex = 4
        '
        'label11
        '
        Me.label11.AutoSize = True
        Me.label11.Location = New System.Drawing.Point(700, 64)
        Me.label11.Name = "label11"
        resources.ApplyResources(Me.label11, "label11")
        '
        'comboBoxEditMaxURLStart
        '
        Me.comboBoxEditMaxURLStart.EditValue = 100
        Me.comboBoxEditMaxURLStart.Location = New System.Drawing.Point(700, 82)
        Me.comboBoxEditMaxURLStart.Name = "comboBoxEditMaxURLStart"
        Me.comboBoxEditMaxURLStart.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.comboBoxEditMaxURLStart.Properties.IsFloatValue = False
        Me.comboBoxEditMaxURLStart.Properties.MaxValue = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.comboBoxEditMaxURLStart.Properties.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.comboBoxEditMaxURLStart.Size = New System.Drawing.Size(100, 20)
        Me.comboBoxEditMaxURLStart.TabIndex = 5
        '
        'radioGroupUrlType
        '
        Me.radioGroupUrlType.Location = New System.Drawing.Point(10, 118)
        Me.radioGroupUrlType.Name = "radioGroupUrlType"
        Me.radioGroupUrlType.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(Nothing, resources.GetString("radioGroupUrlType.Properties.Items")), New DevExpress.XtraEditors.Controls.RadioGroupItem(Nothing, resources.GetString("radioGroupUrlType.Properties.Items1"))})
        Me.radioGroupUrlType.Size = New System.Drawing.Size(200, 56)
        Me.radioGroupUrlType.TabIndex = 6
        AddHandler Me.radioGroupUrlType.SelectedIndexChanged, AddressOf Me.radioGroupUrlType_SelectedIndexChanged
        '
        'label12
        '
        Me.label12.AutoSize = True
        Me.label12.Location = New System.Drawing.Point(220, 121)
        Me.label12.Name = "label12"
        resources.ApplyResources(Me.label12, "label12")
        '
        'txtFirstNumber
        '
        Me.txtFirstNumber.EditValue = "1"
        Me.txtFirstNumber.Location = New System.Drawing.Point(310, 118)
        Me.txtFirstNumber.Name = "txtFirstNumber"
        Me.txtFirstNumber.Size = New System.Drawing.Size(60, 20)
        Me.txtFirstNumber.TabIndex = 7
        AddHandler Me.txtFirstNumber.EditValueChanged, AddressOf Me.txtFirstNumber_EditValueChanged
        '
        'label13
        '
        Me.label13.AutoSize = True
        Me.label13.Location = New System.Drawing.Point(385, 121)
        Me.label13.Name = "label13"
        resources.ApplyResources(Me.label13, "label13")
        '
        'txtTotalPages
        '
        Me.txtTotalPages.EditValue = "10"
        Me.txtTotalPages.Location = New System.Drawing.Point(465, 118)
        Me.txtTotalPages.Name = "txtTotalPages"
        Me.txtTotalPages.Size = New System.Drawing.Size(60, 20)
        Me.txtTotalPages.TabIndex = 8
        '
        'label14
        '
        Me.label14.AutoSize = True
        Me.label14.Location = New System.Drawing.Point(540, 121)
        Me.label14.Name = "label14"
        resources.ApplyResources(Me.label14, "label14")
        '
        'txtStepSize
        '
        Me.txtStepSize.EditValue = "1"
        Me.txtStepSize.Location = New System.Drawing.Point(580, 118)
        Me.txtStepSize.Name = "txtStepSize"
        Me.txtStepSize.Size = New System.Drawing.Size(60, 20)
        Me.txtStepSize.TabIndex = 9
        '
        'label15
        '
        Me.label15.AutoSize = True
        Me.label15.Location = New System.Drawing.Point(220, 149)
        Me.label15.Name = "label15"
        resources.ApplyResources(Me.label15, "label15")
        '
        'cbLeadingZeros
        '
        Me.cbLeadingZeros.Location = New System.Drawing.Point(310, 146)
        Me.cbLeadingZeros.Name = "cbLeadingZeros"
        Me.cbLeadingZeros.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cbLeadingZeros.Size = New System.Drawing.Size(170, 20)
        Me.cbLeadingZeros.TabIndex = 10
        AddHandler Me.cbLeadingZeros.SelectedIndexChanged, AddressOf Me.cbLeadingZeros_SelectedIndexChanged
        '
        'label16
        '
        Me.label16.AutoSize = True
        Me.label16.Location = New System.Drawing.Point(220, 177)
        Me.label16.Name = "label16"
        resources.ApplyResources(Me.label16, "label16")
        '
        'textEdit1
        '
        Me.textEdit1.Location = New System.Drawing.Point(310, 174)
        Me.textEdit1.Name = "textEdit1"
        Me.textEdit1.Properties.ReadOnly = True
        Me.textEdit1.Size = New System.Drawing.Size(570, 20)
        Me.textEdit1.TabIndex = 11
        '
        'splitContainerControl1
        '
        Me.splitContainerControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.splitContainerControl1.Horizontal = False
        Me.splitContainerControl1.Location = New System.Drawing.Point(0, 292)
        Me.splitContainerControl1.Name = "splitContainerControl1"
        Me.splitContainerControl1.Panel1.Controls.Add(Me.gridControlEmailList)
        Me.splitContainerControl1.Panel1.Text = "Panel1"
        Me.splitContainerControl1.Panel2.Controls.Add(Me.groupControl1)
        Me.splitContainerControl1.Panel2.Controls.Add(Me.panelControl1)
        Me.splitContainerControl1.Panel2.Text = "Panel2"
        Me.splitContainerControl1.PanelVisibility = DevExpress.XtraEditors.SplitPanelVisibility.Panel1
        Me.splitContainerControl1.Size = New System.Drawing.Size(900, 344)
        Me.splitContainerControl1.SplitterPosition = 200
        Me.splitContainerControl1.TabIndex = 1
        Me.splitContainerControl1.Text = "splitContainerControl1"
        '
        'gridControlEmailList
        '
        Me.gridControlEmailList.DataMember = "EmailAddressTable"
        Me.gridControlEmailList.DataSource = Me.dataSetEmailList
        Me.gridControlEmailList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gridControlEmailList.Location = New System.Drawing.Point(0, 0)
        Me.gridControlEmailList.MainView = Me.gridViewEmailList
        Me.gridControlEmailList.Name = "gridControlEmailList"
        Me.barManager1.SetPopupContextMenu(Me.gridControlEmailList, Me.popupMenu1)
        Me.gridControlEmailList.Size = New System.Drawing.Size(900, 344)
        Me.gridControlEmailList.TabIndex = 0
        Me.gridControlEmailList.UseEmbeddedNavigator = True
        Me.gridControlEmailList.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gridViewEmailList})
        '
        'dataSetEmailList
        '
        Me.dataSetEmailList.DataSetName = "EmailList"
        Me.dataSetEmailList.Tables.AddRange(New System.Data.DataTable() {Me.dataTableEmailAddress})
        '
        'dataTableEmailAddress
        '
        Me.dataTableEmailAddress.Columns.AddRange(New System.Data.DataColumn() {Me.dataColumn1, Me.dataColumn2, Me.dataColumn3, Me.dataColumn4, Me.dataColumn5, Me.dataColumn6, Me.dataColumn7, Me.dataColumn8})
        Me.dataTableEmailAddress.TableName = "EmailAddressTable"
        '
        'dataColumn1
        '
        Me.dataColumn1.ColumnName = "EmailAddress"
        '
        'dataColumn2
        '
        Me.dataColumn2.ColumnName = "URL"
        '
        'dataColumn3
        '
        Me.dataColumn3.ColumnName = "PageTitle"
        '
        'dataColumn4
        '
        Me.dataColumn4.ColumnName = "DateAdded"
        '
        'dataColumn5
        '
        Me.dataColumn5.ColumnName = "Source"
        '
        'dataColumn6
        '
        Me.dataColumn6.ColumnName = "Group"
        '
        'dataColumn7
        '
        Me.dataColumn7.ColumnName = "Reference"
        '
        'dataColumn8
        '
        Me.dataColumn8.ColumnName = "Phone"
        '
        'gridViewEmailList
        '
        Me.gridViewEmailList.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colColumnEmailAddress, Me.colColumnURL, Me.colColumnGroup, Me.colColumnPhone, Me.colColumnReference, Me.colColumnPageTitle, Me.colColumnDateAdded, Me.colColumnSource})
        Me.gridViewEmailList.GridControl = Me.gridControlEmailList
        Me.gridViewEmailList.Name = "gridViewEmailList"
        Me.gridViewEmailList.OptionsBehavior.Editable = False
        Me.gridViewEmailList.OptionsSelection.MultiSelect = True
        AddHandler Me.gridViewEmailList.KeyDown, AddressOf Me.gridViewEmailList_KeyDown
        AddHandler Me.gridViewEmailList.MouseDown, AddressOf Me.gridViewEmailList_MouseDown
        AddHandler Me.gridViewEmailList.MouseUp, AddressOf Me.gridViewEmailList_MouseUp
        '
        'colColumnEmailAddress
        '
        resources.ApplyResources(Me.colColumnEmailAddress, "colColumnEmailAddress")
        Me.colColumnEmailAddress.FieldName = "EmailAddress"
        Me.colColumnEmailAddress.Name = "colColumnEmailAddress"
        Me.colColumnEmailAddress.Visible = True
        Me.colColumnEmailAddress.VisibleIndex = 0
        Me.colColumnEmailAddress.Width = 190
        '
        'colColumnURL
        '
        resources.ApplyResources(Me.colColumnURL, "colColumnURL")
        Me.colColumnURL.FieldName = "URL"
        Me.colColumnURL.Name = "colColumnURL"
        Me.colColumnURL.Visible = True
        Me.colColumnURL.VisibleIndex = 1
        Me.colColumnURL.Width = 220
        '
        'colColumnGroup
        '
        resources.ApplyResources(Me.colColumnGroup, "colColumnGroup")
        Me.colColumnGroup.FieldName = "Group"
        Me.colColumnGroup.Name = "colColumnGroup"
        Me.colColumnGroup.Visible = True
        Me.colColumnGroup.VisibleIndex = 2
        Me.colColumnGroup.Width = 90
        '
        'colColumnPhone
        '
        resources.ApplyResources(Me.colColumnPhone, "colColumnPhone")
        Me.colColumnPhone.FieldName = "Phone"
        Me.colColumnPhone.Name = "colColumnPhone"
        Me.colColumnPhone.Visible = True
        Me.colColumnPhone.VisibleIndex = 3
        Me.colColumnPhone.Width = 100
        '
        'colColumnReference
        '
        resources.ApplyResources(Me.colColumnReference, "colColumnReference")
        Me.colColumnReference.FieldName = "Reference"
        Me.colColumnReference.Name = "colColumnReference"
        Me.colColumnReference.Visible = True
        Me.colColumnReference.VisibleIndex = 4
        Me.colColumnReference.Width = 110
        '
        'colColumnPageTitle
        '
        resources.ApplyResources(Me.colColumnPageTitle, "colColumnPageTitle")
        Me.colColumnPageTitle.FieldName = "PageTitle"
        Me.colColumnPageTitle.Name = "colColumnPageTitle"
        Me.colColumnPageTitle.Visible = True
        Me.colColumnPageTitle.VisibleIndex = 5
        Me.colColumnPageTitle.Width = 150
        '
        'colColumnDateAdded
        '
        resources.ApplyResources(Me.colColumnDateAdded, "colColumnDateAdded")
        Me.colColumnDateAdded.FieldName = "DateAdded"
        Me.colColumnDateAdded.Name = "colColumnDateAdded"
        Me.colColumnDateAdded.Visible = True
        Me.colColumnDateAdded.VisibleIndex = 6
        Me.colColumnDateAdded.Width = 110
        '
        'colColumnSource
        '
        resources.ApplyResources(Me.colColumnSource, "colColumnSource")
        Me.colColumnSource.FieldName = "Source"
        Me.colColumnSource.Name = "colColumnSource"
        Me.colColumnSource.Visible = True
        Me.colColumnSource.VisibleIndex = 7
        Me.colColumnSource.Width = 90
        '
        'groupControl1
        '
        Me.groupControl1.Controls.Add(Me.imageListBoxControlLog)
        Me.groupControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.groupControl1.Location = New System.Drawing.Point(0, 34)
        Me.groupControl1.Name = "groupControl1"
        Me.groupControl1.Size = New System.Drawing.Size(900, 104)
        Me.groupControl1.TabIndex = 1
        resources.ApplyResources(Me.groupControl1, "groupControl1")
        AddHandler Me.groupControl1.MouseDown, AddressOf Me.groupControl1_MouseDown
        '
        'imageListBoxControlLog
        '
        Me.imageListBoxControlLog.Dock = System.Windows.Forms.DockStyle.Fill
        Me.imageListBoxControlLog.Location = New System.Drawing.Point(2, 20)
        Me.imageListBoxControlLog.Name = "imageListBoxControlLog"
        Me.imageListBoxControlLog.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.imageListBoxControlLog.Size = New System.Drawing.Size(896, 82)
        Me.imageListBoxControlLog.TabIndex = 0
        AddHandler Me.imageListBoxControlLog.KeyDown, AddressOf Me.imageListBoxControlLog_KeyDown
        '
        'panelControl1
        '
        Me.panelControl1.Controls.Add(Me.pictureBox1)
        Me.panelControl1.Controls.Add(Me.lblScanning)
        Me.panelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.panelControl1.Location = New System.Drawing.Point(0, 0)
        Me.panelControl1.Name = "panelControl1"
        Me.panelControl1.Size = New System.Drawing.Size(900, 34)
        Me.panelControl1.TabIndex = 0
        '
        'pictureBox1
        '
        Me.pictureBox1.Image = Global.EmailAddressFinder.Properties.Resources.bigrotation2
        Me.pictureBox1.Location = New System.Drawing.Point(6, 5)
        Me.pictureBox1.Name = "pictureBox1"
        Me.pictureBox1.Size = New System.Drawing.Size(24, 24)
        Me.pictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pictureBox1.TabIndex = 0
        Me.pictureBox1.TabStop = False
        Me.pictureBox1.Visible = False
        '
        'lblScanning
        '
        Me.lblScanning.AutoSize = True
        Me.lblScanning.Location = New System.Drawing.Point(38, 10)
        Me.lblScanning.Name = "lblScanning"
        Me.lblScanning.Visible = False
        '
        'timerAutoSave
        '
        Me.timerAutoSave.Interval = 300000
        AddHandler Me.timerAutoSave.Tick, AddressOf Me.timerAutoSave_Tick
        '
        'webBrowser1
        '
        Me.webBrowser1.Location = New System.Drawing.Point(0, 0)
        Me.webBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.webBrowser1.Name = "webBrowser1"
        Me.webBrowser1.ScriptErrorsSuppressed = True
        Me.webBrowser1.Size = New System.Drawing.Size(20, 20)
        Me.webBrowser1.TabIndex = 2
        Me.webBrowser1.Visible = False
        AddHandler Me.webBrowser1.DocumentCompleted, AddressOf Me.webBrowser1_DocumentCompleted
        AddHandler Me.webBrowser1.Navigated, AddressOf Me.webBrowser1_Navigated
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(900, 660)
        Me.Controls.Add(Me.splitContainerControl1)
        Me.Controls.Add(Me.xtraTabControlSearchOption)
        Me.Controls.Add(Me.webBrowser1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        resources.ApplyResources(Me, "$this")
        AddHandler Me.Load, AddressOf Me.frmMain_Load
        AddHandler Me.Activated, AddressOf Me.frmMain_Activated
        AddHandler Me.FormClosing, AddressOf Me.frmMain_FormClosing
        CType(Me.barManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xtraTabControlSearchOption, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xtraTabControlSearchOption.ResumeLayout(False)
        Me.xtraTabPageSearchEngine.ResumeLayout(False)
        Me.xtraTabPageSearchEngine.PerformLayout()
        Me.xtraTabPageStartURL.ResumeLayout(False)
        Me.xtraTabPageStartURL.PerformLayout()
        Me.splitContainerControl1.ResumeLayout(False)
        CType(Me.dataSetEmailList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dataTableEmailAddress, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridControlEmailList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridViewEmailList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.groupControl1.ResumeLayout(False)
        Me.panelControl1.ResumeLayout(False)
        Me.panelControl1.PerformLayout()
        CType(Me.pictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Private barMainMenu As DevExpress.XtraBars.Bar
    Private barTools As DevExpress.XtraBars.Bar
    Private barStatus As DevExpress.XtraBars.Bar
    Private barDockControlTop As DevExpress.XtraBars.BarDockControl
    Private barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Private barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Private barDockControlRight As DevExpress.XtraBars.BarDockControl
    Private repositoryItemMarqueeProgressBar1 As DevExpress.XtraEditors.Repository.RepositoryItemMarqueeProgressBar
    Private repositoryItemProgressBar1 As DevExpress.XtraEditors.Repository.RepositoryItemProgressBar
    Private repositoryItemTextEditGroup As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Private iFileMenu As DevExpress.XtraBars.BarSubItem
    Private iSearchMenu As DevExpress.XtraBars.BarSubItem
    Private iToolsMenu As DevExpress.XtraBars.BarSubItem
    Private iToolbarSaveResults As DevExpress.XtraBars.BarSubItem
    Private iHelpMenu As DevExpress.XtraBars.BarSubItem
    Private iToolsLanguageMenu As DevExpress.XtraBars.BarSubItem
    Private iFileRecentFiles As DevExpress.XtraBars.BarSubItem
    Private iFileNew As DevExpress.XtraBars.BarButtonItem
    Private iOpenFile As DevExpress.XtraBars.BarButtonItem
    Private iSaveProfileAs As DevExpress.XtraBars.BarButtonItem
    Private iFileImportURL As DevExpress.XtraBars.BarButtonItem
    Private iFileExit As DevExpress.XtraBars.BarButtonItem
    Private iExtractURLsFromWebSite As DevExpress.XtraBars.BarButtonItem
    Private iSearchSettings As DevExpress.XtraBars.BarButtonItem
    Private iUndo As DevExpress.XtraBars.BarButtonItem
    Private iToolEmailSelectAll As DevExpress.XtraBars.BarButtonItem
    Private iToolsInverseSelection As DevExpress.XtraBars.BarButtonItem
    Private iToolsSelectDuplicates As DevExpress.XtraBars.BarButtonItem
    Private iToolsDeleteSelected As DevExpress.XtraBars.BarButtonItem
    Private iToolsClearEmailList As DevExpress.XtraBars.BarButtonItem
    Private iToolsEnableTAbleEditing As DevExpress.XtraBars.BarCheckItem
    Private iToolFilterEditor As DevExpress.XtraBars.BarButtonItem
    Private iToolColumnChooser As DevExpress.XtraBars.BarButtonItem
    Private iBatchGroupName As DevExpress.XtraBars.BarEditItem
    Private iToolAddGroupBatchSelected As DevExpress.XtraBars.BarButtonItem
    Private iToolExtractEmailsFromFile As DevExpress.XtraBars.BarButtonItem
    Private iToolExtractEmailsFromDirectories As DevExpress.XtraBars.BarButtonItem
    Private iSaveAllAddressCSV As DevExpress.XtraBars.BarButtonItem
    Private iSaveSelectedAddressCSV As DevExpress.XtraBars.BarButtonItem
    Private iSaveXML As DevExpress.XtraBars.BarButtonItem
    Private iSaveHTML As DevExpress.XtraBars.BarButtonItem
    Private uSavePDF As DevExpress.XtraBars.BarButtonItem
    Private iSaveRTF As DevExpress.XtraBars.BarButtonItem
    Private iSaveXLS As DevExpress.XtraBars.BarButtonItem
    Private iSaveEmailAddreOnlyAll As DevExpress.XtraBars.BarButtonItem
    Private iSaveEmailAddreOnlySelected As DevExpress.XtraBars.BarButtonItem
    Private iSaveEmailAddreOnlyChecked As DevExpress.XtraBars.BarButtonItem
    Private iHelpTopics As DevExpress.XtraBars.BarButtonItem
    Private iHelpSupportRequest As DevExpress.XtraBars.BarButtonItem
    Private iHelpProductHomePage As DevExpress.XtraBars.BarButtonItem
    Private iHelpAboutUs As DevExpress.XtraBars.BarButtonItem
    Private xtraTabPageSearchEngine As DevExpress.XtraTab.XtraTabPage
    Private xtraTabPageStartURL As DevExpress.XtraTab.XtraTabPage
    Private label1 As System.Windows.Forms.Label
    Private label2 As System.Windows.Forms.Label
    Private label3 As System.Windows.Forms.Label
    Private label4 As System.Windows.Forms.Label
    Private label5 As System.Windows.Forms.Label
    Private label6 As System.Windows.Forms.Label
    Private label7 As System.Windows.Forms.Label
    Private label8 As System.Windows.Forms.Label
    Private label9 As System.Windows.Forms.Label
    Private label10 As System.Windows.Forms.Label
    Private label11 As System.Windows.Forms.Label
    Private label12 As System.Windows.Forms.Label
    Private label13 As System.Windows.Forms.Label
    Private label14 As System.Windows.Forms.Label
    Private label15 As System.Windows.Forms.Label
    Private label16 As System.Windows.Forms.Label
    Private hyperLinkEditKeywordIdeas As DevExpress.XtraEditors.HyperLinkEdit
    Private dataTableEmailAddress As System.Data.DataTable
    Private dataColumn1 As System.Data.DataColumn
    Private dataColumn2 As System.Data.DataColumn
    Private dataColumn3 As System.Data.DataColumn
    Private dataColumn4 As System.Data.DataColumn
    Private dataColumn5 As System.Data.DataColumn
    Private dataColumn6 As System.Data.DataColumn
    Private dataColumn7 As System.Data.DataColumn
    Private dataColumn8 As System.Data.DataColumn
    Private colColumnPageTitle As DevExpress.XtraGrid.Columns.GridColumn
    Private colColumnDateAdded As DevExpress.XtraGrid.Columns.GridColumn
    Private colColumnSource As DevExpress.XtraGrid.Columns.GridColumn
    Private groupControl1 As DevExpress.XtraEditors.GroupControl
End Class
