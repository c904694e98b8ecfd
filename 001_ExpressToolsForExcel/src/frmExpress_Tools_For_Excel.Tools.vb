' Drives a set of Excel helper tools from one form, one per tab of tabAction, all working through
' the shared m_cExcel connection to the running Excel instance. Selecting or focusing a tab calls
' ConnectToExcel, reads the active sheet's last used row and column into m_iTotalRows and
' m_iTotalColumns, and then prepares the controls of the selected tab. The Number of Characters
' range and the whole-sheet deletes read those bounds later, so a tab change must run before them.
' The barcode tab renders its text with ZXing into a preview picture and can copy it to the
' clipboard. Delete Empty Cells picks one of six modes by radio button, five of them through
' DeleteEmptyRowsOrColumns, and finished actions show a balloon tip and return the status bar to
' Ready through ResetInterface.
Imports System.IO
Imports Microsoft.Office.Interop
Imports System.Runtime.InteropServices
Imports System.ComponentModel
Imports System.Management
Imports System.Threading
Imports Growl.Connector
Imports Growl.CoreLibrary
Imports System.Reflection
Imports ZXing
Imports System.Drawing.Imaging

Imports System.Text.RegularExpressions
Imports System.Runtime.InteropServices.Marshal
Imports System.Security.Permissions

Imports Express_Tools_For_Excel.Base.clsGradients
Imports Express_Tools_For_Excel.Base.clsError
Imports Express_Tools_For_Excel.Base.clsLogToFile
Imports Express_Tools_For_Excel.Base.clsLogToFile.Title

