' Puts the main window in the state a test needs: the edition a licensed run would have (set by the
' test's own call, never by a key or licence), result rows, selected rows, files in a fresh folder.
Public Module Results
    ''' <summary>The edition of a licensed run (1 standard, 2 professional), set on main as its Load would.</summary>
    Public Function Licensed(main As Form, Optional edition As Integer = 1) As Form
        SetMember(main, "APP_CURRENT_EDITION", edition)
        Return main
    End Function

    ''' <summary>Adds result rows, each "address|URL|title|source|group|reference|phone" (missing parts empty).</summary>
    Public Sub AddRows(main As Form, ParamArray rows As String())
        Dim t = CType(Ctl(main, "dataSetEmailList"), Data.DataSet).Tables(0)
        For Each r In rows
            Dim p = (r & "||||||").Split("|"c)
            t.Rows.Add(p(0), p(1), p(2), "2024-01-02", p(3), p(4), p(5), p(6))
        Next
        Pump(100)
    End Sub

    ''' <summary>Selects exactly the grid rows given (row handles).</summary>
    Public Sub SelectRows(main As Form, ParamArray rowHandles As Integer())
        Dim view = Ctl(main, "gridViewEmailList")
        CType(GetMember(Ctl(main, "gridControlEmailList"), "Grid"), DataGridView).ClearSelection()
        For Each h In rowHandles
            view.SelectRow(h)
        Next
    End Sub

    Public Function SelectedRows(main As Form) As Integer()
        Return CType(Ctl(main, "gridViewEmailList").GetSelectedRows(), Integer())
    End Function

    ''' <summary>A path in a fresh folder of its own (the file is not made).</summary>
    Public Function NewFile(name As String) As String
        Dim dir = Path.Combine(Path.GetTempPath(), "testsB-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Return Path.Combine(dir, name)
    End Function

    ''' <summary>Clicks a button as the mouse does, also on a tab page not shown.</summary>
    Public Sub Press(button As Control)
        CallMember(button, "OnClick", EventArgs.Empty)
    End Sub

    ''' <summary>A Modals.Handler that answers the dialog of type typeName by act(dialog), then closes it with result.</summary>
    Public Function Answer(typeName As String, act As Action(Of Form), Optional result As DialogResult = DialogResult.OK) As Func(Of Form, Boolean)
        Return Function(f)
                   If f.GetType().Name <> typeName Then Return False
                   Try
                       act(f)
                   Finally
                       If f.Visible AndAlso f.DialogResult = DialogResult.None Then f.DialogResult = result
                   End Try
                   Return True
               End Function
    End Function
End Module

Public Module SettingsFiles
    ''' <summary>The settings file that the program's SaveSettings and the settings dialog write.</summary>
    Public Function SettingsFile() As String
        Return Path.GetFullPath(Path.Combine(Application.UserAppDataPath, "..", "EmailAddressFinderSettings.xml"))
    End Function

    ''' <summary>Removes the settings a test saved, and the interface language it chose, so later tests start with the defaults.</summary>
    Public Sub ForgetSettings()
        IO.File.Delete(SettingsFile())
        SetMember(Type.GetType("EmailAddressFinder.Properties.Resources, EmailAddressFinder", True), "Culture", Nothing)
    End Sub
End Module
