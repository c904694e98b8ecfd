' Declares the controls and form-level fields of a Windows Forms window that gathers spreadsheet
' tools, such as barcode labels, batch printing, deleting empty cells, colouring matches, prefixes
' and suffixes, duplicates, match-and-copy, case changes, word matching and sheet sorting and
' naming. Each tool's controls share a name prefix, often joined to the control name by a double
' underscore, so a tool's inputs can be found by searching for that prefix. Controls are Friend
' WithEvents fields, so handlers bound with Handles clauses stay attached to whichever instance
' the field currently holds. Six private fields hold form-level state: a settings object, row and
' column totals, a DataTable of batch files and two Object-typed references. Base is imported for
' the UserDGV grid control, which backs the drag-and-drop file list and the word-match results.
Imports Base

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmExpress_Tools_For_Excel
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the form's settings object; it is Nothing until assigned, so any member access before
    ''' assignment throws a NullReferenceException.
    ''' </summary>
    Private m_cMainFormSettings As clsMainFormSettings
    ''' <summary>
    ''' Integer fields start at 0, so a zero total cannot be told apart from a total that has not
    ''' been computed yet.
    ''' </summary>
    Private m_iTotalRows As Integer
    Private m_iTotalColumns As Integer
    ''' <summary>
    ''' Starts as Nothing; rows can only be added after the table's columns are defined, and each
    ''' added row must fit that column schema.
    ''' </summary>
    Private m_dtBatchFiles As DataTable
    ''' <summary>
    ''' Typed as Object, so every member access on it is late bound and resolved at run time; a
    ''' wrong member name or argument fails only when that line runs, not at build time.
    ''' </summary>
    Private m_oNumber_of_Characters__SelectionRange As Object
    ''' <summary>
    ''' Also typed as Object and late bound, and it does not follow the m_ prefix that the other
    ''' private fields use.
    ''' </summary>
    Private shCombinations As Object

    ''' <summary>
    ''' WithEvents means that assigning a new instance to this field detaches Handles-clause
    ''' handlers from the old control and attaches them to the new one, and setting it to Nothing
    ''' detaches them.
    ''' </summary>
    Friend WithEvents tabAction As System.Windows.Forms.TabControl
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    ''' <summary>
    ''' The barcode-label batch is driven by the controls below: a barcode type, a label layout
    ''' radio choice, five line-column boxes and a source workbook with sheet number and start row.
    ''' </summary>
    Friend WithEvents BarCode_Labels__btnStartBatch As System.Windows.Forms.Button
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cboBarCodeLabels_Type As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' The four layout radio buttons exclude each other only if they are siblings in the same
    ''' container, so moving one to another GroupBox lets two layouts be checked at once.
    ''' </summary>
    Friend WithEvents radBarCodeLabels_4x3 As System.Windows.Forms.RadioButton
    Friend WithEvents radBarCodeLabels_4x2 As System.Windows.Forms.RadioButton
    Friend WithEvents radBarCodeLabels_3x1 As System.Windows.Forms.RadioButton
    Friend WithEvents radBarCodeLabels_2x1 As System.Windows.Forms.RadioButton
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Line column boxes are TextBoxes, so each column reference arrives as a string and must be
    ''' parsed or validated before it can index the sheet.
    ''' </summary>
    Friend WithEvents txtBarCodeLabels_Line2Column As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtBarCodeLabels_Line5Column As System.Windows.Forms.TextBox
    Friend WithEvents txtBarCodeLabels_Line4Column As System.Windows.Forms.TextBox
    Friend WithEvents txtBarCodeLabels_Line1Column As System.Windows.Forms.TextBox
    Friend WithEvents txtBarCodeLabels_Line3Column As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    ''' <summary>
    ''' The start row and sheet number are plain strings; empty or non-numeric input has to be
    ''' rejected before conversion, or the conversion throws.
    ''' </summary>
    Friend WithEvents txtBarCodeLabels_ReadStartAtRow As System.Windows.Forms.TextBox
    Friend WithEvents txtBarCodeLabels_ReadSheetNumber As System.Windows.Forms.TextBox
    ''' <summary>
    ''' This button is paired with txtBarCodeLabels_ReadDataFromExcelFile, which shows the chosen
    ''' workbook path.
    ''' </summary>
    Friend WithEvents btnLoadListfromExcel_SelectExcelFile As System.Windows.Forms.Button
    Friend WithEvents txtBarCodeLabels_ReadDataFromExcelFile As System.Windows.Forms.TextBox
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    ''' <summary>
    ''' Error label for the single-barcode tab, next to the picture box that shows the encoded
    ''' image, the text to encode and the barcode type selector.
    ''' </summary>
    Friend WithEvents lblBarCodes_Error As System.Windows.Forms.Label
    Friend WithEvents picSingle_BarCode As System.Windows.Forms.PictureBox
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents txtSingle_BarCode_Text_to_encode As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Copy-to-clipboard works through the Windows clipboard, which the framework accesses only
    ''' from a single-threaded apartment thread such as the UI thread.
    ''' </summary>
    Friend WithEvents btnSingle_BarCode_CopyToClipboard As System.Windows.Forms.Button
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents cboSingle_BarCode_Type As System.Windows.Forms.ComboBox
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents btnList_Sheets As System.Windows.Forms.Button
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents Open_Links_In_Browser__btnStart As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    ''' <summary>
    ''' btnr is used as named.
    ''' </summary>
    Friend WithEvents btnr As System.Windows.Forms.Button
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    ''' <summary>
    ''' Batch-print tab: sheet selection options, scaling, number of copies, orientation, per-plot
    ''' confirmation, and media size and plot device lists, with files taken from drag and drop, an
    ''' Excel list, folder search or open documents.
    ''' </summary>
    Friend WithEvents tabBatch_Print As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents txtSheetNumber As System.Windows.Forms.TextBox
    Friend WithEvents Option23 As System.Windows.Forms.RadioButton
    Friend WithEvents Option22 As System.Windows.Forms.RadioButton
    Friend WithEvents Option21 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    ''' <summary>
    ''' chkScaleToFit sits beside txtScale, and the two describe competing scale settings, so code
    ''' reading them has to decide which one wins when both are set.
    ''' </summary>
    Friend WithEvents chkScaleToFit As System.Windows.Forms.CheckBox
    Friend WithEvents txtScale As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Copies is entered as text, so zero, negative or non-numeric values reach the code unless
    ''' they are checked first.
    ''' </summary>
    Friend WithEvents txtNumberCopies As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents rad90Degrees As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' Orientation is a three-way radio choice: auto-select, 0 degrees or 90 degrees.
    ''' </summary>
    Friend WithEvents radAutoSelectOrientation As System.Windows.Forms.RadioButton
    Friend WithEvents rad0Degrees As System.Windows.Forms.RadioButton
    Friend WithEvents chkConfirmEachPlot As System.Windows.Forms.CheckBox
    Friend WithEvents Batch_Print__btnStart_Batch As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Nested TabControl whose pages choose where the batch file list comes from.
    ''' </summary>
    Friend WithEvents TabFileSelection As System.Windows.Forms.TabControl
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    ''' <summary>
    ''' Grid from the Base library that receives dragged files; btnExportToExcelDragDrop and
    ''' btnClearListDragDrop act on its contents.
    ''' </summary>
    Friend WithEvents Batch_Print__UserDGV1_Drag_and_Drop As Base.UserDGV
    Friend WithEvents btnExportToExcelDragDrop As System.Windows.Forms.Button
    Friend WithEvents btnClearListDragDrop As System.Windows.Forms.Button
    Friend WithEvents TabPage7 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Yes/No radio pair that decides whether duplicate file entries are kept when the list is
    ''' loaded from Excel.
    ''' </summary>
    Friend WithEvents optDuplicatesYes As System.Windows.Forms.RadioButton
    Friend WithEvents optDuplicatesNo As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents btnSelectFolderListTab As System.Windows.Forms.Button
    Friend WithEvents txtUseFolderListTab As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Chooses between file paths stored in the Excel sheet and a folder given in
    ''' txtUseFolderListTab.
    ''' </summary>
    Friend WithEvents optFileLocationInExcelLoadList As System.Windows.Forms.RadioButton
    Friend WithEvents optUseFolderLoadList As System.Windows.Forms.RadioButton
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtReadStartAtRow As System.Windows.Forms.TextBox
    ''' <summary>
    ''' The look-up column, sheet number and start row tell the reader where the file names sit in
    ''' the workbook named by txtReadDataFromFile.
    ''' </summary>
    Friend WithEvents txtReadLookUpColumn As System.Windows.Forms.TextBox
    Friend WithEvents txtReadSheetNumber As System.Windows.Forms.TextBox
    Friend WithEvents btnSelectExcelFile As System.Windows.Forms.Button
    Friend WithEvents txtReadDataFromFile As System.Windows.Forms.TextBox
    Friend WithEvents TabPage8 As System.Windows.Forms.TabPage
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents btnSelectFiles As System.Windows.Forms.Button
    Friend WithEvents btnExportToExcelSearchFolders As System.Windows.Forms.Button
    Friend WithEvents btnClearListSearchFolders As System.Windows.Forms.Button
    ''' <summary>
    ''' Label used to show the file count from the folder search; chkUseSubFolders sets whether the
    ''' search goes into subfolders.
    ''' </summary>
    Friend WithEvents lblSearchFoldersTotalFiles As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents btnSelectFolder As System.Windows.Forms.Button
    Friend WithEvents chkUseSubFolders As System.Windows.Forms.CheckBox
    Friend WithEvents TabPage9 As System.Windows.Forms.TabPage
    Friend WithEvents chkCloseAllFiles As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Open-documents page: either all open documents or only the active one, with an option to
    ''' close the files.
    ''' </summary>
    Friend WithEvents optProcessAllOpenDoc As System.Windows.Forms.RadioButton
    Friend WithEvents TabPage10 As System.Windows.Forms.TabPage
    Friend WithEvents optProcessActiveDoc As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' When checked, this implies the size stored in each document overrides the size chosen in
    ''' lstMediaSizes.
    ''' </summary>
    Friend WithEvents chkUseSizeSavedInDoc As System.Windows.Forms.CheckBox
    Friend WithEvents lstMediaSizes As System.Windows.Forms.ListBox
    Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Friend WithEvents lstPlotDevices As System.Windows.Forms.ListBox
    Friend WithEvents TabPage11 As System.Windows.Forms.TabPage
    ''' <summary>
    ''' Delete-empty-cells tab: the radio buttons choose the scope, covering the current row or
    ''' column, all rows or columns, or all starting from the current one; those last two are
    ''' declared further down.
    ''' </summary>
    Friend WithEvents Delete_Empty_Cells__btnStart As System.Windows.Forms.Button
    Friend WithEvents Delete_Empty_Cells__radDeleteAllColumns As System.Windows.Forms.RadioButton
    Friend WithEvents Delete_Empty_Cells__radDeleteAllRows As System.Windows.Forms.RadioButton
    Friend WithEvents Delete_Empty_Cells__radDeleteCurrentColumn As System.Windows.Forms.RadioButton
    Friend WithEvents Delete_Empty_Cells__radDeleteCurrentRow As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' A NotifyIcon shows an icon in the taskbar notification area while visible; if it is not
    ''' hidden or disposed when the form closes, the icon can stay in the tray until the mouse
    ''' passes over it.
    ''' </summary>
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread, so its handler can touch these controls
    ''' directly but blocks the UI while it runs.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents TabPage12 As System.Windows.Forms.TabPage
    ''' <summary>
    ''' One ToolTip component serves many controls, each given its own text through SetToolTip.
    ''' </summary>
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents GroupBox14 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Find-and-colour tab: the scope is selected cells or all cells, the match target is text,
    ''' formulas or unprotected cells, and the colour buttons pick cell and font colours that the
    ''' check boxes turn on or off.
    ''' </summary>
    Friend WithEvents radFind_and_Color_Text__Selected_Cells As System.Windows.Forms.RadioButton
    Friend WithEvents radFind_and_Color_Text__All_Cells As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox15 As System.Windows.Forms.GroupBox
    Friend WithEvents radFind_and_Color_Text__Unprotected_Cells As System.Windows.Forms.RadioButton
    Friend WithEvents radFind_and_Color_Text__Formulas As System.Windows.Forms.RadioButton
    Friend WithEvents radFind_and_Color_Text__Text As System.Windows.Forms.RadioButton
    Friend WithEvents txtFind_and_Color_Text__Text As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox16 As System.Windows.Forms.GroupBox
    Friend WithEvents chkFind_and_Color_Text__Cell_Color As System.Windows.Forms.CheckBox
    Friend WithEvents chkFind_and_Color_Text__Font_Color As System.Windows.Forms.CheckBox
    Friend WithEvents btnFind_and_Color_Text__Color_Selection As System.Windows.Forms.Button
    Friend WithEvents btnFind_and_Color_Text__Cell_Color As System.Windows.Forms.Button
    Friend WithEvents btnFind_and_Color_Text__Font_Color As System.Windows.Forms.Button
    Friend WithEvents btnFind_and_Color_Text__Start As System.Windows.Forms.Button
    ''' <summary>
    ''' Label that reports how many cells matched.
    ''' </summary>
    Friend WithEvents lblFind_and_Color_Text__Number_Of_Cells As System.Windows.Forms.Label
    Friend WithEvents TabPage13 As System.Windows.Forms.TabPage
    ''' <summary>
    ''' Start button of the unlocked-cell selection tab.
    ''' </summary>
    Friend WithEvents btnSelect_Unlocked_Cells_Start As System.Windows.Forms.Button
    Friend WithEvents TabPage14 As System.Windows.Forms.TabPage
    ''' <summary>
    ''' Nested tabs split prefix/suffix work into an adding page and a removing page.
    ''' </summary>
    Friend WithEvents tabPrefix_Suffix As System.Windows.Forms.TabControl
    Friend WithEvents TabPage15 As System.Windows.Forms.TabPage
    ''' <summary>
    ''' Text to add, placed before or after each value depending on radPrefixAdd or radSuffixAdd.
    ''' </summary>
    Friend WithEvents txtValueAdd As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox17 As System.Windows.Forms.GroupBox
    Friend WithEvents radSuffixAdd As System.Windows.Forms.RadioButton
    Friend WithEvents radPrefixAdd As System.Windows.Forms.RadioButton
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents btnPrefix_Suffix__Start_Adding As System.Windows.Forms.Button
    Friend WithEvents TabPage16 As System.Windows.Forms.TabPage
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents btnPrefix_Suffix__StartRemoving As System.Windows.Forms.Button
    ''' <summary>
    ''' Characters to remove arrive as a string, removed from the start or end depending on the
    ''' radio pair below.
    ''' </summary>
    Friend WithEvents txtPrefix_Suffix__Characters_To_Remove As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox18 As System.Windows.Forms.GroupBox
    Friend WithEvents radPrefix_Suffix__Suffix_Remove As System.Windows.Forms.RadioButton
    Friend WithEvents radPrefix_Suffix__Prefix_Remove As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox19 As System.Windows.Forms.GroupBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents TabPage17 As System.Windows.Forms.TabPage
    ''' <summary>
    ''' Number-of-characters tab: the scope is the selection, the current row, the current column or
    ''' all cells in the sheet, and the comparison is less than, greater than or equal to the value
    ''' in txtNumber_of_Characters__Value_To_Compare.
    ''' </summary>
    Friend WithEvents lblNumber_of_Characters__Number_of_cells As System.Windows.Forms.Label
    Friend WithEvents GroupBox20 As System.Windows.Forms.GroupBox
    Friend WithEvents chkNumber_of_Characters__Cell_Color As System.Windows.Forms.CheckBox
    Friend WithEvents btnNumber_of_Characters__Color_Selection As System.Windows.Forms.Button
    Friend WithEvents btnNumber_of_Characters__Cell_Color As System.Windows.Forms.Button
    Friend WithEvents btnNumber_of_Characters__Font_Color As System.Windows.Forms.Button
    Friend WithEvents chkNumber_of_Characters__Font_Color As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox21 As System.Windows.Forms.GroupBox
    Friend WithEvents radNumber_of_Characters__Current_Column As System.Windows.Forms.RadioButton
    Friend WithEvents radNumber_of_Characters__Current_Row As System.Windows.Forms.RadioButton
    Friend WithEvents radNumber_of_Characters__All_Cells_in_Current_Sheet As System.Windows.Forms.RadioButton
    Friend WithEvents radNumber_of_Characters__Selection As System.Windows.Forms.RadioButton
    Friend WithEvents btnNumber_of_Characters__Start As System.Windows.Forms.Button
    Friend WithEvents GroupBox22 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' The comparison value is text, so a non-numeric entry has to be caught before it is used as a
    ''' character count.
    ''' </summary>
    Friend WithEvents txtNumber_of_Characters__Value_To_Compare As System.Windows.Forms.TextBox
    Friend WithEvents radNumber_of_Characters__Less As System.Windows.Forms.RadioButton
    Friend WithEvents radNumber_of_Characters__Greater As System.Windows.Forms.RadioButton
    Friend WithEvents radNumber_of_Characters__Equal As System.Windows.Forms.RadioButton
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    ''' <summary>
    ''' Edit-matching-cells option for the number-of-characters tab, alongside its colour options.
    ''' </summary>
    Friend WithEvents chkNumber_of_Characters__Edit_matching_cells As System.Windows.Forms.CheckBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents TabPage18 As System.Windows.Forms.TabPage
    Friend WithEvents Label25 As System.Windows.Forms.Label
    ''' <summary>
    ''' Duplicate-values tab: mark duplicates with a colour, delete the duplicate's row, or delete
    ''' that row only if empty; txtRowsFound is declared at the end of the list.
    ''' </summary>
    Friend WithEvents Duplicate_Values__btnStart As System.Windows.Forms.Button
    Friend WithEvents Duplicate_Values__radDeleteRowOfDuplicateCellIfEmpty As System.Windows.Forms.RadioButton
    Friend WithEvents Duplicate_Values__radDeleteRowOfDuplicateCell As System.Windows.Forms.RadioButton
    Friend WithEvents Duplicate_Values__radMarkDuplicateWithColor As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox23 As System.Windows.Forms.GroupBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents TabPage19 As System.Windows.Forms.TabPage
    Friend WithEvents Label34 As System.Windows.Forms.Label
    ''' <summary>
    ''' Match-and-copy tab: the read group (file 1) and the write group (file 2) each give a
    ''' workbook, sheet number, look-up column, data column and start row, so values are matched on
    ''' the look-up columns and copied between the data columns.
    ''' </summary>
    Friend WithEvents Match_And_Copy__btnStart As System.Windows.Forms.Button
    Friend WithEvents GroupBox24 As System.Windows.Forms.GroupBox
    Friend WithEvents Match_And_Copy__btnSelectWriteFile As System.Windows.Forms.Button
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Match_And_Copy__txtWriteDataToFile2 As System.Windows.Forms.TextBox
    Friend WithEvents Match_And_Copy__txtWriteSheetNumber2 As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Match_And_Copy__txtWriteLookUpColumn2 As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Match_And_Copy__txtWriteColumn2 As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Match_And_Copy__txtWriteStartAtRow2 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox25 As System.Windows.Forms.GroupBox
    Friend WithEvents Match_And_Copy__btnSelectReadFile As System.Windows.Forms.Button
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    ''' <summary>
    ''' Suffix 1 marks the read workbook's settings and suffix 2 the write workbook's, so swapping
    ''' the suffixes swaps the copy direction.
    ''' </summary>
    Friend WithEvents Match_And_Copy__txtReadDataFromFile1 As System.Windows.Forms.TextBox
    Friend WithEvents Match_And_Copy__txtReadStartAtRow1 As System.Windows.Forms.TextBox
    Friend WithEvents Match_And_Copy__txtReadColumn1 As System.Windows.Forms.TextBox
    Friend WithEvents Match_And_Copy__txtReadLookUpColumn1 As System.Windows.Forms.TextBox
    Friend WithEvents Match_And_Copy__txtReadSheetNumber1 As System.Windows.Forms.TextBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents TabPage20 As System.Windows.Forms.TabPage
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents GroupBox26 As System.Windows.Forms.GroupBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    ''' <summary>
    ''' Combinations tab: option to put the resulting columns into one column, plus its start
    ''' button.
    ''' </summary>
    Friend WithEvents Combinations__chkCombineResultingColumnsInto1 As System.Windows.Forms.CheckBox
    Friend WithEvents Combinations__btnStart As System.Windows.Forms.Button
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    ''' <summary>
    ''' From here on the control types are written without the System.Windows.Forms qualifier, so
    ''' they resolve through namespace imports rather than the full names used above.
    ''' </summary>
    Friend WithEvents Open_Links_In_Browser__radUse_Selected_Column As RadioButton
    Friend WithEvents Open_Links_In_Browser__radUse_Selected_Cells As RadioButton
    Friend WithEvents TabPage21 As TabPage
    ''' <summary>
    ''' Date tab: three buttons, each writing today's date in one of the formats named in their
    ''' names: ISO, ddMMMyy and MMMddyyyy.
    ''' </summary>
    Friend WithEvents Date__btnTodays_Date_ISO As Button
    Friend WithEvents Label41 As Label
    Friend WithEvents Edit_Cell__TabPage As TabPage
    Friend WithEvents Label42 As Label
    Friend WithEvents GroupBox27 As GroupBox
    Friend WithEvents Label43 As Label
    Friend WithEvents Date__btnTodays_Date_ddMMMyy As Button
    Friend WithEvents Date__btnTodays_Date_MMMddyyyy As Button
    ''' <summary>
    ''' Edit-cell tab: shows the existing value and its character count next to the new value, its
    ''' count and the cell format.
    ''' </summary>
    Friend WithEvents Edit_Cell__lblCell_Format As Label
    Friend WithEvents Edit_Cell__lblNew_Number_of_Characters As Label
    Friend WithEvents Edit_Cell__btnStart As Button
    Friend WithEvents Edit_Cell__txtCell_Value As TextBox
    Friend WithEvents Edit_Cell__txtExisting_Cell_Value As TextBox
    Friend WithEvents Label45 As Label
    Friend WithEvents Label44 As Label
    Friend WithEvents Edit_Cell__lblExisting_Number_of_Characters As Label
    Friend WithEvents TabPage22 As TabPage
    Friend WithEvents Insert_Worksheets__btnStart As Button
    ''' <summary>
    ''' Insert-worksheets tab: the names come from the current row, the current column or the
    ''' selected cells.
    ''' </summary>
    Friend WithEvents Insert_Worksheets__Use_Current_Row As RadioButton
    Friend WithEvents Insert_Worksheets__Use_Current_Column As RadioButton
    Friend WithEvents Insert_Worksheets__Use_Selected_Cells As RadioButton
    Friend WithEvents Label46 As Label
    Friend WithEvents TabPage23 As TabPage
    Friend WithEvents Label47 As Label
    ''' <summary>
    ''' Visibility tab: paired hide and unhide buttons for unused cells, columns and rows, and for
    ''' unselected cells.
    ''' </summary>
    Friend WithEvents btnVisibility__Unhide_Unused_Cells As Button
    Friend WithEvents btnVisibility__Hide_Unused_Cells As Button
    Friend WithEvents btnVisibility__Unhide_Unused_Columns As Button
    Friend WithEvents btnVisibility__Hide_Unused_Columns As Button
    Friend WithEvents btnVisibility__Unhide_Unused_Rows As Button
    Friend WithEvents btnVisibility__Hide_Unused_Rows As Button
    Friend WithEvents GroupBox28 As GroupBox
    Friend WithEvents Label49 As Label
    ''' <summary>
    ''' Adds the "starting from current" variants to the delete-empty-cells scope choices.
    ''' </summary>
    Friend WithEvents Delete_Empty_Cells__radDeleteAllColumnsStartingFromCurrent As RadioButton
    Friend WithEvents Delete_Empty_Cells__radDeleteAllRowsStartingFromCurrent As RadioButton
    Friend WithEvents GroupBox29 As GroupBox
    Friend WithEvents Label48 As Label
    Friend WithEvents GroupBox30 As GroupBox
    Friend WithEvents Label52 As Label
    Friend WithEvents btnVisibility__Unhide_Unselected_Cells As Button
    Friend WithEvents btnVisibility__Hide_Unselected_Cells As Button
    Friend WithEvents TabPage5 As TabPage
    Friend WithEvents GroupBox31 As GroupBox
    Friend WithEvents Label54 As Label
    Friend WithEvents Label53 As Label
    ''' <summary>
    ''' Case tab: five buttons, each applying one case style: tOGGLE cASE, Capitalize Each Word,
    ''' UPPERCASE, lowercase or Sentence case.
    ''' </summary>
    Friend WithEvents btnCase__tOGGLE_cASE As Button
    Friend WithEvents btnCase__Capitalize_Each_Word As Button
    Friend WithEvents btnCase__UPPERCASE As Button
    Friend WithEvents btnCase__lowercase As Button
    Friend WithEvents btnCase__Sentence_case As Button
    Friend WithEvents TabPage24 As TabPage
    Friend WithEvents GroupBox32 As GroupBox
    Friend WithEvents Label55 As Label
    Friend WithEvents Label56 As Label
    ''' <summary>
    ''' Word-match tab: search text, column, And/Or match type and an entire-cell option, with the
    ''' results shown in the Base grid UserDGV1_Word_Match.
    ''' </summary>
    Friend WithEvents btnWord_Match__Start As Button
    Friend WithEvents txtWord_Match__Search As TextBox
    Friend WithEvents Label57 As Label
    Friend WithEvents UserDGV1_Word_Match As Base.UserDGV
    Friend WithEvents txtWord_Match__Column As TextBox
    Friend WithEvents lblWord_Match__Column As Label
    Friend WithEvents grpWord_Match__Match_Type As GroupBox
    Friend WithEvents radWord_Match__Match_Type_And As RadioButton
    Friend WithEvents radWord_Match__Match_Type_Or As RadioButton
    Friend WithEvents chkWord_Match__Match_entire_cell_contents As CheckBox
    Friend WithEvents TabPage25 As TabPage
    Friend WithEvents Label59 As Label
    ''' <summary>
    ''' Sort-sheets tab: ascending or descending, comparing sheet names as numbers or as text, so
    ''' that "10" sorts after "9" only when compared as numbers.
    ''' </summary>
    Friend WithEvents Sort_Sheets__btnAscending As Button
    Friend WithEvents Sort_Sheets__btnDescending As Button
    Friend WithEvents Sort_Sheets__grp As GroupBox
    Friend WithEvents Sort_Sheets__radAs_Numbers As RadioButton
    Friend WithEvents Sort_Sheets__radAs_Text As RadioButton
    Friend WithEvents TabPage26 As TabPage
    Friend WithEvents Label58 As Label
    ''' <summary>
    ''' Name-sheet tab: buttons for the next available integer number and the next available integer
    ''' number of double; the result replaces the current name or is added as a prefix or a suffix.
    ''' </summary>
    Friend WithEvents Name_Sheet__btnNext_available_integer_number As Button
    Friend WithEvents GroupBox33 As GroupBox
    Friend WithEvents Name_Sheet__radNextAvailableIntDouReplace_current_name As RadioButton
    Friend WithEvents Name_Sheet__radNextAvailableIntDouAdd_as_a_suffix As RadioButton
    Friend WithEvents Name_Sheet__btnNext_available_integer_number_of_double As Button
    Friend WithEvents Name_Sheet__radNextAvailableIntDouAdd_as_a_prefix As RadioButton
    ''' <summary>
    ''' Keeps the prefix number unique, which only matters when the add-as-prefix option is chosen.
    ''' </summary>
    Friend WithEvents Name_Sheet__chkKeep_the_prefix_number_unique As CheckBox
    Friend WithEvents Label60 As Label
    ''' <summary>
    ''' Text box for the rows found by the duplicate-values tool.
    ''' </summary>
    Friend WithEvents Duplicate_Values__txtRowsFound As TextBox
End Class
