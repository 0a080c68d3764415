<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgSettings
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgSettings))
        Me.xtraTabControl1 = New DevExpress.XtraTab.XtraTabControl
        Me.xtraTabPage1 = New DevExpress.XtraTab.XtraTabPage
        Me.checkEditEnablWebPageVisitDelay = New DevExpress.XtraEditors.CheckEdit
        Me.groupBoxTimeOut = New System.Windows.Forms.GroupBox
        Me.label8 = New System.Windows.Forms.Label
        Me.label7 = New System.Windows.Forms.Label
        Me.txtCustomDelay = New DevExpress.XtraEditors.TextEdit
        Me.checkEditUseProxyServer = New DevExpress.XtraEditors.CheckEdit
        Me.groupBoxProxy = New System.Windows.Forms.GroupBox
        Me.label6 = New System.Windows.Forms.Label
        Me.label5 = New System.Windows.Forms.Label
        Me.label4 = New System.Windows.Forms.Label
        Me.label3 = New System.Windows.Forms.Label
        Me.label2 = New System.Windows.Forms.Label
        Me.label1 = New System.Windows.Forms.Label
        Me.txtPassword = New DevExpress.XtraEditors.TextEdit
        Me.txtConnection = New DevExpress.XtraEditors.TextEdit
        Me.txtProxyUserName = New DevExpress.XtraEditors.TextEdit
        Me.txtProxyPort = New DevExpress.XtraEditors.TextEdit
        Me.txtProxyServer = New DevExpress.XtraEditors.TextEdit
        Me.xtraTabPage2 = New DevExpress.XtraTab.XtraTabPage
        Me.btnEditWordorPhrase = New DevExpress.XtraEditors.SimpleButton
        Me.checkEditUsePhrase = New DevExpress.XtraEditors.CheckEdit
        Me.btnRemovePhrase = New DevExpress.XtraEditors.SimpleButton
        Me.btnAddPhrase = New DevExpress.XtraEditors.SimpleButton
        Me.groupBoxPhrase = New System.Windows.Forms.GroupBox
        Me.listEmailPhrase = New DevExpress.XtraEditors.ListBoxControl
        Me.xtraTabPage3 = New DevExpress.XtraTab.XtraTabPage
        Me.checkEditURLFilter = New DevExpress.XtraEditors.CheckEdit
        Me.groupBoxURLFilter = New System.Windows.Forms.GroupBox
        Me.listBoxControlDoNotUSeURL = New DevExpress.XtraEditors.ListBoxControl
        Me.listBoxControlUseURL = New DevExpress.XtraEditors.ListBoxControl
        Me.btnEditDotContainURL = New DevExpress.XtraEditors.SimpleButton
        Me.btnRemoveDoNotContainURL = New DevExpress.XtraEditors.SimpleButton
        Me.btnAddNotContainURL = New DevExpress.XtraEditors.SimpleButton
        Me.btnEditContainLink = New DevExpress.XtraEditors.SimpleButton
        Me.btnRemoveContainLink = New DevExpress.XtraEditors.SimpleButton
        Me.brnContainLink = New DevExpress.XtraEditors.SimpleButton
        Me.radioGroupSearchOptions = New DevExpress.XtraEditors.RadioGroup
        Me.xtraTabPage4 = New DevExpress.XtraTab.XtraTabPage
        Me.groupBox1 = New System.Windows.Forms.GroupBox
        Me.spinEditMaximunURLs = New DevExpress.XtraEditors.SpinEdit
        Me.txtSearchDuration = New DevExpress.XtraEditors.TextEdit
        Me.spinEditMaxThreads = New DevExpress.XtraEditors.SpinEdit
        Me.label12 = New System.Windows.Forms.Label
        Me.linkLabelUpgrade = New System.Windows.Forms.LinkLabel
        Me.lblProUpgradeMSG = New System.Windows.Forms.Label
        Me.label9 = New System.Windows.Forms.Label
        Me.label11 = New System.Windows.Forms.Label
        Me.label10 = New System.Windows.Forms.Label
        Me.xtraTabPage5 = New DevExpress.XtraTab.XtraTabPage
        Me.label14 = New System.Windows.Forms.Label
        Me.checkEditEnableAutoSave = New DevExpress.XtraEditors.CheckEdit
        Me.radioGroupAutoSaveFrequency = New DevExpress.XtraEditors.RadioGroup
        Me.label13 = New System.Windows.Forms.Label
        Me.xtraTabPage6 = New DevExpress.XtraTab.XtraTabPage
        Me.label16 = New System.Windows.Forms.Label
        Me.btnEditFindReplaceHTML = New DevExpress.XtraEditors.SimpleButton
        Me.btnDeleteFindReplaceHTML = New DevExpress.XtraEditors.SimpleButton
        Me.btnAddFindReplaceHTML = New DevExpress.XtraEditors.SimpleButton
        Me.listView1 = New System.Windows.Forms.ListView
        Me.columnHeaderHTMLSource = New System.Windows.Forms.ColumnHeader
        Me.columnHeaderReplaceBy = New System.Windows.Forms.ColumnHeader
        Me.checkEditCombineStrings = New DevExpress.XtraEditors.CheckEdit
        Me.checkEditTranslate64bit = New DevExpress.XtraEditors.CheckEdit
        Me.label15 = New System.Windows.Forms.Label
        Me.btnButton = New DevExpress.XtraEditors.SimpleButton
        Me.btnCancel = New DevExpress.XtraEditors.SimpleButton
        CType(Me.xtraTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.xtraTabControl1.SuspendLayout()
        Me.xtraTabPage1.SuspendLayout()
        CType(Me.checkEditEnablWebPageVisitDelay.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.groupBoxTimeOut.SuspendLayout()
        CType(Me.txtCustomDelay.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.checkEditUseProxyServer.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.groupBoxProxy.SuspendLayout()
        CType(Me.txtPassword.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtConnection.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtProxyUserName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtProxyPort.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtProxyServer.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.xtraTabPage2.SuspendLayout()
        CType(Me.checkEditUsePhrase.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.groupBoxPhrase.SuspendLayout()
        CType(Me.listEmailPhrase, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.xtraTabPage3.SuspendLayout()
        CType(Me.checkEditURLFilter.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.groupBoxURLFilter.SuspendLayout()
        CType(Me.listBoxControlDoNotUSeURL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.listBoxControlUseURL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.radioGroupSearchOptions.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.xtraTabPage4.SuspendLayout()
        Me.groupBox1.SuspendLayout()
        CType(Me.spinEditMaximunURLs.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSearchDuration.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spinEditMaxThreads.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.xtraTabPage5.SuspendLayout()
        CType(Me.checkEditEnableAutoSave.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.radioGroupAutoSaveFrequency.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.xtraTabPage6.SuspendLayout()
        CType(Me.checkEditCombineStrings.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.checkEditTranslate64bit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'xtraTabControl1
        '
        Me.xtraTabControl1.AccessibleDescription = Nothing
        Me.xtraTabControl1.AccessibleName = Nothing
        resources.ApplyResources(Me.xtraTabControl1, "xtraTabControl1")
        Me.xtraTabControl1.BackgroundImage = Nothing
        Me.xtraTabControl1.Font = Nothing
        Me.xtraTabControl1.Images = Nothing
        Me.xtraTabControl1.Name = "xtraTabControl1"
        Me.xtraTabControl1.SelectedTabPage = Me.xtraTabPage1
        Me.xtraTabControl1.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.xtraTabPage1, Me.xtraTabPage2, Me.xtraTabPage3, Me.xtraTabPage4, Me.xtraTabPage5, Me.xtraTabPage6})
        '
        'xtraTabPage1
        '
        Me.xtraTabPage1.AccessibleDescription = Nothing
        Me.xtraTabPage1.AccessibleName = Nothing
        Me.xtraTabPage1.Appearance.PageClient.BackColor = System.Drawing.SystemColors.Control
        Me.xtraTabPage1.Appearance.PageClient.Options.UseBackColor = True
        resources.ApplyResources(Me.xtraTabPage1, "xtraTabPage1")
        Me.xtraTabPage1.BackgroundImage = Nothing
        Me.xtraTabPage1.Controls.Add(Me.checkEditEnablWebPageVisitDelay)
        Me.xtraTabPage1.Controls.Add(Me.groupBoxTimeOut)
        Me.xtraTabPage1.Controls.Add(Me.checkEditUseProxyServer)
        Me.xtraTabPage1.Controls.Add(Me.groupBoxProxy)
        Me.xtraTabPage1.Font = Nothing
        Me.xtraTabPage1.Name = "xtraTabPage1"
        '
        'checkEditEnablWebPageVisitDelay
        '
        resources.ApplyResources(Me.checkEditEnablWebPageVisitDelay, "checkEditEnablWebPageVisitDelay")
        Me.checkEditEnablWebPageVisitDelay.BackgroundImage = Nothing
        Me.checkEditEnablWebPageVisitDelay.Name = "checkEditEnablWebPageVisitDelay"
        Me.checkEditEnablWebPageVisitDelay.Properties.AccessibleDescription = Nothing
        Me.checkEditEnablWebPageVisitDelay.Properties.AccessibleName = Nothing
        Me.checkEditEnablWebPageVisitDelay.Properties.AutoHeight = CType(resources.GetObject("checkEditEnablWebPageVisitDelay.Properties.AutoHeight"), Boolean)
        Me.checkEditEnablWebPageVisitDelay.Properties.Caption = resources.GetString("checkEditEnablWebPageVisitDelay.Properties.Caption")
        AddHandler Me.checkEditEnablWebPageVisitDelay.CheckedChanged, AddressOf Me.checkEditEnablWebPageVisitDelay_CheckedChanged
        '
        'groupBoxTimeOut
        '
        Me.groupBoxTimeOut.AccessibleDescription = Nothing
        Me.groupBoxTimeOut.AccessibleName = Nothing
        resources.ApplyResources(Me.groupBoxTimeOut, "groupBoxTimeOut")
        Me.groupBoxTimeOut.BackgroundImage = Nothing
        Me.groupBoxTimeOut.Controls.Add(Me.label8)
        Me.groupBoxTimeOut.Controls.Add(Me.label7)
        Me.groupBoxTimeOut.Controls.Add(Me.txtCustomDelay)
        Me.groupBoxTimeOut.Font = Nothing
        Me.groupBoxTimeOut.Name = "groupBoxTimeOut"
        Me.groupBoxTimeOut.TabStop = False
        '
        'label8
        '
        Me.label8.AccessibleDescription = Nothing
        Me.label8.AccessibleName = Nothing
        resources.ApplyResources(Me.label8, "label8")
        Me.label8.Font = Nothing
        Me.label8.Name = "label8"
        '
        'label7
        '
        Me.label7.AccessibleDescription = Nothing
        Me.label7.AccessibleName = Nothing
        resources.ApplyResources(Me.label7, "label7")
        Me.label7.Font = Nothing
        Me.label7.Name = "label7"
        '
        'txtCustomDelay
        '
        resources.ApplyResources(Me.txtCustomDelay, "txtCustomDelay")
        Me.txtCustomDelay.BackgroundImage = Nothing
        Me.txtCustomDelay.Name = "txtCustomDelay"
        Me.txtCustomDelay.Properties.AccessibleDescription = Nothing
        Me.txtCustomDelay.Properties.AccessibleName = Nothing
        Me.txtCustomDelay.Properties.AutoHeight = CType(resources.GetObject("txtCustomDelay.Properties.AutoHeight"), Boolean)
        Me.txtCustomDelay.Properties.Mask.AutoComplete = CType(resources.GetObject("txtCustomDelay.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.txtCustomDelay.Properties.Mask.BeepOnError = CType(resources.GetObject("txtCustomDelay.Properties.Mask.BeepOnError"), Boolean)
        Me.txtCustomDelay.Properties.Mask.EditMask = resources.GetString("txtCustomDelay.Properties.Mask.EditMask")
        Me.txtCustomDelay.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("txtCustomDelay.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.txtCustomDelay.Properties.Mask.MaskType = CType(resources.GetObject("txtCustomDelay.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.txtCustomDelay.Properties.Mask.PlaceHolder = CType(resources.GetObject("txtCustomDelay.Properties.Mask.PlaceHolder"), Char)
        Me.txtCustomDelay.Properties.Mask.SaveLiteral = CType(resources.GetObject("txtCustomDelay.Properties.Mask.SaveLiteral"), Boolean)
        Me.txtCustomDelay.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("txtCustomDelay.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.txtCustomDelay.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("txtCustomDelay.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        '
        'checkEditUseProxyServer
        '
        resources.ApplyResources(Me.checkEditUseProxyServer, "checkEditUseProxyServer")
        Me.checkEditUseProxyServer.BackgroundImage = Nothing
        Me.checkEditUseProxyServer.Name = "checkEditUseProxyServer"
        Me.checkEditUseProxyServer.Properties.AccessibleDescription = Nothing
        Me.checkEditUseProxyServer.Properties.AccessibleName = Nothing
        Me.checkEditUseProxyServer.Properties.AutoHeight = CType(resources.GetObject("checkEditUseProxyServer.Properties.AutoHeight"), Boolean)
        Me.checkEditUseProxyServer.Properties.Caption = resources.GetString("checkEditUseProxyServer.Properties.Caption")
        AddHandler Me.checkEditUseProxyServer.CheckedChanged, AddressOf Me.checkEditUseProxyServer_CheckedChanged
        '
        'groupBoxProxy
        '
        Me.groupBoxProxy.AccessibleDescription = Nothing
        Me.groupBoxProxy.AccessibleName = Nothing
        resources.ApplyResources(Me.groupBoxProxy, "groupBoxProxy")
        Me.groupBoxProxy.BackgroundImage = Nothing
        Me.groupBoxProxy.Controls.Add(Me.label6)
        Me.groupBoxProxy.Controls.Add(Me.label5)
        Me.groupBoxProxy.Controls.Add(Me.label4)
        Me.groupBoxProxy.Controls.Add(Me.label3)
        Me.groupBoxProxy.Controls.Add(Me.label2)
        Me.groupBoxProxy.Controls.Add(Me.label1)
        Me.groupBoxProxy.Controls.Add(Me.txtPassword)
        Me.groupBoxProxy.Controls.Add(Me.txtConnection)
        Me.groupBoxProxy.Controls.Add(Me.txtProxyUserName)
        Me.groupBoxProxy.Controls.Add(Me.txtProxyPort)
        Me.groupBoxProxy.Controls.Add(Me.txtProxyServer)
        Me.groupBoxProxy.Font = Nothing
        Me.groupBoxProxy.Name = "groupBoxProxy"
        Me.groupBoxProxy.TabStop = False
        '
        'label6
        '
        Me.label6.AccessibleDescription = Nothing
        Me.label6.AccessibleName = Nothing
        resources.ApplyResources(Me.label6, "label6")
        Me.label6.Font = Nothing
        Me.label6.Name = "label6"
        '
        'label5
        '
        Me.label5.AccessibleDescription = Nothing
        Me.label5.AccessibleName = Nothing
        resources.ApplyResources(Me.label5, "label5")
        Me.label5.Font = Nothing
        Me.label5.Name = "label5"
        '
        'label4
        '
        Me.label4.AccessibleDescription = Nothing
        Me.label4.AccessibleName = Nothing
        resources.ApplyResources(Me.label4, "label4")
        Me.label4.Font = Nothing
        Me.label4.Name = "label4"
        '
        'label3
        '
        Me.label3.AccessibleDescription = Nothing
        Me.label3.AccessibleName = Nothing
        resources.ApplyResources(Me.label3, "label3")
        Me.label3.Font = Nothing
        Me.label3.Name = "label3"
        '
        'label2
        '
        Me.label2.AccessibleDescription = Nothing
        Me.label2.AccessibleName = Nothing
        resources.ApplyResources(Me.label2, "label2")
        Me.label2.Font = Nothing
        Me.label2.Name = "label2"
        '
        'label1
        '
        Me.label1.AccessibleDescription = Nothing
        Me.label1.AccessibleName = Nothing
        resources.ApplyResources(Me.label1, "label1")
        Me.label1.Font = Nothing
        Me.label1.Name = "label1"
        '
        'txtPassword
        '
        resources.ApplyResources(Me.txtPassword, "txtPassword")
        Me.txtPassword.BackgroundImage = Nothing
        Me.txtPassword.EditValue = Nothing
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.Properties.AccessibleDescription = Nothing
        Me.txtPassword.Properties.AccessibleName = Nothing
        Me.txtPassword.Properties.AutoHeight = CType(resources.GetObject("txtPassword.Properties.AutoHeight"), Boolean)
        Me.txtPassword.Properties.Mask.AutoComplete = CType(resources.GetObject("txtPassword.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.txtPassword.Properties.Mask.BeepOnError = CType(resources.GetObject("txtPassword.Properties.Mask.BeepOnError"), Boolean)
        Me.txtPassword.Properties.Mask.EditMask = resources.GetString("txtPassword.Properties.Mask.EditMask")
        Me.txtPassword.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("txtPassword.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.txtPassword.Properties.Mask.MaskType = CType(resources.GetObject("txtPassword.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.txtPassword.Properties.Mask.PlaceHolder = CType(resources.GetObject("txtPassword.Properties.Mask.PlaceHolder"), Char)
        Me.txtPassword.Properties.Mask.SaveLiteral = CType(resources.GetObject("txtPassword.Properties.Mask.SaveLiteral"), Boolean)
        Me.txtPassword.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("txtPassword.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.txtPassword.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("txtPassword.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.txtPassword.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        '
        'txtConnection
        '
        resources.ApplyResources(Me.txtConnection, "txtConnection")
        Me.txtConnection.BackgroundImage = Nothing
        Me.txtConnection.EditValue = Nothing
        Me.txtConnection.Name = "txtConnection"
        Me.txtConnection.Properties.AccessibleDescription = Nothing
        Me.txtConnection.Properties.AccessibleName = Nothing
        Me.txtConnection.Properties.AutoHeight = CType(resources.GetObject("txtConnection.Properties.AutoHeight"), Boolean)
        Me.txtConnection.Properties.Mask.AutoComplete = CType(resources.GetObject("txtConnection.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.txtConnection.Properties.Mask.BeepOnError = CType(resources.GetObject("txtConnection.Properties.Mask.BeepOnError"), Boolean)
        Me.txtConnection.Properties.Mask.EditMask = resources.GetString("txtConnection.Properties.Mask.EditMask")
        Me.txtConnection.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("txtConnection.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.txtConnection.Properties.Mask.MaskType = CType(resources.GetObject("txtConnection.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.txtConnection.Properties.Mask.PlaceHolder = CType(resources.GetObject("txtConnection.Properties.Mask.PlaceHolder"), Char)
        Me.txtConnection.Properties.Mask.SaveLiteral = CType(resources.GetObject("txtConnection.Properties.Mask.SaveLiteral"), Boolean)
        Me.txtConnection.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("txtConnection.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.txtConnection.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("txtConnection.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        '
        'txtProxyUserName
        '
        resources.ApplyResources(Me.txtProxyUserName, "txtProxyUserName")
        Me.txtProxyUserName.BackgroundImage = Nothing
        Me.txtProxyUserName.EditValue = Nothing
        Me.txtProxyUserName.Name = "txtProxyUserName"
        Me.txtProxyUserName.Properties.AccessibleDescription = Nothing
        Me.txtProxyUserName.Properties.AccessibleName = Nothing
        Me.txtProxyUserName.Properties.AutoHeight = CType(resources.GetObject("txtProxyUserName.Properties.AutoHeight"), Boolean)
        Me.txtProxyUserName.Properties.Mask.AutoComplete = CType(resources.GetObject("txtProxyUserName.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.txtProxyUserName.Properties.Mask.BeepOnError = CType(resources.GetObject("txtProxyUserName.Properties.Mask.BeepOnError"), Boolean)
        Me.txtProxyUserName.Properties.Mask.EditMask = resources.GetString("txtProxyUserName.Properties.Mask.EditMask")
        Me.txtProxyUserName.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("txtProxyUserName.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.txtProxyUserName.Properties.Mask.MaskType = CType(resources.GetObject("txtProxyUserName.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.txtProxyUserName.Properties.Mask.PlaceHolder = CType(resources.GetObject("txtProxyUserName.Properties.Mask.PlaceHolder"), Char)
        Me.txtProxyUserName.Properties.Mask.SaveLiteral = CType(resources.GetObject("txtProxyUserName.Properties.Mask.SaveLiteral"), Boolean)
        Me.txtProxyUserName.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("txtProxyUserName.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.txtProxyUserName.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("txtProxyUserName.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        '
        'txtProxyPort
        '
        resources.ApplyResources(Me.txtProxyPort, "txtProxyPort")
        Me.txtProxyPort.BackgroundImage = Nothing
        Me.txtProxyPort.Name = "txtProxyPort"
        Me.txtProxyPort.Properties.AccessibleDescription = Nothing
        Me.txtProxyPort.Properties.AccessibleName = Nothing
        Me.txtProxyPort.Properties.AutoHeight = CType(resources.GetObject("txtProxyPort.Properties.AutoHeight"), Boolean)
        Me.txtProxyPort.Properties.Mask.AutoComplete = CType(resources.GetObject("txtProxyPort.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.txtProxyPort.Properties.Mask.BeepOnError = CType(resources.GetObject("txtProxyPort.Properties.Mask.BeepOnError"), Boolean)
        Me.txtProxyPort.Properties.Mask.EditMask = resources.GetString("txtProxyPort.Properties.Mask.EditMask")
        Me.txtProxyPort.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("txtProxyPort.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.txtProxyPort.Properties.Mask.MaskType = CType(resources.GetObject("txtProxyPort.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.txtProxyPort.Properties.Mask.PlaceHolder = CType(resources.GetObject("txtProxyPort.Properties.Mask.PlaceHolder"), Char)
        Me.txtProxyPort.Properties.Mask.SaveLiteral = CType(resources.GetObject("txtProxyPort.Properties.Mask.SaveLiteral"), Boolean)
        Me.txtProxyPort.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("txtProxyPort.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.txtProxyPort.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("txtProxyPort.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        '
        'txtProxyServer
        '
        resources.ApplyResources(Me.txtProxyServer, "txtProxyServer")
        Me.txtProxyServer.BackgroundImage = Nothing
        Me.txtProxyServer.EditValue = Nothing
        Me.txtProxyServer.Name = "txtProxyServer"
        Me.txtProxyServer.Properties.AccessibleDescription = Nothing
        Me.txtProxyServer.Properties.AccessibleName = Nothing
        Me.txtProxyServer.Properties.AutoHeight = CType(resources.GetObject("txtProxyServer.Properties.AutoHeight"), Boolean)
        Me.txtProxyServer.Properties.Mask.AutoComplete = CType(resources.GetObject("txtProxyServer.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.txtProxyServer.Properties.Mask.BeepOnError = CType(resources.GetObject("txtProxyServer.Properties.Mask.BeepOnError"), Boolean)
        Me.txtProxyServer.Properties.Mask.EditMask = resources.GetString("txtProxyServer.Properties.Mask.EditMask")
        Me.txtProxyServer.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("txtProxyServer.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.txtProxyServer.Properties.Mask.MaskType = CType(resources.GetObject("txtProxyServer.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.txtProxyServer.Properties.Mask.PlaceHolder = CType(resources.GetObject("txtProxyServer.Properties.Mask.PlaceHolder"), Char)
        Me.txtProxyServer.Properties.Mask.SaveLiteral = CType(resources.GetObject("txtProxyServer.Properties.Mask.SaveLiteral"), Boolean)
        Me.txtProxyServer.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("txtProxyServer.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.txtProxyServer.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("txtProxyServer.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        AddHandler Me.txtProxyServer.KeyDown, AddressOf Me.txtProxyServer_KeyDown
        '
        'xtraTabPage2
        '
        Me.xtraTabPage2.AccessibleDescription = Nothing
        Me.xtraTabPage2.AccessibleName = Nothing
        resources.ApplyResources(Me.xtraTabPage2, "xtraTabPage2")
        Me.xtraTabPage2.BackgroundImage = Nothing
        Me.xtraTabPage2.Controls.Add(Me.btnEditWordorPhrase)
        Me.xtraTabPage2.Controls.Add(Me.checkEditUsePhrase)
        Me.xtraTabPage2.Controls.Add(Me.btnRemovePhrase)
        Me.xtraTabPage2.Controls.Add(Me.btnAddPhrase)
        Me.xtraTabPage2.Controls.Add(Me.groupBoxPhrase)
        Me.xtraTabPage2.Font = Nothing
        Me.xtraTabPage2.Name = "xtraTabPage2"
        '
        'btnEditWordorPhrase
        '
        Me.btnEditWordorPhrase.AccessibleDescription = Nothing
        Me.btnEditWordorPhrase.AccessibleName = Nothing
        resources.ApplyResources(Me.btnEditWordorPhrase, "btnEditWordorPhrase")
        Me.btnEditWordorPhrase.BackgroundImage = Nothing
        Me.btnEditWordorPhrase.Name = "btnEditWordorPhrase"
        AddHandler Me.btnEditWordorPhrase.Click, AddressOf Me.btnEditWordorPhrase_Click
        '
        'checkEditUsePhrase
        '
        resources.ApplyResources(Me.checkEditUsePhrase, "checkEditUsePhrase")
        Me.checkEditUsePhrase.BackgroundImage = Nothing
        Me.checkEditUsePhrase.Name = "checkEditUsePhrase"
        Me.checkEditUsePhrase.Properties.AccessibleDescription = Nothing
        Me.checkEditUsePhrase.Properties.AccessibleName = Nothing
        Me.checkEditUsePhrase.Properties.AutoHeight = CType(resources.GetObject("checkEditUsePhrase.Properties.AutoHeight"), Boolean)
        Me.checkEditUsePhrase.Properties.Caption = resources.GetString("checkEditUsePhrase.Properties.Caption")
        AddHandler Me.checkEditUsePhrase.CheckedChanged, AddressOf Me.checkEditUsePhrase_CheckedChanged
        '
        'btnRemovePhrase
        '
        Me.btnRemovePhrase.AccessibleDescription = Nothing
        Me.btnRemovePhrase.AccessibleName = Nothing
        resources.ApplyResources(Me.btnRemovePhrase, "btnRemovePhrase")
        Me.btnRemovePhrase.BackgroundImage = Nothing
        Me.btnRemovePhrase.Name = "btnRemovePhrase"
        AddHandler Me.btnRemovePhrase.Click, AddressOf Me.btnRemovePhrase_Click
        '
        'btnAddPhrase
        '
        Me.btnAddPhrase.AccessibleDescription = Nothing
        Me.btnAddPhrase.AccessibleName = Nothing
        resources.ApplyResources(Me.btnAddPhrase, "btnAddPhrase")
        Me.btnAddPhrase.BackgroundImage = Nothing
        Me.btnAddPhrase.Name = "btnAddPhrase"
        AddHandler Me.btnAddPhrase.Click, AddressOf Me.btnAddPhrase_Click
        '
        'groupBoxPhrase
        '
        Me.groupBoxPhrase.AccessibleDescription = Nothing
        Me.groupBoxPhrase.AccessibleName = Nothing
        resources.ApplyResources(Me.groupBoxPhrase, "groupBoxPhrase")
        Me.groupBoxPhrase.BackgroundImage = Nothing
        Me.groupBoxPhrase.Controls.Add(Me.listEmailPhrase)
        Me.groupBoxPhrase.Font = Nothing
        Me.groupBoxPhrase.Name = "groupBoxPhrase"
        Me.groupBoxPhrase.TabStop = False
        '
        'listEmailPhrase
        '
        Me.listEmailPhrase.AccessibleDescription = Nothing
        Me.listEmailPhrase.AccessibleName = Nothing
        resources.ApplyResources(Me.listEmailPhrase, "listEmailPhrase")
        Me.listEmailPhrase.BackgroundImage = Nothing
        Me.listEmailPhrase.Name = "listEmailPhrase"
        Me.listEmailPhrase.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        AddHandler Me.listEmailPhrase.DoubleClick, AddressOf Me.listEmailPhrase_DoubleClick
        AddHandler Me.listEmailPhrase.KeyDown, AddressOf Me.listEmailPhrase_KeyDown
        '
        'xtraTabPage3
        '
        Me.xtraTabPage3.AccessibleDescription = Nothing
        Me.xtraTabPage3.AccessibleName = Nothing
        resources.ApplyResources(Me.xtraTabPage3, "xtraTabPage3")
        Me.xtraTabPage3.BackgroundImage = Nothing
        Me.xtraTabPage3.Controls.Add(Me.checkEditURLFilter)
        Me.xtraTabPage3.Controls.Add(Me.groupBoxURLFilter)
        Me.xtraTabPage3.Font = Nothing
        Me.xtraTabPage3.Name = "xtraTabPage3"
        '
        'checkEditURLFilter
        '
        resources.ApplyResources(Me.checkEditURLFilter, "checkEditURLFilter")
        Me.checkEditURLFilter.BackgroundImage = Nothing
        Me.checkEditURLFilter.Name = "checkEditURLFilter"
        Me.checkEditURLFilter.Properties.AccessibleDescription = Nothing
        Me.checkEditURLFilter.Properties.AccessibleName = Nothing
        Me.checkEditURLFilter.Properties.AutoHeight = CType(resources.GetObject("checkEditURLFilter.Properties.AutoHeight"), Boolean)
        Me.checkEditURLFilter.Properties.Caption = resources.GetString("checkEditURLFilter.Properties.Caption")
        AddHandler Me.checkEditURLFilter.CheckedChanged, AddressOf Me.checkEditURLFilter_CheckedChanged
        '
        'groupBoxURLFilter
        '
        Me.groupBoxURLFilter.AccessibleDescription = Nothing
        Me.groupBoxURLFilter.AccessibleName = Nothing
        resources.ApplyResources(Me.groupBoxURLFilter, "groupBoxURLFilter")
        Me.groupBoxURLFilter.BackgroundImage = Nothing
        Me.groupBoxURLFilter.Controls.Add(Me.listBoxControlDoNotUSeURL)
        Me.groupBoxURLFilter.Controls.Add(Me.listBoxControlUseURL)
        Me.groupBoxURLFilter.Controls.Add(Me.btnEditDotContainURL)
        Me.groupBoxURLFilter.Controls.Add(Me.btnRemoveDoNotContainURL)
        Me.groupBoxURLFilter.Controls.Add(Me.btnAddNotContainURL)
        Me.groupBoxURLFilter.Controls.Add(Me.btnEditContainLink)
        Me.groupBoxURLFilter.Controls.Add(Me.btnRemoveContainLink)
        Me.groupBoxURLFilter.Controls.Add(Me.brnContainLink)
        Me.groupBoxURLFilter.Controls.Add(Me.radioGroupSearchOptions)
        Me.groupBoxURLFilter.Font = Nothing
        Me.groupBoxURLFilter.Name = "groupBoxURLFilter"
        Me.groupBoxURLFilter.TabStop = False
        '
        'listBoxControlDoNotUSeURL
        '
        Me.listBoxControlDoNotUSeURL.AccessibleDescription = Nothing
        Me.listBoxControlDoNotUSeURL.AccessibleName = Nothing
        resources.ApplyResources(Me.listBoxControlDoNotUSeURL, "listBoxControlDoNotUSeURL")
        Me.listBoxControlDoNotUSeURL.BackgroundImage = Nothing
        Me.listBoxControlDoNotUSeURL.Name = "listBoxControlDoNotUSeURL"
        '
        'listBoxControlUseURL
        '
        Me.listBoxControlUseURL.AccessibleDescription = Nothing
        Me.listBoxControlUseURL.AccessibleName = Nothing
        resources.ApplyResources(Me.listBoxControlUseURL, "listBoxControlUseURL")
        Me.listBoxControlUseURL.BackgroundImage = Nothing
        Me.listBoxControlUseURL.Name = "listBoxControlUseURL"
        '
        'btnEditDotContainURL
        '
        Me.btnEditDotContainURL.AccessibleDescription = Nothing
        Me.btnEditDotContainURL.AccessibleName = Nothing
        resources.ApplyResources(Me.btnEditDotContainURL, "btnEditDotContainURL")
        Me.btnEditDotContainURL.BackgroundImage = Nothing
        Me.btnEditDotContainURL.Name = "btnEditDotContainURL"
        AddHandler Me.btnEditDotContainURL.Click, AddressOf Me.btnEditDotContainURL_Click
        '
        'btnRemoveDoNotContainURL
        '
        Me.btnRemoveDoNotContainURL.AccessibleDescription = Nothing
        Me.btnRemoveDoNotContainURL.AccessibleName = Nothing
        resources.ApplyResources(Me.btnRemoveDoNotContainURL, "btnRemoveDoNotContainURL")
        Me.btnRemoveDoNotContainURL.BackgroundImage = Nothing
        Me.btnRemoveDoNotContainURL.Name = "btnRemoveDoNotContainURL"
        AddHandler Me.btnRemoveDoNotContainURL.Click, AddressOf Me.btnRemoveDoNotContainURL_Click
        '
        'btnAddNotContainURL
        '
        Me.btnAddNotContainURL.AccessibleDescription = Nothing
        Me.btnAddNotContainURL.AccessibleName = Nothing
        resources.ApplyResources(Me.btnAddNotContainURL, "btnAddNotContainURL")
        Me.btnAddNotContainURL.BackgroundImage = Nothing
        Me.btnAddNotContainURL.Name = "btnAddNotContainURL"
        AddHandler Me.btnAddNotContainURL.Click, AddressOf Me.btnAddNotContainURL_Click
        '
        'btnEditContainLink
        '
        Me.btnEditContainLink.AccessibleDescription = Nothing
        Me.btnEditContainLink.AccessibleName = Nothing
        resources.ApplyResources(Me.btnEditContainLink, "btnEditContainLink")
        Me.btnEditContainLink.BackgroundImage = Nothing
        Me.btnEditContainLink.Name = "btnEditContainLink"
        AddHandler Me.btnEditContainLink.Click, AddressOf Me.btnEditContainLink_Click
        '
        'btnRemoveContainLink
        '
        Me.btnRemoveContainLink.AccessibleDescription = Nothing
        Me.btnRemoveContainLink.AccessibleName = Nothing
        resources.ApplyResources(Me.btnRemoveContainLink, "btnRemoveContainLink")
        Me.btnRemoveContainLink.BackgroundImage = Nothing
        Me.btnRemoveContainLink.Name = "btnRemoveContainLink"
        AddHandler Me.btnRemoveContainLink.Click, AddressOf Me.btnRemoveContainLink_Click
        '
        'brnContainLink
        '
        Me.brnContainLink.AccessibleDescription = Nothing
        Me.brnContainLink.AccessibleName = Nothing
        resources.ApplyResources(Me.brnContainLink, "brnContainLink")
        Me.brnContainLink.BackgroundImage = Nothing
        Me.brnContainLink.Name = "brnContainLink"
        AddHandler Me.brnContainLink.Click, AddressOf Me.brnContainLink_Click
        '
        'radioGroupSearchOptions
        '
        resources.ApplyResources(Me.radioGroupSearchOptions, "radioGroupSearchOptions")
        Me.radioGroupSearchOptions.BackgroundImage = Nothing
        Me.radioGroupSearchOptions.EditValue = Nothing
        Me.radioGroupSearchOptions.Name = "radioGroupSearchOptions"
        Me.radioGroupSearchOptions.Properties.AccessibleDescription = Nothing
        Me.radioGroupSearchOptions.Properties.AccessibleName = Nothing
        Me.radioGroupSearchOptions.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.radioGroupSearchOptions.Properties.Appearance.Options.UseBackColor = True
        Me.radioGroupSearchOptions.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.radioGroupSearchOptions.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(Nothing, resources.GetString("radioGroupSearchOptions.Properties.Items")), New DevExpress.XtraEditors.Controls.RadioGroupItem(Nothing, resources.GetString("radioGroupSearchOptions.Properties.Items1"))})
        '
        'xtraTabPage4
        '
        Me.xtraTabPage4.AccessibleDescription = Nothing
        Me.xtraTabPage4.AccessibleName = Nothing
        resources.ApplyResources(Me.xtraTabPage4, "xtraTabPage4")
        Me.xtraTabPage4.BackgroundImage = Nothing
        Me.xtraTabPage4.Controls.Add(Me.groupBox1)
        Me.xtraTabPage4.Font = Nothing
        Me.xtraTabPage4.Name = "xtraTabPage4"
        '
        'groupBox1
        '
        Me.groupBox1.AccessibleDescription = Nothing
        Me.groupBox1.AccessibleName = Nothing
        resources.ApplyResources(Me.groupBox1, "groupBox1")
        Me.groupBox1.BackgroundImage = Nothing
        Me.groupBox1.Controls.Add(Me.spinEditMaximunURLs)
        Me.groupBox1.Controls.Add(Me.txtSearchDuration)
        Me.groupBox1.Controls.Add(Me.spinEditMaxThreads)
        Me.groupBox1.Controls.Add(Me.label12)
        Me.groupBox1.Controls.Add(Me.linkLabelUpgrade)
        Me.groupBox1.Controls.Add(Me.lblProUpgradeMSG)
        Me.groupBox1.Controls.Add(Me.label9)
        Me.groupBox1.Controls.Add(Me.label11)
        Me.groupBox1.Controls.Add(Me.label10)
        Me.groupBox1.Font = Nothing
        Me.groupBox1.Name = "groupBox1"
        Me.groupBox1.TabStop = False
        '
        'spinEditMaximunURLs
        '
        resources.ApplyResources(Me.spinEditMaximunURLs, "spinEditMaximunURLs")
        Me.spinEditMaximunURLs.BackgroundImage = Nothing
        Me.spinEditMaximunURLs.Name = "spinEditMaximunURLs"
        Me.spinEditMaximunURLs.Properties.AccessibleDescription = Nothing
        Me.spinEditMaximunURLs.Properties.AccessibleName = Nothing
        Me.spinEditMaximunURLs.Properties.AutoHeight = CType(resources.GetObject("spinEditMaximunURLs.Properties.AutoHeight"), Boolean)
        Me.spinEditMaximunURLs.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.spinEditMaximunURLs.Properties.Mask.AutoComplete = CType(resources.GetObject("spinEditMaximunURLs.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.spinEditMaximunURLs.Properties.Mask.BeepOnError = CType(resources.GetObject("spinEditMaximunURLs.Properties.Mask.BeepOnError"), Boolean)
        Me.spinEditMaximunURLs.Properties.Mask.EditMask = resources.GetString("spinEditMaximunURLs.Properties.Mask.EditMask")
        Me.spinEditMaximunURLs.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("spinEditMaximunURLs.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.spinEditMaximunURLs.Properties.Mask.MaskType = CType(resources.GetObject("spinEditMaximunURLs.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.spinEditMaximunURLs.Properties.Mask.PlaceHolder = CType(resources.GetObject("spinEditMaximunURLs.Properties.Mask.PlaceHolder"), Char)
        Me.spinEditMaximunURLs.Properties.Mask.SaveLiteral = CType(resources.GetObject("spinEditMaximunURLs.Properties.Mask.SaveLiteral"), Boolean)
        Me.spinEditMaximunURLs.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("spinEditMaximunURLs.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.spinEditMaximunURLs.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("spinEditMaximunURLs.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.spinEditMaximunURLs.Properties.MaxValue = New Decimal(New Integer() {1215752191, 23, 0, 0})
        Me.spinEditMaximunURLs.Properties.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'txtSearchDuration
        '
        resources.ApplyResources(Me.txtSearchDuration, "txtSearchDuration")
        Me.txtSearchDuration.BackgroundImage = Nothing
        Me.txtSearchDuration.Name = "txtSearchDuration"
        Me.txtSearchDuration.Properties.AccessibleDescription = Nothing
        Me.txtSearchDuration.Properties.AccessibleName = Nothing
        Me.txtSearchDuration.Properties.AutoHeight = CType(resources.GetObject("txtSearchDuration.Properties.AutoHeight"), Boolean)
        Me.txtSearchDuration.Properties.Mask.AutoComplete = CType(resources.GetObject("txtSearchDuration.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.txtSearchDuration.Properties.Mask.BeepOnError = CType(resources.GetObject("txtSearchDuration.Properties.Mask.BeepOnError"), Boolean)
        Me.txtSearchDuration.Properties.Mask.EditMask = resources.GetString("txtSearchDuration.Properties.Mask.EditMask")
        Me.txtSearchDuration.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("txtSearchDuration.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.txtSearchDuration.Properties.Mask.MaskType = CType(resources.GetObject("txtSearchDuration.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.txtSearchDuration.Properties.Mask.PlaceHolder = CType(resources.GetObject("txtSearchDuration.Properties.Mask.PlaceHolder"), Char)
        Me.txtSearchDuration.Properties.Mask.SaveLiteral = CType(resources.GetObject("txtSearchDuration.Properties.Mask.SaveLiteral"), Boolean)
        Me.txtSearchDuration.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("txtSearchDuration.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.txtSearchDuration.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("txtSearchDuration.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        '
        'spinEditMaxThreads
        '
        resources.ApplyResources(Me.spinEditMaxThreads, "spinEditMaxThreads")
        Me.spinEditMaxThreads.BackgroundImage = Nothing
        Me.spinEditMaxThreads.Name = "spinEditMaxThreads"
        Me.spinEditMaxThreads.Properties.AccessibleDescription = Nothing
        Me.spinEditMaxThreads.Properties.AccessibleName = Nothing
        Me.spinEditMaxThreads.Properties.AutoHeight = CType(resources.GetObject("spinEditMaxThreads.Properties.AutoHeight"), Boolean)
        Me.spinEditMaxThreads.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.spinEditMaxThreads.Properties.Mask.AutoComplete = CType(resources.GetObject("spinEditMaxThreads.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.spinEditMaxThreads.Properties.Mask.BeepOnError = CType(resources.GetObject("spinEditMaxThreads.Properties.Mask.BeepOnError"), Boolean)
        Me.spinEditMaxThreads.Properties.Mask.EditMask = resources.GetString("spinEditMaxThreads.Properties.Mask.EditMask")
        Me.spinEditMaxThreads.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("spinEditMaxThreads.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.spinEditMaxThreads.Properties.Mask.MaskType = CType(resources.GetObject("spinEditMaxThreads.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.spinEditMaxThreads.Properties.Mask.PlaceHolder = CType(resources.GetObject("spinEditMaxThreads.Properties.Mask.PlaceHolder"), Char)
        Me.spinEditMaxThreads.Properties.Mask.SaveLiteral = CType(resources.GetObject("spinEditMaxThreads.Properties.Mask.SaveLiteral"), Boolean)
        Me.spinEditMaxThreads.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("spinEditMaxThreads.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.spinEditMaxThreads.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("spinEditMaxThreads.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.spinEditMaxThreads.Properties.MaxValue = New Decimal(New Integer() {512, 0, 0, 0})
        Me.spinEditMaxThreads.Properties.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'label12
        '
        Me.label12.AccessibleDescription = Nothing
        Me.label12.AccessibleName = Nothing
        resources.ApplyResources(Me.label12, "label12")
        Me.label12.Font = Nothing
        Me.label12.Name = "label12"
        '
        'linkLabelUpgrade
        '
        Me.linkLabelUpgrade.AccessibleDescription = Nothing
        Me.linkLabelUpgrade.AccessibleName = Nothing
        resources.ApplyResources(Me.linkLabelUpgrade, "linkLabelUpgrade")
        Me.linkLabelUpgrade.Font = Nothing
        Me.linkLabelUpgrade.Name = "linkLabelUpgrade"
        Me.linkLabelUpgrade.TabStop = True
        AddHandler Me.linkLabelUpgrade.LinkClicked, AddressOf Me.linkLabelUpgrade_LinkClicked
        '
        'lblProUpgradeMSG
        '
        Me.lblProUpgradeMSG.AccessibleDescription = Nothing
        Me.lblProUpgradeMSG.AccessibleName = Nothing
        resources.ApplyResources(Me.lblProUpgradeMSG, "lblProUpgradeMSG")
        Me.lblProUpgradeMSG.Font = Nothing
        Me.lblProUpgradeMSG.Name = "lblProUpgradeMSG"
        '
        'label9
        '
        Me.label9.AccessibleDescription = Nothing
        Me.label9.AccessibleName = Nothing
        resources.ApplyResources(Me.label9, "label9")
        Me.label9.Font = Nothing
        Me.label9.Name = "label9"
        '
        'label11
        '
        Me.label11.AccessibleDescription = Nothing
        Me.label11.AccessibleName = Nothing
        resources.ApplyResources(Me.label11, "label11")
        Me.label11.Font = Nothing
        Me.label11.Name = "label11"
        '
        'label10
        '
        Me.label10.AccessibleDescription = Nothing
        Me.label10.AccessibleName = Nothing
        resources.ApplyResources(Me.label10, "label10")
        Me.label10.Font = Nothing
        Me.label10.Name = "label10"
        '
        'xtraTabPage5
        '
        Me.xtraTabPage5.AccessibleDescription = Nothing
        Me.xtraTabPage5.AccessibleName = Nothing
        resources.ApplyResources(Me.xtraTabPage5, "xtraTabPage5")
        Me.xtraTabPage5.BackgroundImage = Nothing
        Me.xtraTabPage5.Controls.Add(Me.label14)
        Me.xtraTabPage5.Controls.Add(Me.checkEditEnableAutoSave)
        Me.xtraTabPage5.Controls.Add(Me.radioGroupAutoSaveFrequency)
        Me.xtraTabPage5.Controls.Add(Me.label13)
        Me.xtraTabPage5.Font = Nothing
        Me.xtraTabPage5.Name = "xtraTabPage5"
        '
        'label14
        '
        Me.label14.AccessibleDescription = Nothing
        Me.label14.AccessibleName = Nothing
        resources.ApplyResources(Me.label14, "label14")
        Me.label14.Font = Nothing
        Me.label14.Name = "label14"
        '
        'checkEditEnableAutoSave
        '
        resources.ApplyResources(Me.checkEditEnableAutoSave, "checkEditEnableAutoSave")
        Me.checkEditEnableAutoSave.BackgroundImage = Nothing
        Me.checkEditEnableAutoSave.Name = "checkEditEnableAutoSave"
        Me.checkEditEnableAutoSave.Properties.AccessibleDescription = Nothing
        Me.checkEditEnableAutoSave.Properties.AccessibleName = Nothing
        Me.checkEditEnableAutoSave.Properties.AutoHeight = CType(resources.GetObject("checkEditEnableAutoSave.Properties.AutoHeight"), Boolean)
        Me.checkEditEnableAutoSave.Properties.Caption = resources.GetString("checkEditEnableAutoSave.Properties.Caption")
        '
        'radioGroupAutoSaveFrequency
        '
        resources.ApplyResources(Me.radioGroupAutoSaveFrequency, "radioGroupAutoSaveFrequency")
        Me.radioGroupAutoSaveFrequency.BackgroundImage = Nothing
        Me.radioGroupAutoSaveFrequency.EditValue = Nothing
        Me.radioGroupAutoSaveFrequency.Name = "radioGroupAutoSaveFrequency"
        Me.radioGroupAutoSaveFrequency.Properties.AccessibleDescription = Nothing
        Me.radioGroupAutoSaveFrequency.Properties.AccessibleName = Nothing
        Me.radioGroupAutoSaveFrequency.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.radioGroupAutoSaveFrequency.Properties.Appearance.Options.UseBackColor = True
        Me.radioGroupAutoSaveFrequency.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.radioGroupAutoSaveFrequency.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(Nothing, resources.GetString("radioGroupAutoSaveFrequency.Properties.Items")), New DevExpress.XtraEditors.Controls.RadioGroupItem(Nothing, resources.GetString("radioGroupAutoSaveFrequency.Properties.Items1")), New DevExpress.XtraEditors.Controls.RadioGroupItem(Nothing, resources.GetString("radioGroupAutoSaveFrequency.Properties.Items2")), New DevExpress.XtraEditors.Controls.RadioGroupItem(Nothing, resources.GetString("radioGroupAutoSaveFrequency.Properties.Items3")), New DevExpress.XtraEditors.Controls.RadioGroupItem(Nothing, resources.GetString("radioGroupAutoSaveFrequency.Properties.Items4")), New DevExpress.XtraEditors.Controls.RadioGroupItem(Nothing, resources.GetString("radioGroupAutoSaveFrequency.Properties.Items5"))})
        '
        'label13
        '
        Me.label13.AccessibleDescription = Nothing
        Me.label13.AccessibleName = Nothing
        resources.ApplyResources(Me.label13, "label13")
        Me.label13.Font = Nothing
        Me.label13.Name = "label13"
        '
        'xtraTabPage6
        '
        Me.xtraTabPage6.AccessibleDescription = Nothing
        Me.xtraTabPage6.AccessibleName = Nothing
        resources.ApplyResources(Me.xtraTabPage6, "xtraTabPage6")
        Me.xtraTabPage6.BackgroundImage = Nothing
        Me.xtraTabPage6.Controls.Add(Me.label16)
        Me.xtraTabPage6.Controls.Add(Me.btnEditFindReplaceHTML)
        Me.xtraTabPage6.Controls.Add(Me.btnDeleteFindReplaceHTML)
        Me.xtraTabPage6.Controls.Add(Me.btnAddFindReplaceHTML)
        Me.xtraTabPage6.Controls.Add(Me.listView1)
        Me.xtraTabPage6.Controls.Add(Me.checkEditCombineStrings)
        Me.xtraTabPage6.Controls.Add(Me.checkEditTranslate64bit)
        Me.xtraTabPage6.Controls.Add(Me.label15)
        Me.xtraTabPage6.Font = Nothing
        Me.xtraTabPage6.Name = "xtraTabPage6"
        '
        'label16
        '
        Me.label16.AccessibleDescription = Nothing
        Me.label16.AccessibleName = Nothing
        resources.ApplyResources(Me.label16, "label16")
        Me.label16.Font = Nothing
        Me.label16.Name = "label16"
        '
        'btnEditFindReplaceHTML
        '
        Me.btnEditFindReplaceHTML.AccessibleDescription = Nothing
        Me.btnEditFindReplaceHTML.AccessibleName = Nothing
        resources.ApplyResources(Me.btnEditFindReplaceHTML, "btnEditFindReplaceHTML")
        Me.btnEditFindReplaceHTML.BackgroundImage = Nothing
        Me.btnEditFindReplaceHTML.Name = "btnEditFindReplaceHTML"
        AddHandler Me.btnEditFindReplaceHTML.Click, AddressOf Me.btnEditFindReplaceHTML_Click
        '
        'btnDeleteFindReplaceHTML
        '
        Me.btnDeleteFindReplaceHTML.AccessibleDescription = Nothing
        Me.btnDeleteFindReplaceHTML.AccessibleName = Nothing
        resources.ApplyResources(Me.btnDeleteFindReplaceHTML, "btnDeleteFindReplaceHTML")
        Me.btnDeleteFindReplaceHTML.BackgroundImage = Nothing
        Me.btnDeleteFindReplaceHTML.Name = "btnDeleteFindReplaceHTML"
        AddHandler Me.btnDeleteFindReplaceHTML.Click, AddressOf Me.btnDeleteFindReplaceHTML_Click
        '
        'btnAddFindReplaceHTML
        '
        Me.btnAddFindReplaceHTML.AccessibleDescription = Nothing
        Me.btnAddFindReplaceHTML.AccessibleName = Nothing
        resources.ApplyResources(Me.btnAddFindReplaceHTML, "btnAddFindReplaceHTML")
        Me.btnAddFindReplaceHTML.BackgroundImage = Nothing
        Me.btnAddFindReplaceHTML.Name = "btnAddFindReplaceHTML"
        AddHandler Me.btnAddFindReplaceHTML.Click, AddressOf Me.btnAddFindReplaceHTML_Click
        '
        'listView1
        '
        Me.listView1.AccessibleDescription = Nothing
        Me.listView1.AccessibleName = Nothing
        resources.ApplyResources(Me.listView1, "listView1")
        Me.listView1.BackgroundImage = Nothing
        Me.listView1.CheckBoxes = True
        Me.listView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.columnHeaderHTMLSource, Me.columnHeaderReplaceBy})
        Me.listView1.Font = Nothing
        Me.listView1.GridLines = True
        Me.listView1.Name = "listView1"
        Me.listView1.UseCompatibleStateImageBehavior = False
        Me.listView1.View = System.Windows.Forms.View.Details
        AddHandler Me.listView1.KeyDown, AddressOf Me.listView1_KeyDown
        '
        'columnHeaderHTMLSource
        '
        resources.ApplyResources(Me.columnHeaderHTMLSource, "columnHeaderHTMLSource")
        '
        'columnHeaderReplaceBy
        '
        resources.ApplyResources(Me.columnHeaderReplaceBy, "columnHeaderReplaceBy")
        '
        'checkEditCombineStrings
        '
        resources.ApplyResources(Me.checkEditCombineStrings, "checkEditCombineStrings")
        Me.checkEditCombineStrings.BackgroundImage = Nothing
        Me.checkEditCombineStrings.Name = "checkEditCombineStrings"
        Me.checkEditCombineStrings.Properties.AccessibleDescription = Nothing
        Me.checkEditCombineStrings.Properties.AccessibleName = Nothing
        Me.checkEditCombineStrings.Properties.AutoHeight = CType(resources.GetObject("checkEditCombineStrings.Properties.AutoHeight"), Boolean)
        Me.checkEditCombineStrings.Properties.Caption = resources.GetString("checkEditCombineStrings.Properties.Caption")
        '
        'checkEditTranslate64bit
        '
        resources.ApplyResources(Me.checkEditTranslate64bit, "checkEditTranslate64bit")
        Me.checkEditTranslate64bit.BackgroundImage = Nothing
        Me.checkEditTranslate64bit.Name = "checkEditTranslate64bit"
        Me.checkEditTranslate64bit.Properties.AccessibleDescription = Nothing
        Me.checkEditTranslate64bit.Properties.AccessibleName = Nothing
        Me.checkEditTranslate64bit.Properties.AutoHeight = CType(resources.GetObject("checkEditTranslate64bit.Properties.AutoHeight"), Boolean)
        Me.checkEditTranslate64bit.Properties.Caption = resources.GetString("checkEditTranslate64bit.Properties.Caption")
        '
        'label15
        '
        Me.label15.AccessibleDescription = Nothing
        Me.label15.AccessibleName = Nothing
        resources.ApplyResources(Me.label15, "label15")
        Me.label15.Font = Nothing
        Me.label15.Name = "label15"
        '
        'btnButton
        '
        Me.btnButton.AccessibleDescription = Nothing
        Me.btnButton.AccessibleName = Nothing
        resources.ApplyResources(Me.btnButton, "btnButton")
        Me.btnButton.BackgroundImage = Nothing
        Me.btnButton.Name = "btnButton"
        AddHandler Me.btnButton.Click, AddressOf Me.btnButton_Click
        '
        'btnCancel
        '
        Me.btnCancel.AccessibleDescription = Nothing
        Me.btnCancel.AccessibleName = Nothing
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.BackgroundImage = Nothing
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Name = "btnCancel"
        '
        'dlgSettings
        '
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = Nothing
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnButton)
        Me.Controls.Add(Me.xtraTabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = Nothing
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgSettings"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        AddHandler Me.Load, AddressOf Me.dlgSettings_Load
        CType(Me.xtraTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xtraTabControl1.ResumeLayout(False)
        Me.xtraTabPage1.ResumeLayout(False)
        CType(Me.checkEditEnablWebPageVisitDelay.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.groupBoxTimeOut.ResumeLayout(False)
        Me.groupBoxTimeOut.PerformLayout()
        CType(Me.txtCustomDelay.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.checkEditUseProxyServer.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.groupBoxProxy.ResumeLayout(False)
        Me.groupBoxProxy.PerformLayout()
        CType(Me.txtPassword.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtConnection.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtProxyUserName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtProxyPort.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtProxyServer.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xtraTabPage2.ResumeLayout(False)
        CType(Me.checkEditUsePhrase.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.groupBoxPhrase.ResumeLayout(False)
        CType(Me.listEmailPhrase, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xtraTabPage3.ResumeLayout(False)
        CType(Me.checkEditURLFilter.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.groupBoxURLFilter.ResumeLayout(False)
        CType(Me.listBoxControlDoNotUSeURL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.listBoxControlUseURL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.radioGroupSearchOptions.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xtraTabPage4.ResumeLayout(False)
        Me.groupBox1.ResumeLayout(False)
        Me.groupBox1.PerformLayout()
        CType(Me.spinEditMaximunURLs.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSearchDuration.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spinEditMaxThreads.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xtraTabPage5.ResumeLayout(False)
        CType(Me.checkEditEnableAutoSave.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.radioGroupAutoSaveFrequency.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xtraTabPage6.ResumeLayout(False)
        CType(Me.checkEditCombineStrings.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.checkEditTranslate64bit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Private xtraTabControl1 As DevExpress.XtraTab.XtraTabControl
    Private xtraTabPage1 As DevExpress.XtraTab.XtraTabPage
    Private xtraTabPage2 As DevExpress.XtraTab.XtraTabPage
    Private btnButton As DevExpress.XtraEditors.SimpleButton
    Private btnCancel As DevExpress.XtraEditors.SimpleButton
    Private checkEditUseProxyServer As DevExpress.XtraEditors.CheckEdit
    Private groupBoxProxy As System.Windows.Forms.GroupBox
    Private label5 As System.Windows.Forms.Label
    Private label4 As System.Windows.Forms.Label
    Private label3 As System.Windows.Forms.Label
    Private label2 As System.Windows.Forms.Label
    Private label1 As System.Windows.Forms.Label
    Private txtPassword As DevExpress.XtraEditors.TextEdit
    Private txtConnection As DevExpress.XtraEditors.TextEdit
    Private txtProxyUserName As DevExpress.XtraEditors.TextEdit
    Private txtProxyPort As DevExpress.XtraEditors.TextEdit
    Private txtProxyServer As DevExpress.XtraEditors.TextEdit
    Private label6 As System.Windows.Forms.Label
    Private groupBoxPhrase As System.Windows.Forms.GroupBox
    Private btnRemovePhrase As DevExpress.XtraEditors.SimpleButton
    Private btnAddPhrase As DevExpress.XtraEditors.SimpleButton
    Private checkEditUsePhrase As DevExpress.XtraEditors.CheckEdit
    Private listEmailPhrase As DevExpress.XtraEditors.ListBoxControl
    Private btnEditWordorPhrase As DevExpress.XtraEditors.SimpleButton
    Private xtraTabPage3 As DevExpress.XtraTab.XtraTabPage
    Private radioGroupSearchOptions As DevExpress.XtraEditors.RadioGroup
    Private groupBoxURLFilter As System.Windows.Forms.GroupBox
    Private checkEditURLFilter As DevExpress.XtraEditors.CheckEdit
    Private btnEditContainLink As DevExpress.XtraEditors.SimpleButton
    Private btnRemoveContainLink As DevExpress.XtraEditors.SimpleButton
    Private brnContainLink As DevExpress.XtraEditors.SimpleButton
    Private listBoxControlDoNotUSeURL As DevExpress.XtraEditors.ListBoxControl
    Private listBoxControlUseURL As DevExpress.XtraEditors.ListBoxControl
    Private btnEditDotContainURL As DevExpress.XtraEditors.SimpleButton
    Private btnRemoveDoNotContainURL As DevExpress.XtraEditors.SimpleButton
    Private btnAddNotContainURL As DevExpress.XtraEditors.SimpleButton
    Private label7 As System.Windows.Forms.Label
    Private label8 As System.Windows.Forms.Label
    Private txtCustomDelay As DevExpress.XtraEditors.TextEdit
    Private checkEditEnablWebPageVisitDelay As DevExpress.XtraEditors.CheckEdit
    Private groupBoxTimeOut As System.Windows.Forms.GroupBox
    Private xtraTabPage4 As DevExpress.XtraTab.XtraTabPage
    Private label11 As System.Windows.Forms.Label
    Private txtSearchDuration As DevExpress.XtraEditors.TextEdit
    Private spinEditMaximunURLs As DevExpress.XtraEditors.SpinEdit
    Private spinEditMaxThreads As DevExpress.XtraEditors.SpinEdit
    Private label10 As System.Windows.Forms.Label
    Private label9 As System.Windows.Forms.Label
    Private groupBox1 As System.Windows.Forms.GroupBox
    Private linkLabelUpgrade As System.Windows.Forms.LinkLabel
    Private lblProUpgradeMSG As System.Windows.Forms.Label
    Private label12 As System.Windows.Forms.Label
    Private xtraTabPage5 As DevExpress.XtraTab.XtraTabPage
    Private label13 As System.Windows.Forms.Label
    Private radioGroupAutoSaveFrequency As DevExpress.XtraEditors.RadioGroup
    Private label14 As System.Windows.Forms.Label
    Private checkEditEnableAutoSave As DevExpress.XtraEditors.CheckEdit
    Private xtraTabPage6 As DevExpress.XtraTab.XtraTabPage
    Private listView1 As System.Windows.Forms.ListView
    Private columnHeaderHTMLSource As System.Windows.Forms.ColumnHeader
    Private columnHeaderReplaceBy As System.Windows.Forms.ColumnHeader
    Private checkEditCombineStrings As DevExpress.XtraEditors.CheckEdit
    Private checkEditTranslate64bit As DevExpress.XtraEditors.CheckEdit
    Private label15 As System.Windows.Forms.Label
    Private btnEditFindReplaceHTML As DevExpress.XtraEditors.SimpleButton
    Private btnDeleteFindReplaceHTML As DevExpress.XtraEditors.SimpleButton
    Private btnAddFindReplaceHTML As DevExpress.XtraEditors.SimpleButton
    Private label16 As System.Windows.Forms.Label
End Class
