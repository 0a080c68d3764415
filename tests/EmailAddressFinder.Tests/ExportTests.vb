' Job 10: exporting the results. Behind the trial gate (the edition set by the test as a licensed run has
' it) each writer makes a real file of its format; the trial edition meets the feature dialog.
Public Class ExportTests
    ''' <summary>
    ''' Each row follows the layout GridRows returns:
    ''' address|URL|title|source|group|reference|phone. The third row has an empty address, which
    ''' lets the tests show where a blank address is written and where it is left out.
    ''' </summary>
    Private Shared ReadOnly Rows As String() = {"ann@a.test|http://a.test/x|A|a.test|friends||+1 555", "bob@b.test|http://b.test/|B|b.test|||", "|http://c.test/|C|c.test|||"}

    ''' <summary>
    ''' Quotes every field and joins the fields with separator, so Csv("|", "a", "") gives "a"|"".
    ''' The header lines in the expected files are written out unquoted.
    ''' </summary>
    Private Shared Function Csv(separator As String, ParamArray fields As String()) As String
        Return String.Join(separator, fields.Select(Function(f) """" & f & """"))
    End Function

    ''' <summary>
    ''' Builds a handler for the separator dialog that picks the combo item at index. The expected
    ''' files show that index 0 gives a comma and index 2 gives a pipe.
    ''' </summary>
    Private Shared Function Separator(index As Integer) As Func(Of Form, Boolean)
        Return Answer("dlgCSVSeparatorOptions", Sub(f) GetMember(f, "comboBoxEdit1").SelectedIndex = index)
    End Function

    ''' <summary>Clicks item of a licensed main window holding Rows (selected: the rows to select), saving to file.</summary>
    Private Shared Function Export(item As String, file As String, Optional handler As Func(Of Form, Boolean) = Nothing, Optional selected As Integer() = Nothing) As String()
        ' Filled inside the Ui.Run lambda, because a Sub cannot return the list.
        Dim seen As String() = Nothing
        Ui.Run(Sub()
                   ' Without Licensed, every export item ends at the feature dialog, as the trial
                   ' test at the end of this class shows.
                   Dim main = Licensed(OpenMain())
                   AddRows(main, Rows)
                   ' With selected left as Nothing, the test does not change the selection.
                   If selected IsNot Nothing Then SelectRows(main, selected)
                   ' Path and handler are set before the click, so the dialogs that the click
                   ' opens find them.
                   Modals.Path = file : Modals.Handler = handler
                   Click(main, item)
                   ' The array is taken before the run ends, so later changes to Modals.Seen do
                   ' not affect what this call returns.
                   seen = Modals.Seen.ToArray()
               End Sub)
        Return seen
    End Function

    <Fact>
    Public Sub AllRowsAsCsvWithTheChosenSeparator()
        Dim file = NewFile("list.csv")
        ' Index 2 sets the pipe separator used in the expected lines below.
        Dim seen = Export("iSaveAllAddressCSV", file, Separator(2))
        ' Only Email, URL, Group, Phone and Reference are written, so each row's title and source
        ' fields are dropped. The row with the empty address is still exported.
        Assert.Equal({"Email|EmailFoundFromURL|Group|Phone|Reference", Csv("|", "ann@a.test", "http://a.test/x", "friends", "+1 555", ""),
                      Csv("|", "bob@b.test", "http://b.test/", "", "", ""), Csv("|", "", "http://c.test/", "", "", "")}, IO.File.ReadAllLines(file))
        Assert.Equal({"DialogForm", "dlgCSVSeparatorOptions", "Success: The file has been saved to " & file}, seen)
    End Sub

    <Fact>
    Public Sub SelectedRowsAsCsvWithCommaOrSemicolonWhenTheSeparatorIsCancelled()
        Dim comma = NewFile("comma.csv"), cancelled = NewFile("cancelled.csv")
        ' Only row 1 (bob) is selected, and index 0 gives a comma.
        Export("iSaveSelectedAddressCSV", comma, Separator(0), {1})
        ' The index is set, but the dialog is closed with Cancel. The expected file then uses a
        ' semicolon, not the comma that index 0 would give.
        Export("iSaveSelectedAddressCSV", cancelled, Answer("dlgCSVSeparatorOptions", Sub(f) GetMember(f, "comboBoxEdit1").SelectedIndex = 0, DialogResult.Cancel), {0, 1})
        Assert.Equal({"Email,EmailFoundFromURL,Group,Phone,Reference", Csv(",", "bob@b.test", "http://b.test/", "", "", "")}, IO.File.ReadAllLines(comma))
        Assert.Equal({"Email;EmailFoundFromURL;Group;Phone;Reference", Csv(";", "ann@a.test", "http://a.test/x", "friends", "+1 555", ""),
                      Csv(";", "bob@b.test", "http://b.test/", "", "", "")}, IO.File.ReadAllLines(cancelled))
    End Sub

    <Fact>
    Public Sub EachWriterMakesARealFileOfItsFormat()
        ' NewFile is called here only for its folder; every format's file goes into that same
        ' folder.
        Dim dir = Path.GetDirectoryName(NewFile("x"))
        Dim file = Function(ext As String) Path.Combine(dir, "list." & ext)
        ' Each entry is a bar item name and a file extension, separated by a colon.
        For Each e In {"iSaveXML:xml", "iSaveHTML:html", "uSavePDF:pdf", "iSaveRTF:rtf", "iSaveXLS:xls"}
            ' Only the last recorded message, the save confirmation, is checked for each format.
            Assert.Equal("Success: The file has been saved to " & file(e.Split(":"c)(1)), Export(e.Split(":"c)(0), file(e.Split(":"c)(1))).Last())
        Next

        Dim xml As New Xml.XmlDocument
        xml.Load(file("xml"))
        ' There is one EmailAddressTable node per row, in row order. The If(...?.InnerText, "")
        ' turns a missing EmailAddress node into "", so the third row compares as empty.
        Assert.Equal({"ann@a.test", "bob@b.test", ""}, xml.SelectNodes("/*/EmailAddressTable").Cast(Of Xml.XmlNode).Select(Function(n) If(n.SelectSingleNode("EmailAddress")?.InnerText, "")).ToArray())
        Assert.Equal("friends", xml.SelectSingleNode("/*/EmailAddressTable[EmailAddress='ann@a.test']/Group").InnerText)

        Dim html = IO.File.ReadAllText(file("html"))
        ' (?s) lets . cross line breaks. The header may be a td or th cell reading Email or
        ' E-mail, and the addresses and phone must come in row order inside one table.
        Assert.Matches("(?s)<table.*<t[dh][^>]*>[^<]*E-?mail.*<td[^>]*>ann@a\.test</td>.*<td[^>]*>\+1 555</td>.*<td[^>]*>bob@b\.test</td>.*</table>", html)

        Dim pdf = IO.File.ReadAllBytes(file("pdf"))
        Assert.Equal("%PDF-1.", Text.Encoding.ASCII.GetString(pdf, 0, 7))
        ' The %%EOF marker is searched for only in the last 8 bytes, which allows a trailing line
        ' break.
        Assert.Contains("%%EOF", Text.Encoding.ASCII.GetString(pdf, pdf.Length - 8, 8))
        ' The True argument to Type.GetType throws if the PdfSharpCore assembly or type cannot be
        ' loaded, which fails the test.
        Dim reader = Type.GetType("PdfSharpCore.Pdf.IO.PdfReader, PdfSharpCore", True)
        Dim mode = [Enum].Parse(reader.Assembly.GetType("PdfSharpCore.Pdf.IO.PdfDocumentOpenMode", True), "Import")
        ' All three rows must fit on a single page.
        Assert.Equal(1, CInt(CallMember(reader, "Open", file("pdf"), mode).PageCount))

        Dim rtf = IO.File.ReadAllText(file("rtf"))
        Assert.StartsWith("{\rtf1", rtf)
        Assert.Matches("(?s)ann@a\.test.*friends.*bob@b\.test", rtf)
        ' TrimEnd allows trailing whitespace after the closing brace of the RTF group.
        Assert.EndsWith("}", rtf.TrimEnd())

        Using s = IO.File.OpenRead(file("xls"))
            ' The HSSFWorkbook constructor is given the open stream, and the members below are
            ' called late-bound on the returned object.
            Dim book = Activator.CreateInstance(Type.GetType("NPOI.HSSF.UserModel.HSSFWorkbook, NPOI", True), s)
            Dim sheet = book.GetSheetAt(0)
            Assert.Equal("Email Address Finder List", CStr(sheet.SheetName))
            ' LastRowNum is zero-based, so 3 means four rows: a header and the three data rows.
            Assert.Equal(3, CInt(sheet.LastRowNum))
            ' Row 1 is the first data row, and cell 0 holds the address.
            Assert.Equal("ann@a.test", CStr(sheet.GetRow(1).GetCell(0).StringCellValue))
        End Using
    End Sub

    <Fact>
    Public Sub AddressesOnlyAsTextOfAllSelectedOrCheckedRows()
        Dim all = NewFile("all"), selected = NewFile("selected.txt"), checkedFile = NewFile("checked.txt")
        ' The name is given without an extension; the program adds .txt, as the path read below
        ' shows.
        Dim seen = Export("iSaveEmailAddreOnlyAll", all)
        ' Rows 1 and 2 are bob and the row with the empty address.
        Export("iSaveEmailAddreOnlySelected", selected, selected:={1, 2})
        ' Only the dialog messages are checked for this export; its file content is not.
        Dim seenChecked = Export("iSaveEmailAddreOnlyChecked", checkedFile)
        ' The all-rows text export skips the third row's empty address, while the selected-rows
        ' export below keeps it as a blank line.
        Assert.Equal({"ann@a.test", "bob@b.test"}, IO.File.ReadAllLines(all & ".txt"))
        Assert.Equal({"DialogForm", "Success: The file has been saved to " & all & ".txt"}, seen)
        Assert.Equal({"bob@b.test", ""}, IO.File.ReadAllLines(selected))
        Assert.Equal({"DialogForm", "Success: The file has been saved to " & checkedFile}, seenChecked)
    End Sub

    <Fact>
    Public Sub TheTrialEditionMeetsTheFeatureDialogInsteadOfEveryExport()
        Dim seen As New List(Of String), file = NewFile("trial.csv")
        Ui.Run(Sub()
                   ' There is no Licensed call here, so the window runs as the trial edition.
                   Dim main = OpenMain()
                   AddRows(main, Rows)
                   Modals.Path = file
                   For Each item In {"iSaveAllAddressCSV", "iSaveSelectedAddressCSV", "iSaveXML", "iSaveHTML", "uSavePDF", "iSaveRTF", "iSaveXLS",
                                     "iSaveEmailAddreOnlyAll", "iSaveEmailAddreOnlySelected", "iSaveEmailAddreOnlyChecked"}
                       Click(main, item)
                       ' Seen is cleared after each click, so each entry holds only the dialogs of
                       ' that one item.
                       seen.Add(item & ":" & String.Join(",", Modals.Seen)) : Modals.Seen.Clear()
                   Next
               End Sub)
        ' The last dialog recorded for every item must be the feature dialog.
        Assert.All(seen, Sub(s) Assert.EndsWith(":dlgProgramFeatureOptions", s))
        ' Since every export stops at that dialog, no file is written.
        Assert.False(IO.File.Exists(file))
    End Sub
End Class
