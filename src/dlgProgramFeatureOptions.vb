Public Class dlgProgramFeatureOptions
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    ''' <summary>
    ''' Set to True only by choice 3; the caller reads it through RegisterNow after the dialog
    ''' closes.
    ''' </summary>
    Private _registerNow As Boolean
    Public ReadOnly Property RegisterNow() As Boolean
        Get
            Return _registerNow
        End Get
    End Property

    ''' <summary>
    ''' Every choice closes the dialog with OK; choices 0 to 2 open a resource URL with the shell's
    ''' default handler, choice 3 flags registration and choice 4 only closes.
    ''' </summary>
    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = Windows.Forms.DialogResult.OK
        _registerNow = False
        Try
            Select Case radioGroup1.SelectedIndex
                Case 0
                    Process.Start(Global.EmailAddressFinder.Properties.Resources.ApplicationWebSiteEditionsAll)
                    Me.Close()
                Case 1
                    Process.Start(Global.EmailAddressFinder.Properties.Resources.ApplicationBuyNow)
                    Me.Close()
                Case 2

                    Process.Start(Global.EmailAddressFinder.Properties.Resources.ApplicatioNWebSiteURL)
                    Me.Close()
                Case 3
                    'registration
                    _registerNow = True
                    Me.Close()
                Case 4

                    Me.Close()
            End Select
        Catch ex As Exception

        End Try
    End Sub


    Private Sub radioGroup1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            ' Enter reuses the OK handler, which ignores its arguments, so Nothing is passed.
            btnOk_Click(Nothing, Nothing)
        End If
        If e.KeyCode = Keys.Escape Then
            ' Closing a modal form without a set result returns Cancel to the caller.
            Me.Close()
        End If
    End Sub

    Private Sub dlgProgramFeatureOptions_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Preselects the last choice, which closes without opening anything.
        radioGroup1.SelectedIndex = 4
    End Sub
End Class
