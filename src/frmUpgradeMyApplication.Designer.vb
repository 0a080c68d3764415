<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUpgradeMyApplication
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
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUpgradeMyApplication))
        Me.llblinkLabelEmail = New System.Windows.Forms.LinkLabel
        Me.llblinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.lbllabel2 = New System.Windows.Forms.Label
        Me.lbllabel6 = New System.Windows.Forms.Label
        Me.lbllabel5 = New System.Windows.Forms.Label
        Me.lbllabel4 = New System.Windows.Forms.Label
        Me.lbllabel3 = New System.Windows.Forms.Label
        Me.lbllabel1 = New System.Windows.Forms.Label
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl
        Me.lbllabel11 = New System.Windows.Forms.Label
        Me.lbllabel10 = New System.Windows.Forms.Label
        Me.pictureBox1 = New System.Windows.Forms.PictureBox
        Me.panelControl2 = New DevExpress.XtraEditors.PanelControl
        Me.btnRegister = New DevExpress.XtraEditors.SimpleButton
        Me.btnRegisterLater = New DevExpress.XtraEditors.SimpleButton
        Me.btnGetLicence = New DevExpress.XtraEditors.SimpleButton
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.pictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.panelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelControl2.SuspendLayout()
        Me.SuspendLayout()
        '
        'llblinkLabelEmail
        '
        Me.llblinkLabelEmail.AccessibleDescription = Nothing
        Me.llblinkLabelEmail.AccessibleName = Nothing
        resources.ApplyResources(Me.llblinkLabelEmail, "llblinkLabelEmail")
        Me.llblinkLabelEmail.Font = Nothing
        Me.llblinkLabelEmail.Name = "llblinkLabelEmail"
        Me.llblinkLabelEmail.TabStop = True
        AddHandler Me.llblinkLabelEmail.LinkClicked, AddressOf Me.llblinkLabelEmail_LinkClicked
        '
        'llblinkLabel1
        '
        Me.llblinkLabel1.AccessibleDescription = Nothing
        Me.llblinkLabel1.AccessibleName = Nothing
        resources.ApplyResources(Me.llblinkLabel1, "llblinkLabel1")
        Me.llblinkLabel1.Font = Nothing
        Me.llblinkLabel1.Name = "llblinkLabel1"
        Me.llblinkLabel1.TabStop = True
        AddHandler Me.llblinkLabel1.LinkClicked, AddressOf Me.llblinkLabel1_LinkClicked
        '
        'lbllabel2
        '
        Me.lbllabel2.AccessibleDescription = Nothing
        Me.lbllabel2.AccessibleName = Nothing
        resources.ApplyResources(Me.lbllabel2, "lbllabel2")
        Me.lbllabel2.Font = Nothing
        Me.lbllabel2.Name = "lbllabel2"
        '
        'lbllabel6
        '
        Me.lbllabel6.AccessibleDescription = Nothing
        Me.lbllabel6.AccessibleName = Nothing
        resources.ApplyResources(Me.lbllabel6, "lbllabel6")
        Me.lbllabel6.Font = Nothing
        Me.lbllabel6.Name = "lbllabel6"
        '
        'lbllabel5
        '
        Me.lbllabel5.AccessibleDescription = Nothing
        Me.lbllabel5.AccessibleName = Nothing
        resources.ApplyResources(Me.lbllabel5, "lbllabel5")
        Me.lbllabel5.Font = Nothing
        Me.lbllabel5.Name = "lbllabel5"
        '
        'lbllabel4
        '
        Me.lbllabel4.AccessibleDescription = Nothing
        Me.lbllabel4.AccessibleName = Nothing
        resources.ApplyResources(Me.lbllabel4, "lbllabel4")
        Me.lbllabel4.Font = Nothing
        Me.lbllabel4.Name = "lbllabel4"
        '
        'lbllabel3
        '
        Me.lbllabel3.AccessibleDescription = Nothing
        Me.lbllabel3.AccessibleName = Nothing
        resources.ApplyResources(Me.lbllabel3, "lbllabel3")
        Me.lbllabel3.Font = Nothing
        Me.lbllabel3.Name = "lbllabel3"
        '
        'lbllabel1
        '
        Me.lbllabel1.AccessibleDescription = Nothing
        Me.lbllabel1.AccessibleName = Nothing
        resources.ApplyResources(Me.lbllabel1, "lbllabel1")
        Me.lbllabel1.BackColor = System.Drawing.Color.Transparent
        Me.lbllabel1.Font = Nothing
        Me.lbllabel1.Name = "lbllabel1"
        '
        'PanelControl1
        '
        Me.PanelControl1.AccessibleDescription = Nothing
        Me.PanelControl1.AccessibleName = Nothing
        resources.ApplyResources(Me.PanelControl1, "PanelControl1")
        Me.PanelControl1.Appearance.BackColor = System.Drawing.Color.White
        Me.PanelControl1.Appearance.BackColor2 = System.Drawing.SystemColors.Control
        Me.PanelControl1.Appearance.Options.UseBackColor = True
        Me.PanelControl1.BackgroundImage = Nothing
        Me.PanelControl1.Controls.Add(Me.lbllabel11)
        Me.PanelControl1.Controls.Add(Me.lbllabel10)
        Me.PanelControl1.Controls.Add(Me.pictureBox1)
        Me.PanelControl1.Name = "PanelControl1"
        '
        'lbllabel11
        '
        Me.lbllabel11.AccessibleDescription = Nothing
        Me.lbllabel11.AccessibleName = Nothing
        resources.ApplyResources(Me.lbllabel11, "lbllabel11")
        Me.lbllabel11.BackColor = System.Drawing.Color.Transparent
        Me.lbllabel11.Font = Nothing
        Me.lbllabel11.Name = "lbllabel11"
        '
        'lbllabel10
        '
        Me.lbllabel10.AccessibleDescription = Nothing
        Me.lbllabel10.AccessibleName = Nothing
        resources.ApplyResources(Me.lbllabel10, "lbllabel10")
        Me.lbllabel10.BackColor = System.Drawing.Color.Transparent
        Me.lbllabel10.Name = "lbllabel10"
        '
        'pictureBox1
        '
        Me.pictureBox1.AccessibleDescription = Nothing
        Me.pictureBox1.AccessibleName = Nothing
        resources.ApplyResources(Me.pictureBox1, "pictureBox1")
        Me.pictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.pictureBox1.BackgroundImage = Nothing
        Me.pictureBox1.Font = Nothing
        Me.pictureBox1.ImageLocation = Nothing
        Me.pictureBox1.Name = "pictureBox1"
        Me.pictureBox1.TabStop = False
        '
        'panelControl2
        '
        Me.panelControl2.AccessibleDescription = Nothing
        Me.panelControl2.AccessibleName = Nothing
        resources.ApplyResources(Me.panelControl2, "panelControl2")
        Me.panelControl2.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.ForwardDiagonal
        Me.panelControl2.BackgroundImage = Nothing
        Me.panelControl2.Controls.Add(Me.btnRegister)
        Me.panelControl2.Controls.Add(Me.btnRegisterLater)
        Me.panelControl2.Controls.Add(Me.btnGetLicence)
        Me.panelControl2.Name = "panelControl2"
        '
        'btnRegister
        '
        Me.btnRegister.AccessibleDescription = Nothing
        Me.btnRegister.AccessibleName = Nothing
        resources.ApplyResources(Me.btnRegister, "btnRegister")
        Me.btnRegister.BackgroundImage = Nothing
        Me.btnRegister.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnRegister.Name = "btnRegister"
        '
        'btnRegisterLater
        '
        Me.btnRegisterLater.AccessibleDescription = Nothing
        Me.btnRegisterLater.AccessibleName = Nothing
        resources.ApplyResources(Me.btnRegisterLater, "btnRegisterLater")
        Me.btnRegisterLater.BackgroundImage = Nothing
        Me.btnRegisterLater.DialogResult = System.Windows.Forms.DialogResult.Abort
        Me.btnRegisterLater.Name = "btnRegisterLater"
        '
        'btnGetLicence
        '
        Me.btnGetLicence.AccessibleDescription = Nothing
        Me.btnGetLicence.AccessibleName = Nothing
        resources.ApplyResources(Me.btnGetLicence, "btnGetLicence")
        Me.btnGetLicence.BackgroundImage = Nothing
        Me.btnGetLicence.Name = "btnGetLicence"
        AddHandler Me.btnGetLicence.Click, AddressOf Me.btnGetLicence_Click
        '
        'frmUpgradeMyApplication
        '
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = Nothing
        Me.Controls.Add(Me.llblinkLabelEmail)
        Me.Controls.Add(Me.llblinkLabel1)
        Me.Controls.Add(Me.lbllabel2)
        Me.Controls.Add(Me.lbllabel6)
        Me.Controls.Add(Me.lbllabel5)
        Me.Controls.Add(Me.lbllabel4)
        Me.Controls.Add(Me.lbllabel3)
        Me.Controls.Add(Me.lbllabel1)
        Me.Controls.Add(Me.PanelControl1)
        Me.Controls.Add(Me.panelControl2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = Nothing
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmUpgradeMyApplication"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.pictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.panelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelControl2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Private llblinkLabelEmail As System.Windows.Forms.LinkLabel
    Private llblinkLabel1 As System.Windows.Forms.LinkLabel
    Private lbllabel2 As System.Windows.Forms.Label
    Private lbllabel6 As System.Windows.Forms.Label
    Private lbllabel5 As System.Windows.Forms.Label
    Private lbllabel4 As System.Windows.Forms.Label
    Private lbllabel3 As System.Windows.Forms.Label
    Private lbllabel1 As System.Windows.Forms.Label
    Private PanelControl1 As DevExpress.XtraEditors.PanelControl
    Private lbllabel11 As System.Windows.Forms.Label
    Private lbllabel10 As System.Windows.Forms.Label
    Private pictureBox1 As System.Windows.Forms.PictureBox
    Private panelControl2 As DevExpress.XtraEditors.PanelControl
    Private btnRegister As DevExpress.XtraEditors.SimpleButton
    Private btnRegisterLater As DevExpress.XtraEditors.SimpleButton
    Private btnGetLicence As DevExpress.XtraEditors.SimpleButton
End Class
