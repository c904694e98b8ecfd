Imports Express_Tools_For_Excel

Public Class StartTests

    <Fact>
    Public Sub Window_Opens_With_Its_Tabs_Title_And_Log_Entry()
        ' The window must open and log its start even with no running Excel.
        CloseExcel()
        Dim sLog As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "ExpressToolsForExcel log.txt")
        ' Remembers where the log ends, so the check only reads entries written while the form
        ' opens.
        Dim iLogLength As Long = If(IO.File.Exists(sLog), New IO.FileInfo(sLog).Length, 0)

        Dim frm = ShowForm()

        ' All nineteen action tabs must appear in this exact order.
        Assert.Equal({"List Sheets", "Open Links In Browser", "Batch Print", "Delete Empty Cells", "Find and Color Text", "Select Unlocked Cells", "Prefix Suffix", "Number of Characters", "Duplicate Values", "Match And Copy", "Combinations", "Date", "Edit Cell", "Insert Worksheets", "Visibility", "Case", "Word Match", "Sort Sheets", "Name Sheet"},
                     frm.tabAction.TabPages.Cast(Of TabPage).Select(Function(p) p.Text).ToArray)
        Assert.Equal({"Drag and Drop"}, frm.TabFileSelection.TabPages.Cast(Of TabPage).Select(Function(p) p.Text).ToArray)
        ' The title joins name, version and publisher with " ~ ".
        Assert.Equal("ExpressToolsForExcel ~ 1.0 ~ Contoso Utilities", frm.Text)
        Assert.Contains("Log Type: Start Program", IO.File.ReadAllText(sLog).Substring(CInt(iLogLength)))
        ' Set_tabAction1 takes a page's Name rather than its caption and selects that page.
        frm.Set_tabAction1 = "TabPage26"
        Assert.Equal("Name Sheet", frm.tabAction.SelectedTab.Text)
        frm.Close()
    End Sub

End Class
