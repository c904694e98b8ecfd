Imports Express_Tools_For_Excel

Public Class TabSetupTests

    <Theory>
    <InlineData(False)>
    <InlineData(True)>
    Public Sub Selecting_A_Tab_Reads_The_Sheet_Bounds_And_Sets_Up_The_Page(ByVal bProtected As Boolean)
        ' The used range is A1:C4, three columns by four rows. "B2#0.00" gives B2 the number
        ' format 0.00, and the unprotected case passes an empty line instead of "protected".
        OpenWorkbook("sheet Sales", "active B2", If(bProtected, "protected", ""), "A1=Name", "B2=12.5", "C4=x", "B2#0.00")
        Dim frm = ShowForm()

        SelectTab(frm, frm.TabPage12)
        ' 3 columns times 4 rows give 12 cells.
        Assert.Equal("Number of cells to search: 12", frm.lblFind_and_Color_Text__Number_Of_Cells.Text)

        SelectTab(frm, frm.TabPage17)
        Assert.True(frm.radNumber_of_Characters__Current_Column.Checked)
        ' Current column is the default, and column B spans rows 1 to 4, so 4 cells.
        Assert.Equal("Number of cells to search: 4", frm.lblNumber_of_Characters__Number_of_cells.Text)
        frm.radNumber_of_Characters__Current_Row.Checked = True
        ' The current row 2 spans columns A to C, giving 3 cells.
        Assert.Equal("Number of cells to search: 3", frm.lblNumber_of_Characters__Number_of_cells.Text)
        frm.radNumber_of_Characters__All_Cells_in_Current_Sheet.Checked = True
        Assert.Equal("Number of cells to search: 12", frm.lblNumber_of_Characters__Number_of_cells.Text)
        frm.radNumber_of_Characters__Selection.Checked = True
        ' The selection is only the active cell B2.
        Assert.Equal("Number of cells to search: 1", frm.lblNumber_of_Characters__Number_of_cells.Text)

        SelectTab(frm, frm.TabPage18)
        Assert.True(frm.Duplicate_Values__radMarkDuplicateWithColor.Checked)

        SelectTab(frm, frm.Edit_Cell__TabPage)
        Assert.Equal("12.5", frm.Edit_Cell__txtExisting_Cell_Value.Text)
        Assert.Equal("12.5", frm.Edit_Cell__txtCell_Value.Text)
        ' "12.5" has four characters.
        Assert.Equal("4", frm.Edit_Cell__lblExisting_Number_of_Characters.Text)
        Assert.Equal("0.00", frm.Edit_Cell__lblCell_Format.Text)

        SelectTab(frm, frm.tabBatch_Print)
        ' The drag-and-drop grid on the batch print tab is bound to the form's own table, not to a
        ' copy.
        Assert.Same(frm.dtBatchFiles, frm.Batch_Print__UserDGV1_Drag_and_Drop.DataGridView1.DataSource)
        frm.Close()
    End Sub

    <Fact>
    Public Sub An_Empty_Protected_Sheet_Has_A1_As_Its_Bounds()
        OpenWorkbook("sheet Sales", "protected")
        Dim frm = ShowForm()
        SelectTab(frm, frm.TabPage12)
        ' With nothing used, the bounds shrink to A1, so one cell is counted.
        Assert.Equal("Number of cells to search: 1", frm.lblFind_and_Color_Text__Number_Of_Cells.Text)
        frm.Close()
    End Sub

    <Fact>
    Public Sub Without_Excel_Selecting_A_Tab_Changes_Nothing()
        CloseExcel()
        Dim frm = ShowForm()
        ' Without Excel the tab setup does not run, so the label keeps its empty text and no
        ' default option is checked.
        SelectTab(frm, frm.TabPage12)
        Assert.Equal("", frm.lblFind_and_Color_Text__Number_Of_Cells.Text)
        SelectTab(frm, frm.TabPage18)
        Assert.False(frm.Duplicate_Values__radMarkDuplicateWithColor.Checked)
        frm.Close()
    End Sub

End Class
