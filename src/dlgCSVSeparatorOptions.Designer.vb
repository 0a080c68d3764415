<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgCSVSeparatorOptions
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgCSVSeparatorOptions))
        Me.comboBoxEdit1 = New DevExpress.XtraEditors.ComboBoxEdit
        Me.label1 = New System.Windows.Forms.Label
        Me.simpleButton1 = New DevExpress.XtraEditors.SimpleButton
        Me.simpleButton2 = New DevExpress.XtraEditors.SimpleButton
        Me.label2 = New System.Windows.Forms.Label
        CType(Me.comboBoxEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'comboBoxEdit1
        '
        resources.ApplyResources(Me.comboBoxEdit1, "comboBoxEdit1")
        Me.comboBoxEdit1.BackgroundImage = Nothing
        Me.comboBoxEdit1.Name = "comboBoxEdit1"
        Me.comboBoxEdit1.Properties.AccessibleDescription = Nothing
        Me.comboBoxEdit1.Properties.AccessibleName = Nothing
        Me.comboBoxEdit1.Properties.AutoHeight = CType(resources.GetObject("comboBoxEdit1.Properties.AutoHeight"), Boolean)
        Me.comboBoxEdit1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.comboBoxEdit1.Properties.Items.AddRange(New Object() {resources.GetString("comboBoxEdit1.Properties.Items"), resources.GetString("comboBoxEdit1.Properties.Items1"), resources.GetString("comboBoxEdit1.Properties.Items2")})
        Me.comboBoxEdit1.Properties.Mask.AutoComplete = CType(resources.GetObject("comboBoxEdit1.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.comboBoxEdit1.Properties.Mask.BeepOnError = CType(resources.GetObject("comboBoxEdit1.Properties.Mask.BeepOnError"), Boolean)
        Me.comboBoxEdit1.Properties.Mask.EditMask = resources.GetString("comboBoxEdit1.Properties.Mask.EditMask")
        Me.comboBoxEdit1.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("comboBoxEdit1.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.comboBoxEdit1.Properties.Mask.MaskType = CType(resources.GetObject("comboBoxEdit1.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.comboBoxEdit1.Properties.Mask.PlaceHolder = CType(resources.GetObject("comboBoxEdit1.Properties.Mask.PlaceHolder"), Char)
        Me.comboBoxEdit1.Properties.Mask.SaveLiteral = CType(resources.GetObject("comboBoxEdit1.Properties.Mask.SaveLiteral"), Boolean)
        Me.comboBoxEdit1.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("comboBoxEdit1.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.comboBoxEdit1.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("comboBoxEdit1.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        '
        'label1
        '
        Me.label1.AccessibleDescription = Nothing
        Me.label1.AccessibleName = Nothing
        resources.ApplyResources(Me.label1, "label1")
        Me.label1.Font = Nothing
        Me.label1.Name = "label1"
        '
        'simpleButton1
        '
        Me.simpleButton1.AccessibleDescription = Nothing
        Me.simpleButton1.AccessibleName = Nothing
        resources.ApplyResources(Me.simpleButton1, "simpleButton1")
        Me.simpleButton1.BackgroundImage = Nothing
        Me.simpleButton1.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.simpleButton1.Name = "simpleButton1"
        '
        'simpleButton2
        '
        Me.simpleButton2.AccessibleDescription = Nothing
        Me.simpleButton2.AccessibleName = Nothing
        resources.ApplyResources(Me.simpleButton2, "simpleButton2")
        Me.simpleButton2.BackgroundImage = Nothing
        Me.simpleButton2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.simpleButton2.Name = "simpleButton2"
        '
        'label2
        '
        Me.label2.AccessibleDescription = Nothing
        Me.label2.AccessibleName = Nothing
        resources.ApplyResources(Me.label2, "label2")
        Me.label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.label2.Font = Nothing
        Me.label2.Name = "label2"
        '
        'dlgCSVSeparatorOptions
        '
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = Nothing
        Me.Controls.Add(Me.comboBoxEdit1)
        Me.Controls.Add(Me.label2)
        Me.Controls.Add(Me.simpleButton2)
        Me.Controls.Add(Me.simpleButton1)
        Me.Controls.Add(Me.label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = Nothing
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgCSVSeparatorOptions"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        CType(Me.comboBoxEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Public comboBoxEdit1 As DevExpress.XtraEditors.ComboBoxEdit
    Private label1 As System.Windows.Forms.Label
    Private simpleButton1 As DevExpress.XtraEditors.SimpleButton
    Private simpleButton2 As DevExpress.XtraEditors.SimpleButton
    Private label2 As System.Windows.Forms.Label
End Class
