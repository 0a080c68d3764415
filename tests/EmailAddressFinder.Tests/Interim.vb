' Interim only (built when src/ does not build yet): checks the test infrastructure under Mono. Remove once src/ builds.
Public Class Interim
    <Fact>
    Public Sub ModalMessageBoxIsAnsweredAndRecorded()
        Dim r As DialogResult, seen As String() = Nothing
        Modals.Answers.Enqueue(DialogResult.No)
        Ui.Run(Sub()
                   r = MessageBox.Show("question", "Caption", MessageBoxButtons.YesNo)
                   seen = Modals.Seen.ToArray()
               End Sub)
        Assert.Equal(DialogResult.No, r)
        Assert.Equal({"Caption: question"}, seen)
    End Sub
End Class
