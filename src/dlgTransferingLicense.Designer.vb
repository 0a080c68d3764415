<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgTransferingLicense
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgTransferingLicense))
        Me.pictureBox1 = New System.Windows.Forms.PictureBox
        Me.lblScanning = New System.Windows.Forms.Label
        Me.label1 = New System.Windows.Forms.Label
        CType(Me.pictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pictureBox1
        '
        Me.pictureBox1.AccessibleDescription = Nothing
        Me.pictureBox1.AccessibleName = Nothing
        resources.ApplyResources(Me.pictureBox1, "pictureBox1")
        Me.pictureBox1.BackgroundImage = Nothing
        Me.pictureBox1.Font = Nothing
        Me.pictureBox1.Image = Global.EmailAddressFinder.Properties.Resources.bigrotation2
        Me.pictureBox1.ImageLocation = Nothing
        Me.pictureBox1.Name = "pictureBox1"
        Me.pictureBox1.TabStop = False
        Me.pictureBox1.UseWaitCursor = True
        '
        'lblScanning
        '
        Me.lblScanning.AccessibleDescription = Nothing
        Me.lblScanning.AccessibleName = Nothing
        resources.ApplyResources(Me.lblScanning, "lblScanning")
        Me.lblScanning.Name = "lblScanning"
        Me.lblScanning.UseWaitCursor = True
        '
        'label1
        '
        Me.label1.AccessibleDescription = Nothing
        Me.label1.AccessibleName = Nothing
        resources.ApplyResources(Me.label1, "label1")
        Me.label1.Font = Nothing
        Me.label1.Name = "label1"
        Me.label1.UseWaitCursor = True
        '
        'dlgTransferingLicense
        '
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = Nothing
        Me.Controls.Add(Me.label1)
        Me.Controls.Add(Me.pictureBox1)
        Me.Controls.Add(Me.lblScanning)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = Nothing
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgTransferingLicense"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.UseWaitCursor = True
        AddHandler Me.Load, AddressOf Me.dlgTransferingLicense_Load
        CType(Me.pictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private pictureBox1 As System.Windows.Forms.PictureBox
    Private lblScanning As System.Windows.Forms.Label
    Private label1 As System.Windows.Forms.Label
End Class
