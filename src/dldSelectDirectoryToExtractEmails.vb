''' <summary>
''' Asks for the folder whose files are searched for addresses, the file types (extensions
''' separated by commas, as DirSearch reads them) and whether sub-folders are searched too. OK
''' closes the dialog only when the folder exists.
''' </summary>
Public Class dldSelectDirectoryToExtractEmails

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Public ReadOnly Property GetDirectoryPath() As String
        Get
            Return txtDirectory.Text.Trim()
        End Get
    End Property

    ''' <summary>
    ''' "txt,html,htm": "*." and "." typed before an extension are dropped.
    ''' </summary>
    Public ReadOnly Property GetFileType() As String
        Get
            Return txtFileType.Text.Replace("*", "").Replace(".", "").Trim()
        End Get
    End Property

    Public ReadOnly Property GetSubDirectoriesAlso() As Boolean
        Get
            Return checkEditSubDirectories.Checked
        End Get
    End Property

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Using folderDialog As New FolderBrowserDialog
            If System.IO.Directory.Exists(GetDirectoryPath) Then folderDialog.SelectedPath = GetDirectoryPath
            If folderDialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then txtDirectory.Text = folderDialog.SelectedPath
        End Using
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If System.IO.Directory.Exists(GetDirectoryPath) Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Else
            MessageBox.Show(Me, Global.EmailAddressFinder.Properties.Resources.FolderNotFound, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

End Class
