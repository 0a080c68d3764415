<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dldSelectDirectoryToExtractEmails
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dldSelectDirectoryToExtractEmails))
        Me.label1 = New System.Windows.Forms.Label
        Me.txtDirectory = New DevExpress.XtraEditors.TextEdit
        Me.btnBrowse = New DevExpress.XtraEditors.SimpleButton
        Me.label2 = New System.Windows.Forms.Label
        Me.txtFileType = New DevExpress.XtraEditors.TextEdit
        Me.checkEditSubDirectories = New DevExpress.XtraEditors.CheckEdit
        Me.btnOK = New DevExpress.XtraEditors.SimpleButton
        Me.btnCancel = New DevExpress.XtraEditors.SimpleButton
        CType(Me.txtDirectory.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFileType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.checkEditSubDirectories.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'label1
        '
        Me.label1.AutoSize = True
        Me.label1.Location = New System.Drawing.Point(12, 15)
        Me.label1.Name = "label1"
        resources.ApplyResources(Me.label1, "label1")
        '
        'txtDirectory
        '
        Me.txtDirectory.Location = New System.Drawing.Point(12, 33)
        Me.txtDirectory.Name = "txtDirectory"
        Me.txtDirectory.Size = New System.Drawing.Size(330, 20)
        Me.txtDirectory.TabIndex = 0
        '
        'btnBrowse
        '
        Me.btnBrowse.Location = New System.Drawing.Point(348, 31)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(30, 23)
        Me.btnBrowse.TabIndex = 1
        resources.ApplyResources(Me.btnBrowse, "btnBrowse")
        AddHandler Me.btnBrowse.Click, AddressOf Me.btnBrowse_Click
        '
        'label2
        '
        Me.label2.AutoSize = True
        Me.label2.Location = New System.Drawing.Point(12, 63)
        Me.label2.Name = "label2"
        resources.ApplyResources(Me.label2, "label2")
        '
        'txtFileType
        '
        Me.txtFileType.EditValue = "txt,html,htm,eml,xml,csv"
        Me.txtFileType.Location = New System.Drawing.Point(12, 81)
        Me.txtFileType.Name = "txtFileType"
        Me.txtFileType.Size = New System.Drawing.Size(366, 20)
        Me.txtFileType.TabIndex = 2
        '
        'checkEditSubDirectories
        '
        Me.checkEditSubDirectories.Location = New System.Drawing.Point(10, 111)
        Me.checkEditSubDirectories.Name = "checkEditSubDirectories"
        Me.checkEditSubDirectories.Properties.Caption = resources.GetString("checkEditSubDirectories.Properties.Caption")
        Me.checkEditSubDirectories.Checked = True
        Me.checkEditSubDirectories.Size = New System.Drawing.Size(366, 19)
        Me.checkEditSubDirectories.TabIndex = 3
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(222, 144)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 4
        resources.ApplyResources(Me.btnOK, "btnOK")
        AddHandler Me.btnOK.Click, AddressOf Me.btnOK_Click
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(303, 144)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 5
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        '
        'dldSelectDirectoryToExtractEmails
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(390, 180)
        Me.Controls.Add(Me.label1)
        Me.Controls.Add(Me.txtDirectory)
        Me.Controls.Add(Me.btnBrowse)
        Me.Controls.Add(Me.label2)
        Me.Controls.Add(Me.txtFileType)
        Me.Controls.Add(Me.checkEditSubDirectories)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dldSelectDirectoryToExtractEmails"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        resources.ApplyResources(Me, "$this")
        CType(Me.txtDirectory.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFileType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.checkEditSubDirectories.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private label1 As System.Windows.Forms.Label
    Private txtDirectory As DevExpress.XtraEditors.TextEdit
    Private btnBrowse As DevExpress.XtraEditors.SimpleButton
    Private label2 As System.Windows.Forms.Label
    Private txtFileType As DevExpress.XtraEditors.TextEdit
    Private checkEditSubDirectories As DevExpress.XtraEditors.CheckEdit
    Private btnOK As DevExpress.XtraEditors.SimpleButton
    Private btnCancel As DevExpress.XtraEditors.SimpleButton
End Class
