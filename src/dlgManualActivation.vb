''' <summary>
''' Manual activation: shows the computer ID that the vendor needs to make the registration file,
''' and lets the user choose that file. After OK the caller reads RegistrationFile (the chosen
''' path) and checks that it exists.
''' </summary>
Public Class dlgManualActivation

    Public Sub New(ByVal pcUniqueID As String)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        txtComputerID.Text = pcUniqueID

    End Sub

    Public ReadOnly Property RegistrationFile() As String
        Get
            Return txtRegistrationFile.Text.Trim()
        End Get
    End Property

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Using fileDialog As New OpenFileDialog
            fileDialog.Filter = "Registration files (*.xml)|*.xml|All files (*.*)|*.*"
            If fileDialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then txtRegistrationFile.Text = fileDialog.FileName
        End Using
    End Sub

End Class
