<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgFindAndReplaceHtml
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgFindAndReplaceHtml))
        Me.memoEditHtmlToReplace = New DevExpress.XtraEditors.MemoEdit
        Me.memoEditReplaceBy = New DevExpress.XtraEditors.MemoEdit
        Me.checkEditActive = New DevExpress.XtraEditors.CheckEdit
        Me.label1 = New System.Windows.Forms.Label
        Me.label2 = New System.Windows.Forms.Label
        Me.simpleButton1 = New DevExpress.XtraEditors.SimpleButton
        Me.simpleButton2 = New DevExpress.XtraEditors.SimpleButton
        CType(Me.memoEditHtmlToReplace.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.memoEditReplaceBy.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.checkEditActive.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'memoEditHtmlToReplace
        '
        resources.ApplyResources(Me.memoEditHtmlToReplace, "memoEditHtmlToReplace")
        Me.memoEditHtmlToReplace.Name = "memoEditHtmlToReplace"
        '
        'memoEditReplaceBy
        '
        resources.ApplyResources(Me.memoEditReplaceBy, "memoEditReplaceBy")
        Me.memoEditReplaceBy.Name = "memoEditReplaceBy"
        '
        'checkEditActive
        '
        resources.ApplyResources(Me.checkEditActive, "checkEditActive")
        Me.checkEditActive.Name = "checkEditActive"
        Me.checkEditActive.Properties.Caption = resources.GetString("checkEditActive.Properties.Caption")
        '
        'label1
        '
        resources.ApplyResources(Me.label1, "label1")
        Me.label1.Name = "label1"
        '
        'label2
        '
        resources.ApplyResources(Me.label2, "label2")
        Me.label2.Name = "label2"
        '
        'simpleButton1
        '
        Me.simpleButton1.DialogResult = System.Windows.Forms.DialogResult.OK
        resources.ApplyResources(Me.simpleButton1, "simpleButton1")
        Me.simpleButton1.Name = "simpleButton1"
        '
        'simpleButton2
        '
        Me.simpleButton2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.simpleButton2, "simpleButton2")
        Me.simpleButton2.Name = "simpleButton2"
        '
        'dlgFindAndReplaceHtml
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.simpleButton2)
        Me.Controls.Add(Me.simpleButton1)
        Me.Controls.Add(Me.label2)
        Me.Controls.Add(Me.label1)
        Me.Controls.Add(Me.checkEditActive)
        Me.Controls.Add(Me.memoEditReplaceBy)
        Me.Controls.Add(Me.memoEditHtmlToReplace)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgFindAndReplaceHtml"
        CType(Me.memoEditHtmlToReplace.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.memoEditReplaceBy.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.checkEditActive.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public memoEditReplaceBy As DevExpress.XtraEditors.MemoEdit
    Public memoEditHtmlToReplace As DevExpress.XtraEditors.MemoEdit
    Public checkEditActive As DevExpress.XtraEditors.CheckEdit
    Private label1 As System.Windows.Forms.Label
    Private label2 As System.Windows.Forms.Label
    Private simpleButton1 As DevExpress.XtraEditors.SimpleButton
    Private simpleButton2 As DevExpress.XtraEditors.SimpleButton
End Class
