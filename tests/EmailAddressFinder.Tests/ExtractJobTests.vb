' Jobs 7 and 8: extracting the addresses of chosen files and of a folder.
Public Class ExtractJobTests
    ''' <summary>
    ''' The "N" format gives 32 hex digits with no hyphens, so every call gets a new, empty folder.
    ''' </summary>
    Private Shared Function TempFolder() As String
        Dim d = Path.Combine(Path.GetTempPath(), "files-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(d)
        Return d
    End Function

    <Fact>
    Public Sub ChosenFilesAreRead()
        Dim d = TempFolder(), rows As String() = Nothing, seen As String() = Nothing, found = ""
        File.WriteAllText(Path.Combine(d, "a.txt"), "write to ann@files.example or bob@files.example")
        ' ann appears in both files but yields one row, taken from a.txt. The page title "B" goes
        ' into cy's title field.
        File.WriteAllText(Path.Combine(d, "b.html"), Page("B", "<a href=""mailto:ann@files.example"">ann</a> cy@files.example"))
        Ui.Run(Sub()
                   Dim main = OpenMain()
                   Web.Settings(main)
                   ' Both paths are given quoted and separated by a space, the form a multi-file
                   ' choice takes.
                   Modals.Path = """" & Path.Combine(d, "a.txt") & """ """ & Path.Combine(d, "b.html") & """"
                   Click(main, "iToolExtractEmailsFromFile")
                   ' The wait ends after two messages are recorded; the second one, seen(1), is
                   ' the completion message.
                   Assert.True(Pump(Function() Modals.Seen.Count >= 2))
                   rows = GridRows(main) : seen = Modals.Seen.ToArray() : found = Caption(main, "iStatusTotalExtractedEmail")
               End Sub)
        Directory.Delete(d, True)
        ' The rows are sorted by GridRows. The URL is folder/name, the source is the folder, the
        ' group is ExtractFromFiles and the reference is the file name.
        Assert.Equal({"ann@files.example|" & d & "/a.txt||" & d & "|ExtractFromFiles|a.txt|",
                      "bob@files.example|" & d & "/a.txt||" & d & "|ExtractFromFiles|a.txt|",
                      "cy@files.example|" & d & "/b.html|B|" & d & "|ExtractFromFiles|b.html|"}, rows)
        ' The count 3 is formatted into the resource text of the current interface language.
        Assert.Equal(Res("JobDone") & ": " & String.Format(Res("ImportCompliteted"), 3), seen(1))
        Assert.Equal("3 e-mail addresses found", found)
    End Sub

    <Fact>
    Public Sub FolderFilesOfTheChosenTypesAreReadWithTheirSubFolders()
        Dim d = TempFolder(), rows As String() = Nothing, seen As String() = Nothing
        ' deeper sits two levels down, so its file is read only when sub-folders are searched.
        Directory.CreateDirectory(Path.Combine(d, "sub", "deeper"))
        File.WriteAllText(Path.Combine(d, "a.txt"), "x@dir.example")
        File.WriteAllText(Path.Combine(d, "skip.doc"), "no@dir.example")
        File.WriteAllText(Path.Combine(d, "sub", "b.eml"), "y@dir.example")
        File.WriteAllText(Path.Combine(d, "sub", "deeper", "c.txt"), "z@dir.example")
        Ui.Run(Sub()
                   Dim main = OpenMain()
                   Web.Settings(main)
                   Modals.Handler = Function(f)
                                        If f.GetType().Name <> "dldSelectDirectoryToExtractEmails" Then Return False
                                        GetMember(f, "txtDirectory").Text = d
                                        ' The list mixes a bare extension with a *. pattern, and
                                        ' the expected rows show that both forms are matched.
                                        GetMember(f, "txtFileType").Text = "txt, *.eml"
                                        GetMember(f, "checkEditSubDirectories").Checked = True
                                        CType(GetMember(f, "btnOK"), Button).PerformClick()
                                        Return True
                                    End Function
                   Click(main, "iToolExtractEmailsFromDirectories")
                   Assert.True(Pump(Function() Modals.Seen.Count >= 2))
                   ' Only the address (field 0) and the reference, which is the file name (field
                   ' 5), are kept.
                   rows = GridRows(main).Select(Function(r) r.Split("|"c)(0) & " " & r.Split("|"c)(5)).ToArray() : seen = Modals.Seen.ToArray()
               End Sub)
        Directory.Delete(d, True)
        Assert.Equal({"x@dir.example a.txt", "y@dir.example b.eml", "z@dir.example c.txt"}, rows)
        Assert.Equal(Res("JobDone") & ": " & String.Format(Res("ImportCompliteted"), 3), seen(1))
    End Sub
End Class
