<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AddPhrasesToExclude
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AddPhrasesToExclude))
        Me.simpleButton1 = New DevExpress.XtraEditors.SimpleButton
        Me.btnOK = New DevExpress.XtraEditors.SimpleButton
        Me.txtWordOrPhrase = New DevExpress.XtraEditors.TextEdit
        Me.labelDescription = New System.Windows.Forms.Label
        CType(Me.txtWordOrPhrase.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'simpleButton1
        '
        Me.simpleButton1.AccessibleDescription = Nothing
        Me.simpleButton1.AccessibleName = Nothing
        resources.ApplyResources(Me.simpleButton1, "simpleButton1")
        Me.simpleButton1.BackgroundImage = Nothing
        Me.simpleButton1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.simpleButton1.Name = "simpleButton1"
        '
        'btnOK
        '
        Me.btnOK.AccessibleDescription = Nothing
        Me.btnOK.AccessibleName = Nothing
        resources.ApplyResources(Me.btnOK, "btnOK")
        Me.btnOK.BackgroundImage = Nothing
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Name = "btnOK"
        '
        'txtWordOrPhrase
        '
        resources.ApplyResources(Me.txtWordOrPhrase, "txtWordOrPhrase")
        Me.txtWordOrPhrase.BackgroundImage = Nothing
        Me.txtWordOrPhrase.EditValue = Nothing
        Me.txtWordOrPhrase.Name = "txtWordOrPhrase"
        Me.txtWordOrPhrase.Properties.AccessibleDescription = Nothing
        Me.txtWordOrPhrase.Properties.AccessibleName = Nothing
        Me.txtWordOrPhrase.Properties.AutoHeight = CType(resources.GetObject("txtWordOrPhrase.Properties.AutoHeight"), Boolean)
        Me.txtWordOrPhrase.Properties.Mask.AutoComplete = CType(resources.GetObject("txtWordOrPhrase.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.txtWordOrPhrase.Properties.Mask.BeepOnError = CType(resources.GetObject("txtWordOrPhrase.Properties.Mask.BeepOnError"), Boolean)
        Me.txtWordOrPhrase.Properties.Mask.EditMask = resources.GetString("txtWordOrPhrase.Properties.Mask.EditMask")
        Me.txtWordOrPhrase.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("txtWordOrPhrase.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.txtWordOrPhrase.Properties.Mask.MaskType = CType(resources.GetObject("txtWordOrPhrase.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.txtWordOrPhrase.Properties.Mask.PlaceHolder = CType(resources.GetObject("txtWordOrPhrase.Properties.Mask.PlaceHolder"), Char)
        Me.txtWordOrPhrase.Properties.Mask.SaveLiteral = CType(resources.GetObject("txtWordOrPhrase.Properties.Mask.SaveLiteral"), Boolean)
        Me.txtWordOrPhrase.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("txtWordOrPhrase.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.txtWordOrPhrase.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("txtWordOrPhrase.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        '
        'labelDescription
        '
        Me.labelDescription.AccessibleDescription = Nothing
        Me.labelDescription.AccessibleName = Nothing
        resources.ApplyResources(Me.labelDescription, "labelDescription")
        Me.labelDescription.Font = Nothing
        Me.labelDescription.Name = "labelDescription"
        '
        'AddPhrasesToExclude
        '
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = Nothing
        Me.Controls.Add(Me.labelDescription)
        Me.Controls.Add(Me.txtWordOrPhrase)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.simpleButton1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = Nothing
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AddPhrasesToExclude"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        CType(Me.txtWordOrPhrase.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Private simpleButton1 As DevExpress.XtraEditors.SimpleButton
    Private btnOK As DevExpress.XtraEditors.SimpleButton
    Public txtWordOrPhrase As DevExpress.XtraEditors.TextEdit
    Public labelDescription As System.Windows.Forms.Label
End Class