Partial Public Class frmExpress_Tools_For_Excel
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' One Excel connection for the whole form; every handler calls ConnectToExcel on it before
    ''' touching ExcelApp or oMyWorkBook.
    ''' </summary>
    Dim m_cExcel As New Base.clsExcel()

    ''' <summary>
    ''' The list of files for Batch Print, bound to the drag-and-drop grid by
    ''' Set_Batch_Print__UserDGV1_Drag_and_Drop1, which creates it with a single File_Path column
    ''' when it is still Nothing.
    ''' </summary>
    Public Property dtBatchFiles() As DataTable
        Get
            Return m_dtBatchFiles
        End Get
        Set(ByVal value As DataTable)
            m_dtBatchFiles = value
        End Set
    End Property

    ''' <summary>
    ''' Selects a tab through TabControl.SelectTab(String), which matches a tab page's Name rather
    ''' than its caption; when the tab actually changes, tabAction_Changed runs through
    ''' SelectedIndexChanged.
    ''' </summary>
    Public WriteOnly Property Set_tabAction1 As String
        Set(ByVal value As String)
            tabAction.SelectTab(value)
        End Set
    End Property

    ''' <summary>
    ''' Order matters: InitializeComponent must create the controls before the settings load, the
    ''' page removals and the painting below can touch them.
    ''' </summary>
    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        'Write the Title to the log file
        WriteToErrorLog(Title.PROGRAM_STARTED, "", "")

        'Main form settings
        m_cMainFormSettings = New Base.clsMainFormSettings

        'Load the form settings - will set FirstRun = False if it is the first load of the form on this PC
        m_cMainFormSettings.LoadFormSettings(Me)
        ' The branch is empty, so a first run on this PC gets no extra setup here.
        If m_cMainFormSettings.FirstRunOnThisPC = True Then
            'First time run on this PC
        End If

        ' With Spring set, the status label takes the free width of the strip, so long status
        ' texts stay left-aligned and readable.
        ToolStripStatusLabel1.Spring = True
        ToolStripStatusLabel1.TextAlign = ContentAlignment.MiddleLeft

        'Add any initialization after the InitializeComponent() call.
        '-------------------------------------------------------------

        tabAction.TabPages.Remove(TabPage4)

        ' Removed pages and hidden controls stay in the designer but can no longer be reached by
        ' the user.
        tabAction.TabPages.Remove(TabPage1)
        btnr.Visible = False

        GroupBox13.Visible = False
        GroupBox12.Visible = False
        GroupBox5.Visible = False
        GroupBox6.Visible = False
        GroupBox7.Visible = False
        GroupBox8.Visible = False
        chkConfirmEachPlot.Visible = False
        btnClearListDragDrop.Visible = False
        Batch_Print__UserDGV1_Drag_and_Drop.btnClearList.Visible = False
        TabFileSelection.TabPages.Remove(TabPage7)
        TabFileSelection.TabPages.Remove(TabPage8)
        TabFileSelection.TabPages.Remove(TabPage9)
        TabFileSelection.TabPages.Remove(TabPage10)
        TabFileSelection.TabPages.Remove(TabPage20)
        TabFileSelection.TabPages.Remove(TabPage20)

        ' 3000 ms; the timer is started after each finishing balloon tip.
        Timer1.Interval = 3000

        PaintControl(Me, Color.CornflowerBlue, Color.White)
        PaintControl(TabFileSelection, Color.White, Color.LightSkyBlue)
        PaintControl(tabAction, Color.White, Color.LightSkyBlue)

        '----------------------------------------------------------------------
        'Batch_Print
        '----------------------------------------------------------------------
        Set_Batch_Print__UserDGV1_Drag_and_Drop1()

        ' Cleared so the Duplicate Values count shows nothing until a search runs.
        Duplicate_Values__txtRowsFound.Text = ""
    End Sub

    Private Sub frmExpress_Tools_For_Excel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The caption is built from the assembly name and Major.Minor version, e.g. assembly
        ' "Tools" at version 2.5 gives "Tools ~ 2.5 ~ " followed by the fixed suffix.
        Me.Text = My.Application.Info.AssemblyName & " ~ " & My.Application.Info.Version.Major.ToString & "." & My.Application.Info.Version.Minor.ToString & " ~ Contoso Utilities"

        ' SelectedIndexChanged does not fire for the tab that is already showing at start-up, so
        ' the handler is called directly; it ignores sender and e, so Nothing is passed for both.
        tabAction_Changed(Nothing, Nothing)

        ResetInterface()

    End Sub

    ''' <summary>
    ''' Re-reads the sheet bounds each time the tab control gains focus, for example after the user
    ''' has edited the sheet in Excel and comes back.
    ''' </summary>
    Private Sub tabAction_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabAction.GotFocus
        tabAction_Changed(Nothing, Nothing)
    End Sub

    Private Sub tabAction_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabAction.SelectedIndexChanged

        ' Only when ConnectToExcel reports EXCEL_IS_RUNNING are the bounds read and the tab
        ' prepared; otherwise nothing in the form changes and the previous m_iTotalRows and
        ' m_iTotalColumns stay as they were.
        If m_cExcel.ConnectToExcel(True, True, True, False) = Base.clsExcel.EXCEL_CONNECTED_ENUM.EXCEL_IS_RUNNING Then
            If m_cExcel.ExcelApp IsNot Nothing Then
                If m_cExcel.ExcelApp.ActiveSheet IsNot Nothing Then
                    If Not m_cExcel.ExcelApp.ActiveSheet Is Nothing Then

                        If m_cExcel.ExcelApp.ActiveSheet.ProtectContents = True Then

                        End If

                        'Mark the current last cell to be used as the upper right bounds
                        m_cExcel.ExcelApp.ActiveSheet.UsedRange()

                        ' On a protected sheet the bounds come from Find with the "*" wildcard:
                        ' the found cell's row or column is used, and If() falls back to A1 when
                        ' Find returns Nothing, giving 1 and 1.
                        If m_cExcel.ExcelApp.ActiveSheet.ProtectContents = True Then
                            'Sheet is protected; on an empty one nothing is found and A1 is the last cell
                            m_iTotalRows = If(m_cExcel.ExcelApp.ActiveSheet.Cells.Find("*", After:=m_cExcel.ExcelApp.ActiveSheet.Cells(1, 1), LookIn:=-4123, LookAt:=1, SearchDirection:=2, SearchOrder:=1), m_cExcel.ExcelApp.ActiveSheet.Cells(1, 1)).Row
                            m_iTotalColumns = If(m_cExcel.ExcelApp.ActiveSheet.Cells.Find("*", After:=m_cExcel.ExcelApp.ActiveSheet.Cells(1, 1), LookIn:=-4123, LookAt:=1, SearchDirection:=2, SearchOrder:=2), m_cExcel.ExcelApp.ActiveSheet.Cells(1, 1)).Column
                        Else
                            ' On an unprotected sheet the row and column of the special cell
                            ' returned by SpecialCells give the bounds.
                            m_iTotalRows = m_cExcel.ExcelApp.Cells.SpecialCells(11).Row
                            m_iTotalColumns = m_cExcel.ExcelApp.Cells.SpecialCells(11).Column
                        End If

                        ' Tabs are dispatched by their visible caption, so renaming a tab's text
                        ' without changing the matching string here silently skips its setup.
                        If tabAction.SelectedTab.Text = "BarCode Labels" Then
                            'Prevent resetting all the data to the original setting if the user selects a different tab
                            If cboBarCodeLabels_Type.Items.Count = 0 Then
                                ' The Internal_Code column is added without a type, so it holds
                                ' text; the numeric enum value is stored as a string and converted
                                ' back to BarcodeFormat when the barcode is written.
                                Dim dt As New DataTable
                                dt.Columns.Add("User_Code")
                                dt.Columns.Add("Internal_Code")
                                dt.Rows.Add("Code 39", CInt(ZXing.BarcodeFormat.CODE_39))
                                dt.Rows.Add("Code 128", CInt(ZXing.BarcodeFormat.CODE_128))
                                dt.Rows.Add("PDF 417", CInt(ZXing.BarcodeFormat.PDF_417))
                                dt.Rows.Add("QR code", CInt(ZXing.BarcodeFormat.QR_CODE))
                                cboBarCodeLabels_Type.DisplayMember = "User_Code"
                                cboBarCodeLabels_Type.ValueMember = "Internal_Code"
                                ' Binding a DataSource moves the combo to its first row; the text
                                ' it had before binding is saved and put back afterwards.
                                Dim sSave As String = cboBarCodeLabels_Type.Text
                                cboBarCodeLabels_Type.DataSource = dt
                                cboBarCodeLabels_Type.Text = sSave
                            End If

                            If cboSingle_BarCode_Type.Items.Count = 0 Then
                                Dim dt As New DataTable
                                dt.Columns.Add("User_Code")
                                dt.Columns.Add("Internal_Code")
                                dt.Rows.Add("Code 39", CInt(ZXing.BarcodeFormat.CODE_39))
                                dt.Rows.Add("Code 128", CInt(ZXing.BarcodeFormat.CODE_128))
                                dt.Rows.Add("PDF 417", CInt(ZXing.BarcodeFormat.PDF_417))
                                dt.Rows.Add("QR code", CInt(ZXing.BarcodeFormat.QR_CODE))
                                cboSingle_BarCode_Type.DisplayMember = "User_Code"
                                cboSingle_BarCode_Type.ValueMember = "Internal_Code"
                                Dim sSave As String = cboSingle_BarCode_Type.Text
                                cboSingle_BarCode_Type.DataSource = dt
                                cboSingle_BarCode_Type.Text = sSave

                                ' Renders the preview with the newly bound type, since the picture
                                ' is otherwise only refreshed when the text to encode changes.
                                txtSingle_BarCode_Text_to_encode_TextChanged(Nothing, Nothing)
                            End If
                        Else
                            If tabAction.SelectedTab.Text = "test" Then

                            ElseIf tabAction.SelectedTab.Text = "List Sheets" Then

                            ElseIf tabAction.SelectedTab.Text = "Sort Sheets" Then

                            ElseIf tabAction.SelectedTab.Text = "Delete Empty Cells" Then

                            ElseIf tabAction.SelectedTab.Text = "Batch Print" Then
                                Set_Batch_Print__UserDGV1_Drag_and_Drop1()

                            ElseIf tabAction.SelectedTab.Text = "Find and Color Text" Then

                                ' Set on every visit to this tab, so the tips stay in place after
                                ' any other code changes them.
                                ToolTip1.SetToolTip(Me, "Note : Only cells formatted as text can have the font color changed based on individual character match. If the cell is in a format other then text, all characters in the cell will have the same color.")
                                ToolTip1.SetToolTip(txtFind_and_Color_Text__Text, "Note : Only cells formatted as text can have the font color changed based on individual character match. If the cell is in a format other then text, all characters in the cell will have the same color.")

                                btnFind_and_Color_Text__Color_Selection.ForeColor = System.Drawing.Color.FromArgb(0, 0, 255)
                                btnFind_and_Color_Text__Color_Selection.BackColor = System.Drawing.Color.FromArgb(255, 255, 0)
                                ' Counts the whole bounded block, e.g. 20 rows by 5 columns gives
                                ' "Number of cells to search: 100".
                                lblFind_and_Color_Text__Number_Of_Cells.Text = "Number of cells to search: " & (m_iTotalRows * m_iTotalColumns)

                                txtFind_and_Color_Text__Text.Select()

                            ElseIf tabAction.SelectedTab.Text = "Number of Characters" Then

                                btnNumber_of_Characters__Color_Selection.ForeColor = System.Drawing.Color.FromArgb(0, 0, 255)
                                btnNumber_of_Characters__Color_Selection.BackColor = System.Drawing.Color.FromArgb(255, 255, 0)

                                ToolTip1.SetToolTip(txtNumber_of_Characters__Value_To_Compare, "Enter Number of Characters to Compare.")

                                ' Setting Checked raises CheckedChanged only when the value
                                ' actually changes, so the handler is also called directly to
                                ' rebuild the range from the bounds just read.
                                radNumber_of_Characters__Current_Column.Checked = True
                                radAllCellsinCurrentSheet_CheckedChanged(Nothing, Nothing)


                            ElseIf tabAction.SelectedTab.Text = "Select Unlocked Cells" Then


                            ElseIf tabAction.SelectedTab.Text = "Prefix Suffix" Then


                            ElseIf tabAction.SelectedTab.Text = "Duplicate Values" Then

                                Duplicate_Values__radMarkDuplicateWithColor.Checked = True

                            ElseIf tabAction.SelectedTab.Text = "Match And Copy" Then


                            ElseIf tabAction.SelectedTab.Text = "Combinations" Then

                            ElseIf tabAction.SelectedTab.Text = "Edit Cell" Then
                                Edit_Cell__Load()


                            ElseIf tabAction.SelectedTab.Text = "test" Then


                            ElseIf tabAction.SelectedTab.Text = "Word Match" Then
                            End If
                        End If

                    End If
                End If
            End If
        Else

        End If

    End Sub

    Private Sub btnList_Sheets_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnList_Sheets.Click

        ' Stops before any work when Excel is not running, so ListSheets is never handed an
        ' unconnected m_cExcel.
        If m_cExcel.ConnectToExcel(True, True, True, True) <> Base.clsExcel.EXCEL_CONNECTED_ENUM.EXCEL_IS_RUNNING Then
            'Did the user have Excel open with a worksheet ready to use?
            MsgBox("Excel is not running! Open an Excel file and try again.")
            Exit Sub
        End If

        Dim clsListSheets1 As New clsListSheets
        Dim iRows As Integer
        ' The count that ListSheets returns is reported to the user as the number of sheets
        ' listed.
        iRows = clsListSheets1.ListSheets(m_cExcel, Me)

        NotifyIcon1.Visible = True
        ' The balloon is shown for 2000 ms.
        NotifyIcon1.ShowBalloonTip(2000, My.Application.Info.Title, "Finished listing " & iRows.ToString & " sheets!", ToolTipIcon.Info)
        Timer1.Start()

        ResetInterface()

    End Sub

    Private Sub btnSingle_BarCode_CopyToClipboard_Click(sender As Object, e As EventArgs) Handles btnSingle_BarCode_CopyToClipboard.Click

        ' Only the type is checked here; with empty text the bitmap comes back Nothing and nothing
        ' is copied.
        If cboSingle_BarCode_Type.Text = "" Then
            MsgBox("Please select a barcode type!")
            Exit Sub
        End If

        Dim bmp As Bitmap = Single_BarCode_GetBarCodeBitmap()
        If Not bmp Is Nothing Then
            My.Computer.Clipboard.SetImage(bmp)
        End If

    End Sub

    ''' <summary>
    ''' Every edit rebuilds the preview; the old image is disposed first so its bitmap is freed, and
    ''' the picture is cleared when no bitmap can be made.
    ''' </summary>
    Private Sub txtSingle_BarCode_Text_to_encode_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSingle_BarCode_Text_to_encode.TextChanged
        Dim bmp As Bitmap = Single_BarCode_GetBarCodeBitmap()
        If picSingle_BarCode.Image IsNot Nothing Then picSingle_BarCode.Image.Dispose()
        If Not bmp Is Nothing Then
            picSingle_BarCode.Image = bmp
        Else
            picSingle_BarCode.Image = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Returns a new bitmap of the text in the selected format, or Nothing when no type is
    ''' selected, the text is empty, or the writer throws; any exception message is shown in
    ''' lblBarCodes_Error, and the label is cleared on every other path.
    ''' </summary>
    Private Function Single_BarCode_GetBarCodeBitmap() As Bitmap

        Try
            If cboSingle_BarCode_Type.SelectedValue IsNot Nothing AndAlso txtSingle_BarCode_Text_to_encode.Text <> "" Then
                Dim bcWriter As BarcodeWriter = New BarcodeWriter()

                ' SelectedValue holds the Internal_Code text, converted here to the BarcodeFormat
                ' enum.
                Dim format As BarcodeFormat = cboSingle_BarCode_Type.SelectedValue

                bcWriter.Format = format
                Dim codeBitmap As Bitmap = bcWriter.Write(txtSingle_BarCode_Text_to_encode.Text)
                ' The caller gets its own copy, so disposing the writer's bitmap on the next line
                ' leaves the returned one usable.
                Dim bmp As New Bitmap(codeBitmap)
                codeBitmap.Dispose()
                lblBarCodes_Error.Text = ""
                Return bmp
            Else
                lblBarCodes_Error.Text = ""
                Return Nothing
            End If

        Catch ex As Exception
            lblBarCodes_Error.Text = ex.Message
            Return Nothing
        End Try

    End Function

    Private Sub Delete_Empty_Cells__btnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Delete_Empty_Cells__btnStart.Click

        Dim sFinished As String = String.Empty

        ' Requires a running Excel; the work below also needs oMyWorkBook to be set.
        If Not m_cExcel.ConnectToExcel(True, True, True, True) = Base.clsExcel.EXCEL_CONNECTED_ENUM.EXCEL_IS_RUNNING Then
            'Did the user have Excel open with a worksheet ready to use?
            MsgBox("Excel is not running! Open an Excel file and try again.")
            Exit Sub
        End If

        If Not m_cExcel.oMyWorkBook Is Nothing Then
            ' The status bar turns red while the deletion runs and goes back to normal through
            ' ResetInterface.
            ToolStripStatusLabel1.ForeColor = System.Drawing.Color.FromKnownColor(KnownColor.Control)
            ToolStripStatusLabel1.BackColor = System.Drawing.Color.Red

            Cursor = Cursors.Default

            ToolStripStatusLabel1.Text = "Searching..."
            ' Lets the form repaint "Searching..." before the Excel calls block the UI thread.
            Application.DoEvents()

            ' Exactly one radio decides the mode; each function returns the number of rows or
            ' columns it deleted, e.g. "Finished deleting 3 row(s).".
            If Delete_Empty_Cells__radDeleteCurrentRow.Checked = True Then

                sFinished = "Finished deleting " & DeleteCurrentRow().ToString & " row."

            ElseIf Delete_Empty_Cells__radDeleteCurrentColumn.Checked = True Then

                sFinished = "Finished deleting " & DeleteCurrentColumn().ToString & " column."

            ElseIf Delete_Empty_Cells__radDeleteAllRows.Checked = True Then

                sFinished = "Finished deleting " & DeleteAllRows().ToString & " row(s)."

            ElseIf Delete_Empty_Cells__radDeleteAllColumns.Checked = True Then

                sFinished = "Finished deleting " & DeleteAllColumns().ToString & " column(s)."

            ElseIf Delete_Empty_Cells__radDeleteAllRowsStartingFromCurrent.Checked = True Then

                sFinished = "Finished deleting " & DeleteAllRowsStartingFromCurrent().ToString & " row(s)."



            ElseIf Delete_Empty_Cells__radDeleteAllColumnsStartingFromCurrent.Checked = True Then

                sFinished = "Finished deleting " & DeleteAllColumnsStartingFromCurrent().ToString & " column(s)."

            End If

            ResetInterface()

            NotifyIcon1.Visible = True
            NotifyIcon1.ShowBalloonTip(3000, My.Application.Info.Title, sFinished, ToolTipIcon.Info)
            Timer1.Start()
        End If

    End Sub

    ''' <summary>
    ''' Deletes the row of the selection's first cell when that row has no content, returning 1,
    ''' otherwise 0; a protected sheet or any error also gives 0.
    ''' </summary>
    Private Function DeleteCurrentRow() As Int32

        ' Read before the Try so the Finally block can put back the user's own calculation mode.
        Dim iCalculation As Int32 = m_cExcel.ExcelApp.Calculation
        Try
            If m_cExcel.ExcelApp.ActiveSheet Is Nothing Then
                Return 0
            End If

            If m_cExcel.ExcelApp.ActiveSheet.ProtectContents = True Then
                MsgBox("This sheet is protected. To remove protection use Unprotect Sheet command from Tools menu, Protection submenu.")
                Return 0
            Else
                m_cExcel.ExcelApp.ActiveSheet.UsedRange()
            End If

            ' Screen updating and calculation are switched off so the delete does not redraw or
            ' recalculate the sheet. The Finally block turns screen updating back on and restores
            ' the calculation mode the user had.
            m_cExcel.ExcelApp.ScreenUpdating = False
            m_cExcel.ExcelApp.Calculation = -4135

            Dim iRow As Int32
            Dim bEmpty As Boolean

            ' For a multi-row selection Selection.Row is its top row, so only that row is tested
            ' and deleted.
            bEmpty = RowHasAllCellsEmpty(m_cExcel.ExcelApp.Selection.Row)

            If bEmpty = True Then

                Dim sSheetName As String
                ' The name is passed so DeleteRow can address the sheet through oMyWorkBook.
                sSheetName = m_cExcel.ExcelApp.ActiveSheet.Name.ToString

                iRow = CInt(m_cExcel.ExcelApp.Selection.Row)
                DeleteRow(sSheetName, iRow)

                Return 1

            Else
                Return 0

            End If
        Catch ex As Exception
            FormatErrorText(ex)
            Return 0
        Finally
            m_cExcel.ExcelApp.ScreenUpdating = True
            m_cExcel.ExcelApp.Calculation = iCalculation
        End Try

    End Function

    ''' <summary>
    ''' The status label back to its resting text and colours, and the default cursor.
    ''' </summary>
    Private Sub ResetInterface()
        ' Called at load and after each finished action to undo the red "Searching..." state.
        ToolStripStatusLabel1.Text = "Ready"
        ToolStripStatusLabel1.ForeColor = System.Drawing.SystemColors.ControlText
        ToolStripStatusLabel1.BackColor = System.Drawing.SystemColors.Control
        Cursor = Cursors.Default
    End Sub

    Private Sub Set_Batch_Print__UserDGV1_Drag_and_Drop1()
        ' Created only once, so the file list survives later visits to the Batch Print tab that
        ' rebind the grid.
        If dtBatchFiles Is Nothing Then
            dtBatchFiles = New DataTable
            dtBatchFiles.Columns.Add("File_Path")
        End If
        Batch_Print__UserDGV1_Drag_and_Drop.DataGridView1.DataSource = dtBatchFiles
    End Sub

    ''' <summary>
    ''' Fills the Edit Cell page from the active cell: its value, its number of characters and its
    ''' number format.
    ''' </summary>
    Private Sub Edit_Cell__Load()
        Try
            ' An empty cell's Value is Nothing, which CStr turns into "", giving a count of 0;
            ' with no workbook open the error goes to FormatErrorText.
            Dim oCell As Object = m_cExcel.ExcelApp.ActiveCell
            Edit_Cell__txtExisting_Cell_Value.Text = CStr(oCell.Value)
            Edit_Cell__txtCell_Value.Text = Edit_Cell__txtExisting_Cell_Value.Text
            Edit_Cell__lblExisting_Number_of_Characters.Text = Edit_Cell__txtExisting_Cell_Value.Text.Length.ToString
            Edit_Cell__lblNew_Number_of_Characters.Text = Edit_Cell__txtCell_Value.Text.Length.ToString
            Edit_Cell__lblCell_Format.Text = CStr(oCell.NumberFormat)
        Catch ex As Exception
            FormatErrorText(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Sets the range that Number of Characters works on to the cells of the checked scope, up to
    ''' the bounds that the tab change read, and shows how many they are.
    ''' </summary>
    Private Sub radAllCellsinCurrentSheet_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radNumber_of_Characters__Selection.CheckedChanged, radNumber_of_Characters__Current_Row.CheckedChanged, radNumber_of_Characters__Current_Column.CheckedChanged, radNumber_of_Characters__All_Cells_in_Current_Sheet.CheckedChanged
        ' The radio events can fire before any connection exists, so nothing is read without an
        ' Excel application.
        If m_cExcel.ExcelApp Is Nothing Then Exit Sub
        Try
            Dim oSheet As Object = m_cExcel.ExcelApp.ActiveSheet
            Dim oCell As Object = m_cExcel.ExcelApp.ActiveCell
            If radNumber_of_Characters__Selection.Checked = True Then
                m_oNumber_of_Characters__SelectionRange = m_cExcel.ExcelApp.Selection
            ElseIf radNumber_of_Characters__Current_Row.Checked = True Then
                ' For an active cell in row 7 with m_iTotalColumns = 5 this is A7:E7, five cells.
                m_oNumber_of_Characters__SelectionRange = oSheet.Range(oSheet.Cells(oCell.Row, 1), oSheet.Cells(oCell.Row, m_iTotalColumns))
            ElseIf radNumber_of_Characters__Current_Column.Checked = True Then
                ' For an active cell in column C with m_iTotalRows = 12 this is C1:C12, twelve
                ' cells.
                m_oNumber_of_Characters__SelectionRange = oSheet.Range(oSheet.Cells(1, oCell.Column), oSheet.Cells(m_iTotalRows, oCell.Column))
            Else
                m_oNumber_of_Characters__SelectionRange = oSheet.Range(oSheet.Cells(1, 1), oSheet.Cells(m_iTotalRows, m_iTotalColumns))
            End If
            lblNumber_of_Characters__Number_of_cells.Text = "Number of cells to search: " & m_oNumber_of_Characters__SelectionRange.Count
        Catch ex As Exception
            FormatErrorText(ex)
        End Try
    End Sub

    Private Function DeleteCurrentColumn() As Int32
        ' bCurrentOnly makes the first and last index the selection's column, so at most one
        ' column is deleted.
        Return DeleteEmptyRowsOrColumns(False, True, False)
    End Function

    Private Function DeleteAllRows() As Int32
        ' Every row from the last bounded row down to row 1.
        Return DeleteEmptyRowsOrColumns(True, False, False)
    End Function

    Private Function DeleteAllColumns() As Int32
        Return DeleteEmptyRowsOrColumns(False, False, False)
    End Function

    Private Function DeleteAllRowsStartingFromCurrent() As Int32
        ' From the last bounded row down to the selection's row, including it.
        Return DeleteEmptyRowsOrColumns(True, False, True)
    End Function

    Private Function DeleteAllColumnsStartingFromCurrent() As Int32
        Return DeleteEmptyRowsOrColumns(False, False, True)
    End Function

    ''' <summary>
    ''' Deletes the empty rows (bRows) or columns of the active sheet: the selection's first one only
    ''' (bCurrentOnly), or those from the last one of the bounds that the tab change read up to the
    ''' selection's (bFromCurrent) or to the first. Working from the last one up, a deletion shifts
    ''' none that is still to be checked. Returns the number deleted, 0 for a protected sheet or an
    ''' error, as DeleteCurrentRow does.
    ''' </summary>
    Private Function DeleteEmptyRowsOrColumns(ByVal bRows As Boolean, ByVal bCurrentOnly As Boolean, ByVal bFromCurrent As Boolean) As Int32

        ' Saved outside the Try so Finally can restore it however the function exits.
        Dim iCalculation As Int32 = m_cExcel.ExcelApp.Calculation
        Try
            If m_cExcel.ExcelApp.ActiveSheet Is Nothing Then
                Return 0
            End If

            If m_cExcel.ExcelApp.ActiveSheet.ProtectContents = True Then
                MsgBox("This sheet is protected. To remove protection use Unprotect Sheet command from Tools menu, Protection submenu.")
                Return 0
            Else
                m_cExcel.ExcelApp.ActiveSheet.UsedRange()
            End If

            ' Screen updating and calculation are turned off the same way as in DeleteCurrentRow
            ' and restored in Finally.
            m_cExcel.ExcelApp.ScreenUpdating = False
            m_cExcel.ExcelApp.Calculation = -4135

            Dim sSheetName As String = m_cExcel.ExcelApp.ActiveSheet.Name.ToString
            ' For rows with selection row 4 and m_iTotalRows = 10: bFromCurrent gives iFirst 4 and
            ' iLast 10, bCurrentOnly gives 4 and 4, and neither gives 1 and 10.
            Dim iCurrent As Int32 = CInt(If(bRows, m_cExcel.ExcelApp.Selection.Row, m_cExcel.ExcelApp.Selection.Column))
            Dim iFirst As Int32 = If(bCurrentOnly Or bFromCurrent, iCurrent, 1)
            Dim iLast As Int32 = If(bCurrentOnly, iCurrent, If(bRows, m_iTotalRows, m_iTotalColumns))
            Dim iDeleted As Int32 = 0

            ' Counts down: deleting row 8 moves rows 9 and 10 up, but they have already been
            ' checked, so no row is skipped or tested twice.
            For iLoop As Int32 = iLast To iFirst Step -1
                If bRows AndAlso RowHasAllCellsEmpty(iLoop) Then
                    DeleteRow(sSheetName, iLoop)
                    iDeleted += 1
                ElseIf Not bRows AndAlso ColumnHasAllCellsEmpty(iLoop) Then
                    DeleteColumn(sSheetName, iLoop)
                    iDeleted += 1
                End If
            Next

            Return iDeleted
        Catch ex As Exception
            FormatErrorText(ex)
            Return 0
        Finally
            m_cExcel.ExcelApp.ScreenUpdating = True
            m_cExcel.ExcelApp.Calculation = iCalculation
        End Try

    End Function

    Private Function RowHasAllCellsEmpty(ByVal iRow As Int32) As Boolean
        ' Find with the "*" wildcard matches any cell that holds something; Nothing back means the
        ' row has no content.
        Return m_cExcel.ExcelApp.ActiveSheet.Rows(iRow).Find("*", LookIn:=-4123, LookAt:=1) Is Nothing
    End Function

    Private Function ColumnHasAllCellsEmpty(ByVal iColumn As Int32) As Boolean
        ' Same test as RowHasAllCellsEmpty, applied to one column.
        Return m_cExcel.ExcelApp.ActiveSheet.Columns(iColumn).Find("*", LookIn:=-4123, LookAt:=1) Is Nothing
    End Function

    Private Sub DeleteRow(ByVal sSheetName As String, ByVal iRow As Int32)
        ' The sheet is looked up by name in oMyWorkBook; the rows below move up one, which is why
        ' callers delete from the bottom.
        m_cExcel.oMyWorkBook.Sheets(sSheetName).Rows(iRow).Delete()
    End Sub

    Private Sub DeleteColumn(ByVal sSheetName As String, ByVal iColumn As Int32)
        ' Columns to the right shift left by one, so callers work from the rightmost column back.
        m_cExcel.oMyWorkBook.Sheets(sSheetName).Columns(iColumn).Delete()
    End Sub

End Class
