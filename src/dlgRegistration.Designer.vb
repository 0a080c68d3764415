<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgRegistration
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgRegistration))
        Me.pictureBox1 = New System.Windows.Forms.PictureBox()
        Me.panelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.simpleButton3 = New DevExpress.XtraEditors.SimpleButton()
        Me.btnOK = New DevExpress.XtraEditors.SimpleButton()
        Me.btnCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.panel1 = New System.Windows.Forms.Panel()
        Me.label5 = New System.Windows.Forms.Label()
        Me.label4 = New System.Windows.Forms.Label()
        Me.label1 = New System.Windows.Forms.Label()
        Me.label2 = New System.Windows.Forms.Label()
        Me.CheckEditAcceptContract = New DevExpress.XtraEditors.CheckEdit()
        Me.linkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.lbllabel6 = New System.Windows.Forms.Label()
        Me.txtSerial = New DevExpress.XtraEditors.TextEdit()
        Me.label3 = New System.Windows.Forms.Label()
        Me.linkBuyNow = New System.Windows.Forms.LinkLabel()
        Me.pictureBox2 = New System.Windows.Forms.PictureBox()
        Me.lblScanning = New System.Windows.Forms.Label()
        Me.checkEditProxy = New DevExpress.XtraEditors.CheckEdit()
        Me.label6 = New System.Windows.Forms.Label()
        Me.label7 = New System.Windows.Forms.Label()
        Me.radioGroupActivationMethod = New DevExpress.XtraEditors.RadioGroup()
        Me.label8 = New System.Windows.Forms.Label()
        CType(Me.pictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.panelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelControl1.SuspendLayout()
        Me.panel1.SuspendLayout()
        CType(Me.CheckEditAcceptContract.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSerial.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.checkEditProxy.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.radioGroupActivationMethod.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pictureBox1
        '
        Me.pictureBox1.Image = Global.EmailAddressFinder.Properties.Resources.Registration
        resources.ApplyResources(Me.pictureBox1, "pictureBox1")
        Me.pictureBox1.Name = "pictureBox1"
        Me.pictureBox1.TabStop = False
        '
        'panelControl1
        '
        Me.panelControl1.Controls.Add(Me.simpleButton3)
        Me.panelControl1.Controls.Add(Me.btnOK)
        Me.panelControl1.Controls.Add(Me.btnCancel)
        resources.ApplyResources(Me.panelControl1, "panelControl1")
        Me.panelControl1.Name = "panelControl1"
        '
        'simpleButton3
        '
        resources.ApplyResources(Me.simpleButton3, "simpleButton3")
        Me.simpleButton3.Name = "simpleButton3"
        '
        'btnOK
        '
        resources.ApplyResources(Me.btnOK, "btnOK")
        Me.btnOK.Name = "btnOK"
        '
        'btnCancel
        '
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.Name = "btnCancel"
        '
        'panel1
        '
        Me.panel1.BackColor = System.Drawing.Color.White
        Me.panel1.Controls.Add(Me.label5)
        Me.panel1.Controls.Add(Me.label4)
        resources.ApplyResources(Me.panel1, "panel1")
        Me.panel1.Name = "panel1"
        '
        'label5
        '
        resources.ApplyResources(Me.label5, "label5")
        Me.label5.Name = "label5"
        '
        'label4
        '
        resources.ApplyResources(Me.label4, "label4")
        Me.label4.Name = "label4"
        '
        'label1
        '
        Me.label1.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.label1, "label1")
        Me.label1.Name = "label1"
        '
        'label2
        '
        Me.label2.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.label2, "label2")
        Me.label2.Name = "label2"
        '
        'CheckEditAcceptContract
        '
        resources.ApplyResources(Me.CheckEditAcceptContract, "CheckEditAcceptContract")
        Me.CheckEditAcceptContract.Name = "CheckEditAcceptContract"
        Me.CheckEditAcceptContract.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckEditAcceptContract.Properties.Appearance.Options.UseFont = True
        Me.CheckEditAcceptContract.Properties.Caption = resources.GetString("CheckEditAcceptContract.Properties.Caption")
        '
        'linkLabel1
        '
        resources.ApplyResources(Me.linkLabel1, "linkLabel1")
        Me.linkLabel1.Name = "linkLabel1"
        Me.linkLabel1.TabStop = True
        '
        'lbllabel6
        '
        Me.lbllabel6.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lbllabel6.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.lbllabel6, "lbllabel6")
        Me.lbllabel6.Name = "lbllabel6"
        '
        'txtSerial
        '
        resources.ApplyResources(Me.txtSerial, "txtSerial")
        Me.txtSerial.Name = "txtSerial"
        '
        'label3
        '
        resources.ApplyResources(Me.label3, "label3")
        Me.label3.Name = "label3"
        '
        'linkBuyNow
        '
        resources.ApplyResources(Me.linkBuyNow, "linkBuyNow")
        Me.linkBuyNow.Name = "linkBuyNow"
        Me.linkBuyNow.TabStop = True
        '
        'pictureBox2
        '
        resources.ApplyResources(Me.pictureBox2, "pictureBox2")
        Me.pictureBox2.Image = Global.EmailAddressFinder.Properties.Resources.bigrotation2
        Me.pictureBox2.Name = "pictureBox2"
        Me.pictureBox2.TabStop = False
        Me.pictureBox2.UseWaitCursor = True
        '
        'lblScanning
        '
        resources.ApplyResources(Me.lblScanning, "lblScanning")
        Me.lblScanning.Name = "lblScanning"
        '
        'checkEditProxy
        '
        resources.ApplyResources(Me.checkEditProxy, "checkEditProxy")
        Me.checkEditProxy.Name = "checkEditProxy"
        Me.checkEditProxy.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.checkEditProxy.Properties.Appearance.Options.UseFont = True
        Me.checkEditProxy.Properties.Caption = resources.GetString("checkEditProxy.Properties.Caption")
        '
        'label6
        '
        resources.ApplyResources(Me.label6, "label6")
        Me.label6.Name = "label6"
        '
        'label7
        '
        resources.ApplyResources(Me.label7, "label7")
        Me.label7.Name = "label7"
        '
        'radioGroupActivationMethod
        '
        resources.ApplyResources(Me.radioGroupActivationMethod, "radioGroupActivationMethod")
        Me.radioGroupActivationMethod.Name = "radioGroupActivationMethod"
        Me.radioGroupActivationMethod.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.radioGroupActivationMethod.Properties.Appearance.Options.UseBackColor = True
        Me.radioGroupActivationMethod.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.radioGroupActivationMethod.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(Nothing, resources.GetString("radioGroupActivationMethod.Properties.Items")), New DevExpress.XtraEditors.Controls.RadioGroupItem(Nothing, resources.GetString("radioGroupActivationMethod.Properties.Items1"))})
        '
        'label8
        '
        resources.ApplyResources(Me.label8, "label8")
        Me.label8.Name = "label8"
        '
        'dlgRegistration
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.label8)
        Me.Controls.Add(Me.label7)
        Me.Controls.Add(Me.radioGroupActivationMethod)
        Me.Controls.Add(Me.label6)
        Me.Controls.Add(Me.checkEditProxy)
        Me.Controls.Add(Me.label2)
        Me.Controls.Add(Me.pictureBox1)
        Me.Controls.Add(Me.linkBuyNow)
        Me.Controls.Add(Me.label3)
        Me.Controls.Add(Me.txtSerial)
        Me.Controls.Add(Me.lbllabel6)
        Me.Controls.Add(Me.linkLabel1)
        Me.Controls.Add(Me.CheckEditAcceptContract)
        Me.Controls.Add(Me.label1)
        Me.Controls.Add(Me.panel1)
        Me.Controls.Add(Me.panelControl1)
        Me.Controls.Add(Me.lblScanning)
        Me.Controls.Add(Me.pictureBox2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgRegistration"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        CType(Me.pictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.panelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelControl1.ResumeLayout(False)
        Me.panel1.ResumeLayout(False)
        Me.panel1.PerformLayout()
        CType(Me.CheckEditAcceptContract.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSerial.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.checkEditProxy.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.radioGroupActivationMethod.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Private pictureBox1 As System.Windows.Forms.PictureBox
    Private panelControl1 As DevExpress.XtraEditors.PanelControl
    Private WithEvents simpleButton3 As DevExpress.XtraEditors.SimpleButton
    Private WithEvents btnOK As DevExpress.XtraEditors.SimpleButton
    Private WithEvents btnCancel As DevExpress.XtraEditors.SimpleButton
    Private panel1 As System.Windows.Forms.Panel
    Private label1 As System.Windows.Forms.Label
    Private label2 As System.Windows.Forms.Label
    Private WithEvents CheckEditAcceptContract As DevExpress.XtraEditors.CheckEdit
    Private WithEvents linkLabel1 As System.Windows.Forms.LinkLabel
    Private lbllabel6 As System.Windows.Forms.Label
    Private WithEvents txtSerial As DevExpress.XtraEditors.TextEdit
    Private label3 As System.Windows.Forms.Label
    Private label5 As System.Windows.Forms.Label
    Private label4 As System.Windows.Forms.Label
    Private WithEvents linkBuyNow As System.Windows.Forms.LinkLabel
    Private pictureBox2 As System.Windows.Forms.PictureBox
    Private lblScanning As System.Windows.Forms.Label
    Private WithEvents checkEditProxy As DevExpress.XtraEditors.CheckEdit
    Private label6 As System.Windows.Forms.Label
    Private label7 As System.Windows.Forms.Label
    Private WithEvents radioGroupActivationMethod As DevExpress.XtraEditors.RadioGroup
    Private label8 As System.Windows.Forms.Label
End Class
