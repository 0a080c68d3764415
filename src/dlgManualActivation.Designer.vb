<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgManualActivation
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgManualActivation))
        Me.label1 = New System.Windows.Forms.Label
        Me.txtComputerID = New DevExpress.XtraEditors.TextEdit
        Me.label2 = New System.Windows.Forms.Label
        Me.txtRegistrationFile = New DevExpress.XtraEditors.TextEdit
        Me.btnBrowse = New DevExpress.XtraEditors.SimpleButton
        Me.btnOK = New DevExpress.XtraEditors.SimpleButton
        Me.btnCancel = New DevExpress.XtraEditors.SimpleButton
        CType(Me.txtComputerID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRegistrationFile.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'label1
        '
        Me.label1.Location = New System.Drawing.Point(12, 12)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(366, 30)
        resources.ApplyResources(Me.label1, "label1")
        '
        'txtComputerID
        '
        Me.txtComputerID.Location = New System.Drawing.Point(12, 45)
        Me.txtComputerID.Name = "txtComputerID"
        Me.txtComputerID.Properties.ReadOnly = True
        Me.txtComputerID.Size = New System.Drawing.Size(366, 20)
        Me.txtComputerID.TabIndex = 0
        '
        'label2
        '
        Me.label2.AutoSize = True
        Me.label2.Location = New System.Drawing.Point(12, 77)
        Me.label2.Name = "label2"
        resources.ApplyResources(Me.label2, "label2")
        '
        'txtRegistrationFile
        '
        Me.txtRegistrationFile.Location = New System.Drawing.Point(12, 95)
        Me.txtRegistrationFile.Name = "txtRegistrationFile"
        Me.txtRegistrationFile.Size = New System.Drawing.Size(330, 20)
        Me.txtRegistrationFile.TabIndex = 1
        '
        'btnBrowse
        '
        Me.btnBrowse.Location = New System.Drawing.Point(348, 93)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(30, 23)
        Me.btnBrowse.TabIndex = 2
        resources.ApplyResources(Me.btnBrowse, "btnBrowse")
        AddHandler Me.btnBrowse.Click, AddressOf Me.btnBrowse_Click
        '
        'btnOK
        '
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Location = New System.Drawing.Point(222, 130)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 3
        resources.ApplyResources(Me.btnOK, "btnOK")
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(303, 130)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 4
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        '
        'dlgManualActivation
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(390, 166)
        Me.Controls.Add(Me.label1)
        Me.Controls.Add(Me.txtComputerID)
        Me.Controls.Add(Me.label2)
        Me.Controls.Add(Me.txtRegistrationFile)
        Me.Controls.Add(Me.btnBrowse)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgManualActivation"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        resources.ApplyResources(Me, "$this")
        CType(Me.txtComputerID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRegistrationFile.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private label1 As System.Windows.Forms.Label
    Private txtComputerID As DevExpress.XtraEditors.TextEdit
    Private label2 As System.Windows.Forms.Label
    Private txtRegistrationFile As DevExpress.XtraEditors.TextEdit
    Private btnBrowse As DevExpress.XtraEditors.SimpleButton
    Private btnOK As DevExpress.XtraEditors.SimpleButton
    Private btnCancel As DevExpress.XtraEditors.SimpleButton
End Class
