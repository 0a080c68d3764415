<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgProgramFeatureOptions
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgProgramFeatureOptions))
        Me.lblDescription = New System.Windows.Forms.Label
        Me.radioGroup1 = New DevExpress.XtraEditors.RadioGroup
        Me.btnOk = New DevExpress.XtraEditors.SimpleButton
        Me.btnCancel = New DevExpress.XtraEditors.SimpleButton
        Me.label1 = New System.Windows.Forms.Label
        Me.defaultLookAndFeel1 = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
        CType(Me.radioGroup1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblDescription
        '
        Me.lblDescription.AccessibleDescription = Nothing
        Me.lblDescription.AccessibleName = Nothing
        resources.ApplyResources(Me.lblDescription, "lblDescription")
        Me.lblDescription.Name = "lblDescription"
        '
        'radioGroup1
        '
        resources.ApplyResources(Me.radioGroup1, "radioGroup1")
        Me.radioGroup1.BackgroundImage = Nothing
        Me.radioGroup1.EditValue = Nothing
        Me.radioGroup1.Name = "radioGroup1"
        Me.radioGroup1.Properties.AccessibleDescription = Nothing
        Me.radioGroup1.Properties.AccessibleName = Nothing
        Me.radioGroup1.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.radioGroup1.Properties.Appearance.Options.UseBackColor = True
        Me.radioGroup1.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.radioGroup1.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(Nothing, resources.GetString("radioGroup1.Properties.Items")), New DevExpress.XtraEditors.Controls.RadioGroupItem(Nothing, resources.GetString("radioGroup1.Properties.Items1")), New DevExpress.XtraEditors.Controls.RadioGroupItem(Nothing, resources.GetString("radioGroup1.Properties.Items2")), New DevExpress.XtraEditors.Controls.RadioGroupItem(Nothing, resources.GetString("radioGroup1.Properties.Items3")), New DevExpress.XtraEditors.Controls.RadioGroupItem(Nothing, resources.GetString("radioGroup1.Properties.Items4"))})
        AddHandler Me.radioGroup1.KeyDown, AddressOf Me.radioGroup1_KeyDown
        '
        'btnOk
        '
        Me.btnOk.AccessibleDescription = Nothing
        Me.btnOk.AccessibleName = Nothing
        resources.ApplyResources(Me.btnOk, "btnOk")
        Me.btnOk.BackgroundImage = Nothing
        Me.btnOk.Name = "btnOk"
        AddHandler Me.btnOk.Click, AddressOf Me.btnOk_Click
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
        'label1
        '
        Me.label1.AccessibleDescription = Nothing
        Me.label1.AccessibleName = Nothing
        resources.ApplyResources(Me.label1, "label1")
        Me.label1.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.label1.Font = Nothing
        Me.label1.Name = "label1"
        '
        'defaultLookAndFeel1
        '
        Me.defaultLookAndFeel1.LookAndFeel.SkinName = "Black"
        '
        'dlgProgramFeatureOptions
        '
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = Nothing
        Me.Controls.Add(Me.label1)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.radioGroup1)
        Me.Controls.Add(Me.lblDescription)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = Nothing
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgProgramFeatureOptions"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        AddHandler Me.Load, AddressOf Me.dlgProgramFeatureOptions_Load
        CType(Me.radioGroup1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Private radioGroup1 As DevExpress.XtraEditors.RadioGroup
    Private btnOk As DevExpress.XtraEditors.SimpleButton
    Private btnCancel As DevExpress.XtraEditors.SimpleButton
    Private label1 As System.Windows.Forms.Label
    Public lblDescription As System.Windows.Forms.Label
    Private defaultLookAndFeel1 As DevExpress.LookAndFeel.DefaultLookAndFeel

End Class
