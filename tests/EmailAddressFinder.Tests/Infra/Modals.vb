' Closes the modal windows (message boxes, dialogs) that the program opens during a test, so no test hangs.
' Under Mono's WinForms a message box is a Form (MessageBox+MessageBoxForm) listed in Application.OpenForms.

Public Class Modals
    ''' <summary>Answers for the next modal windows, in order; when empty, Answer is used.</summary>
    Public Shared ReadOnly Answers As New Queue(Of DialogResult)
    Public Shared Answer As DialogResult = DialogResult.OK
    ''' <summary>Path that file and folder dialogs answer with (OK); Nothing answers Cancel.</summary>
    Public Shared Path As String
    ''' <summary>Set by a test to handle a modal window itself (on its UI thread); True = handled.</summary>
    Public Shared Handler As Func(Of Form, Boolean)
    ''' <summary>"Caption: message" of each message box, the type name of each other window, as closed.</summary>
    Public Shared ReadOnly Seen As New List(Of String)

    Private Const Any As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic
    Private Shared ReadOnly Done As New List(Of Form)
    Private Shared Ticker As Threading.Timer

    Public Shared Sub Start()
        If Ticker Is Nothing Then Ticker = New Threading.Timer(AddressOf Tick, Nothing, 200, 200)
    End Sub

    Public Shared Sub Reset()
        SyncLock Seen
            Answers.Clear() : Seen.Clear() : Done.Clear()
        End SyncLock
        Answer = DialogResult.OK : Path = Nothing : Handler = Nothing
    End Sub

    Private Shared Sub Tick(state As Object)
        Dim open As Form()
        Try
            open = Application.OpenForms.Cast(Of Form).ToArray()
        Catch ex As InvalidOperationException
            Return ' changed while read; next tick
        End Try
        SyncLock Seen
            Done.RemoveAll(Function(f) Not open.Contains(f))
            For Each f In open
                If Done.Contains(f) OrElse Not f.Modal OrElse Not f.Visible OrElse f.IsDisposed Then Continue For
                Done.Add(f)
                AddHandler f.VisibleChanged, AddressOf Hidden ' a form shown again (one DialogForm per FileDialog) is answered again
                Dim r = If(Answers.Count > 0, Answers.Dequeue(), Answer)
                Try
                    f.BeginInvoke(New Action(Sub() Close(f, r)))
                Catch ex As Exception
                    Done.Remove(f)
                End Try
            Next
        End SyncLock
    End Sub

    Private Shared Sub Hidden(sender As Object, e As EventArgs)
        Dim f = CType(sender, Form)
        If f.Visible Then Return
        RemoveHandler f.VisibleChanged, AddressOf Hidden
        SyncLock Seen
            Done.Remove(f)
        End SyncLock
    End Sub

    Private Shared Sub Close(f As Form, r As DialogResult)
        Dim text = TryCast(f.GetType().GetField("msgbox_text", Any)?.GetValue(f), String)
        SyncLock Seen
            Seen.Add(If(text Is Nothing, f.GetType().Name, f.Text & ": " & text))
        End SyncLock
        If Handler IsNot Nothing AndAlso Handler(f) Then Return
        Dim owner = If(f.GetType().DeclaringType Is GetType(CommonDialog), f.GetType().GetField("owner", Any).GetValue(f), Nothing)
        If TypeOf owner Is FileDialog AndAlso Path IsNot Nothing Then
            CType(GetType(FileDialog).GetField("fileNameComboBox", Any).GetValue(owner), ComboBox).Text = Path
            CType(GetType(FileDialog).GetField("openSaveButton", Any).GetValue(owner), Button).PerformClick()
        ElseIf TypeOf owner Is FolderBrowserDialog AndAlso Path IsNot Nothing Then
            CType(owner, FolderBrowserDialog).SelectedPath = Path
            f.DialogResult = DialogResult.OK
        Else
            f.DialogResult = If(owner Is Nothing, r, DialogResult.Cancel)
        End If
    End Sub
End Class
