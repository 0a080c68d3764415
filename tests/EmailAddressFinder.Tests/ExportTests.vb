' Job 10: exporting the results. Behind the trial gate (the edition set by the test as a licensed run has
' it) each writer makes a real file of its format; the trial edition meets the feature dialog.
Public Class ExportTests
    Private Shared Function Separator(index As Integer) As Func(Of Form, Boolean)
        Return Answer("dlgCSVSeparatorOptions", Sub(f) GetMember(f, "comboBoxEdit1").SelectedIndex = index)
    End Function

    <Fact>
    Public Sub AllRowsAsCsvWithTheChosenSeparator()
        Dim file = NewFile("list.csv"), seen As String() = Nothing
        Ui.Run(Sub()
                   Dim main = Licensed(OpenMain())
                   AddRows(main, "ann@a.test|http://a.test/x|A|a.test|friends||+1 555", "bob@b.test|http://b.test/|B|b.test|||")
                   Modals.Path = file : Modals.Handler = Separator(2)
                   Click(main, "iSaveAllAddressCSV")
                   seen = Modals.Seen.ToArray()
               End Sub)
        Assert.Equal({"Email|EmailFoundFromURL|Group|Phone|Reference", """ann@a.test""|""http://a.test/x""|""friends""|""+1 555""|""""",
                      """bob@b.test""|""http://b.test/""|""""|""""|"""""}, IO.File.ReadAllLines(file))
        Assert.Equal({"SaveFileDialog", "dlgCSVSeparatorOptions", "Success: The file has been saved to " & file}, seen)
    End Sub
End Class
