Imports Express_Tools_For_Excel

Public Class ActionTests

    ''' <summary>
    ''' Joins, in file order and separated by spaces, each workbook line that starts with column
    ''' letters, row digits and "=". A whole sheet's cells then compare as one string, and lines
    ''' such as "sheet", "active" and "protected" drop out.
    ''' </summary>
    Private Shared Function Cells(ByVal sPath As String) As String
        Return String.Join(" ", IO.File.ReadAllLines(sPath).Where(Function(s) Text.RegularExpressions.Regex.IsMatch(s, "^[A-Z]+[0-9]+=")))
    End Function

    ''' <summary>
    ''' Keeps the text after the six characters "sheet " on each sheet line, joined by commas in
    ''' workbook order.
    ''' </summary>
    Private Shared Function SheetNames(ByVal sPath As String) As String
        Return String.Join(",", IO.File.ReadAllLines(sPath).Where(Function(s) s.StartsWith("sheet ")).Select(Function(s) s.Substring(6)))
    End Function

    ''' <summary>
    ''' Reaches a radio button through a non-public instance property, so a theory can pass the
    ''' button's name as InlineData. A wrong name fails with an exception instead of leaving nothing
    ''' checked.
    ''' </summary>
    Private Shared Sub Check(ByVal frm As frmExpress_Tools_For_Excel, ByVal sRadioButton As String)
        CType(GetType(frmExpress_Tools_For_Excel).GetProperty(sRadioButton, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(frm), RadioButton).Checked = True
    End Sub

    <Fact>
    Public Sub List_Sheets_Lists_The_Sheets_On_A_New_First_Sheet()
        ' "active" after "sheet Data" makes Data the active sheet.
        Dim sPath = OpenWorkbook("sheet Sales", "sheet Data", "active", "sheet Notes")
        Dim frm = ShowForm()
        SelectTab(frm, frm.TabPage2)
        frm.btnList_Sheets.PerformClick()
        Assert.Equal("Sheet1,Sales,Data,Notes", SheetNames(sPath))
        ' The new sheet Sheet1 comes first and is made active at A1. It lists the other sheets
        ' down column A in workbook order, and the old first sheet follows it in the file.
        Assert.Equal({"sheet Sheet1", "active A1", "A1=Sales", "A2=Data", "A3=Notes", "sheet Sales"}, IO.File.ReadAllLines(sPath).Take(6))
        frm.Close()
    End Sub

    <Fact>
    Public Sub Without_Excel_An_Action_Says_Excel_Is_Not_Running()
        ' With the workbook variable cleared, the action must report that Excel is not running
        ' through a message box.
        CloseExcel()
        Dim frm = ShowForm()
        SelectTab(frm, frm.TabPage2)
        Assert.Equal("Excel is not running! Open an Excel file and try again.", AnswerMessageBox(Sub() frm.btnList_Sheets.PerformClick()))
        frm.Close()
    End Sub

    ' Rows 2, 4 and 6 and columns B, D and F are empty; the selection is D4.
    <Theory>
    <InlineData("Delete_Empty_Cells__radDeleteCurrentRow", "A1=a C1=c A3=b E3=e A4=x A6=y G6=g")>
    <InlineData("Delete_Empty_Cells__radDeleteCurrentColumn", "A1=a C1=c A3=b D3=e A5=x A7=y F7=g")>
    <InlineData("Delete_Empty_Cells__radDeleteAllRows", "A1=a C1=c A2=b E2=e A3=x A4=y G4=g")>
    <InlineData("Delete_Empty_Cells__radDeleteAllColumns", "A1=a B1=c A3=b C3=e A5=x A7=y D7=g")>
    <InlineData("Delete_Empty_Cells__radDeleteAllRowsStartingFromCurrent", "A1=a C1=c A3=b E3=e A4=x A5=y G5=g")>
    <InlineData("Delete_Empty_Cells__radDeleteAllColumnsStartingFromCurrent", "A1=a C1=c A3=b D3=e A5=x A7=y E7=g")>
    Public Sub Delete_Empty_Cells_Deletes_The_Empty_Rows_Or_Columns_Of_Its_Mode(ByVal sMode As String, ByVal sExpected As String)
        ' Used rows are 1, 3, 5 and 7, and used columns are A, C, E and G. For example, the
        ' rows-from-current mode deletes only rows 4 and 6, which are at or below the selected D4.
        ' A5 moves to A4 and A7 to A5, while the empty row 2 stays, so A3 keeps its place.
        Dim sPath = OpenWorkbook("sheet S", "active D4", "A1=a", "C1=c", "A3=b", "E3=e", "A5=x", "A7=y", "G7=g")
        Dim frm = ShowForm()
        SelectTab(frm, frm.TabPage11)
        ' The mode must be checked before Start is clicked, because the click reads which button
        ' is set.
        Check(frm, sMode)
        frm.Delete_Empty_Cells__btnStart.PerformClick()
        Assert.Equal(sExpected, Cells(sPath))
        frm.Close()
    End Sub

    <Fact>
    Public Sub Delete_Empty_Cells_On_A_Protected_Sheet_Says_So_And_Deletes_Nothing()
        Dim sPath = OpenWorkbook("sheet S", "active D4", "protected", "A1=a", "A3=b")
        Dim frm = ShowForm()
        SelectTab(frm, frm.TabPage11)
        frm.Delete_Empty_Cells__radDeleteAllRows.Checked = True
        ' Only the opening of the warning is fixed, so just its start is compared.
        Assert.StartsWith("This sheet is protected.", AnswerMessageBox(Sub() frm.Delete_Empty_Cells__btnStart.PerformClick()))
        ' Both cells keep their rows, so the empty row 2 was not deleted.
        Assert.Equal("A1=a A3=b", Cells(sPath))
        frm.Close()
    End Sub

    <Theory>
    <InlineData("Sales3.5", "Name_Sheet__radNextAvailableIntDouReplace_current_name", "1.5,2.5,Data")>
    <InlineData("Sales3.5", "Name_Sheet__radNextAvailableIntDouAdd_as_a_suffix", "1.5,Sales1.5,Data")>
    <InlineData("Data", "Name_Sheet__radNextAvailableIntDouAdd_as_a_prefix", "1.5,Sales3.5,1Data")>
    Public Sub Name_Sheet_Gives_The_Active_Sheet_The_Next_Available_Number(ByVal sActive As String, ByVal sMode As String, ByVal sExpected As String)
        ' Puts "active" right after the sheet named sActive. Replace mode turns Sales3.5 into 2.5
        ' while 1.5 is taken; the suffix and prefix modes give Sales1.5 and 1Data.
        Dim sPath = OpenWorkbook({"1.5", "Sales3.5", "Data"}.SelectMany(Function(s) If(s = sActive, {"sheet " & s, "active"}, {"sheet " & s})).ToArray)
        Dim frm = ShowForm()
        SelectTab(frm, frm.TabPage26)
        Check(frm, sMode)
        frm.Name_Sheet__btnNext_available_integer_number_of_double.PerformClick()
        Assert.Equal(sExpected, SheetNames(sPath))
        frm.Close()
    End Sub

End Class
