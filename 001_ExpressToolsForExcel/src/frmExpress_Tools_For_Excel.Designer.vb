Partial Class frmExpress_Tools_For_Excel
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container()
        Name = "frmExpress_Tools_For_Excel"
        ClientSize = New Size(720, 500)

        tabAction = New TabControl With {.Location = New Point(8, 8), .Size = New Size(704, 424)}
        btnExit = New Button With {.Text = "Exit", .Location = New Point(632, 438), .Size = New Size(80, 26)}
        btnr = New Button With {.Text = "r", .Location = New Point(544, 438), .Size = New Size(80, 26)}
        ToolStripStatusLabel1 = New ToolStripStatusLabel With {.Text = "Ready"}
        StatusStrip1 = New StatusStrip
        StatusStrip1.Items.Add(ToolStripStatusLabel1)
        NotifyIcon1 = New NotifyIcon(components) With {.Icon = SystemIcons.Information}
        Timer1 = New Timer(components)
        ToolTip1 = New ToolTip(components)

        'BarCode Labels
        TabPage4 = New TabPage With {.Name = "TabPage4", .Text = "BarCode Labels"}
        BarCode_Labels__btnStartBatch = New Button With {.Text = "Start Batch", .Location = New Point(560, 340), .Size = New Size(120, 26)}
        GroupBox9 = New GroupBox With {.Text = "Type", .Location = New Point(8, 8), .Size = New Size(220, 56)}
        Label8 = New Label With {.Location = New Point(8, 24), .AutoSize = True}
        cboBarCodeLabels_Type = New ComboBox With {.Location = New Point(60, 20), .Size = New Size(150, 24)}
        GroupBox9.Controls.AddRange({Label8, cboBarCodeLabels_Type})
        GroupBox2 = New GroupBox With {.Text = "Label Size", .Location = New Point(8, 72), .Size = New Size(220, 130)}
        radBarCodeLabels_4x3 = New RadioButton With {.Text = "4 x 3", .Location = New Point(12, 20), .AutoSize = True}
        radBarCodeLabels_4x2 = New RadioButton With {.Text = "4 x 2", .Location = New Point(12, 44), .AutoSize = True}
        radBarCodeLabels_3x1 = New RadioButton With {.Text = "3 x 1", .Location = New Point(12, 68), .AutoSize = True}
        radBarCodeLabels_2x1 = New RadioButton With {.Text = "2 x 1", .Location = New Point(12, 92), .AutoSize = True}
        Label7 = New Label With {.Location = New Point(100, 20), .AutoSize = True}
        GroupBox2.Controls.AddRange({radBarCodeLabels_4x3, radBarCodeLabels_4x2, radBarCodeLabels_3x1, radBarCodeLabels_2x1, Label7})
        GroupBox1 = New GroupBox With {.Text = "Read Data From Excel File", .Location = New Point(240, 8), .Size = New Size(440, 240)}
        txtBarCodeLabels_Line2Column = New TextBox With {.Location = New Point(150, 110), .Size = New Size(60, 22)}
        Label5 = New Label With {.Text = "Line 5 Column", .Location = New Point(12, 194), .AutoSize = True}
        Label4 = New Label With {.Text = "Line 4 Column", .Location = New Point(12, 166), .AutoSize = True}
        Label3 = New Label With {.Text = "Line 3 Column", .Location = New Point(12, 138), .AutoSize = True}
        Label2 = New Label With {.Text = "Line 2 Column", .Location = New Point(12, 110), .AutoSize = True}
        Label6 = New Label With {.Text = "Read Sheet Number", .Location = New Point(230, 54), .AutoSize = True}
        Label1 = New Label With {.Text = "Line 1 Column", .Location = New Point(12, 82), .AutoSize = True}
        txtBarCodeLabels_Line5Column = New TextBox With {.Location = New Point(150, 194), .Size = New Size(60, 22)}
        txtBarCodeLabels_Line4Column = New TextBox With {.Location = New Point(150, 166), .Size = New Size(60, 22)}
        txtBarCodeLabels_Line1Column = New TextBox With {.Location = New Point(150, 82), .Size = New Size(60, 22)}
        txtBarCodeLabels_Line3Column = New TextBox With {.Location = New Point(150, 138), .Size = New Size(60, 22)}
        Label9 = New Label With {.Text = "Read Start At Row", .Location = New Point(230, 82), .AutoSize = True}
        txtBarCodeLabels_ReadStartAtRow = New TextBox With {.Location = New Point(370, 82), .Size = New Size(50, 22)}
        txtBarCodeLabels_ReadSheetNumber = New TextBox With {.Location = New Point(370, 54), .Size = New Size(50, 22)}
        btnLoadListfromExcel_SelectExcelFile = New Button With {.Text = "Select Excel File", .Location = New Point(12, 22), .Size = New Size(130, 26)}
        txtBarCodeLabels_ReadDataFromExcelFile = New TextBox With {.Location = New Point(150, 24), .Size = New Size(270, 22)}
        GroupBox1.Controls.AddRange({txtBarCodeLabels_Line2Column, Label5, Label4, Label3, Label2, Label6, Label1, txtBarCodeLabels_Line5Column, txtBarCodeLabels_Line4Column, txtBarCodeLabels_Line1Column, txtBarCodeLabels_Line3Column, Label9, txtBarCodeLabels_ReadStartAtRow, txtBarCodeLabels_ReadSheetNumber, btnLoadListfromExcel_SelectExcelFile, txtBarCodeLabels_ReadDataFromExcelFile})
        TabPage4.Controls.AddRange({BarCode_Labels__btnStartBatch, GroupBox9, GroupBox2, GroupBox1})

        'Single BarCode
        TabPage1 = New TabPage With {.Name = "TabPage1", .Text = "Single BarCode"}
        lblBarCodes_Error = New Label With {.Location = New Point(8, 360), .AutoSize = True, .ForeColor = Color.Red}
        picSingle_BarCode = New PictureBox With {.Location = New Point(8, 100), .Size = New Size(670, 250), .SizeMode = PictureBoxSizeMode.Zoom}
        Label51 = New Label With {.Text = "Text to encode", .Location = New Point(8, 48), .AutoSize = True}
        txtSingle_BarCode_Text_to_encode = New TextBox With {.Location = New Point(120, 46), .Size = New Size(400, 22)}
        btnSingle_BarCode_CopyToClipboard = New Button With {.Text = "Copy To Clipboard", .Location = New Point(530, 44), .Size = New Size(150, 26)}
        Label50 = New Label With {.Text = "Type", .Location = New Point(8, 14), .AutoSize = True}
        cboSingle_BarCode_Type = New ComboBox With {.Location = New Point(120, 10), .Size = New Size(150, 24)}
        TabPage1.Controls.AddRange({lblBarCodes_Error, picSingle_BarCode, Label51, txtSingle_BarCode_Text_to_encode, btnSingle_BarCode_CopyToClipboard, Label50, cboSingle_BarCode_Type})

        'List Sheets
        TabPage2 = New TabPage With {.Name = "TabPage2", .Text = "List Sheets"}
        btnList_Sheets = New Button With {.Text = "List Sheets", .Location = New Point(8, 8), .Size = New Size(150, 26)}
        TabPage2.Controls.Add(btnList_Sheets)

        'Open Links In Browser
        TabPage3 = New TabPage With {.Name = "TabPage3", .Text = "Open Links In Browser"}
        Open_Links_In_Browser__btnStart = New Button With {.Text = "Start", .Location = New Point(8, 70), .Size = New Size(100, 26)}
        Open_Links_In_Browser__radUse_Selected_Column = New RadioButton With {.Text = "Use Selected Column", .Location = New Point(8, 12), .AutoSize = True, .Checked = True}
        Open_Links_In_Browser__radUse_Selected_Cells = New RadioButton With {.Text = "Use Selected Cells", .Location = New Point(8, 38), .AutoSize = True}
        TabPage3.Controls.AddRange({Open_Links_In_Browser__btnStart, Open_Links_In_Browser__radUse_Selected_Column, Open_Links_In_Browser__radUse_Selected_Cells})

        'Batch Print
        tabBatch_Print = New TabPage With {.Name = "tabBatch_Print", .Text = "Batch Print"}
        GroupBox5 = New GroupBox With {.Text = "Sheet", .Location = New Point(470, 8), .Size = New Size(210, 110)}
        txtSheetNumber = New TextBox With {.Location = New Point(120, 70), .Size = New Size(60, 22)}
        Option23 = New RadioButton With {.Text = "Option23", .Location = New Point(10, 70), .AutoSize = True}
        Option22 = New RadioButton With {.Text = "Option22", .Location = New Point(10, 45), .AutoSize = True}
        Option21 = New RadioButton With {.Text = "Option21", .Location = New Point(10, 20), .AutoSize = True}
        GroupBox5.Controls.AddRange({txtSheetNumber, Option23, Option22, Option21})
        GroupBox7 = New GroupBox With {.Text = "Scale", .Location = New Point(470, 122), .Size = New Size(210, 60)}
        Label10 = New Label With {.Text = "%", .Location = New Point(180, 26), .AutoSize = True}
        chkScaleToFit = New CheckBox With {.Text = "Scale To Fit", .Location = New Point(10, 24), .AutoSize = True}
        txtScale = New TextBox With {.Location = New Point(120, 22), .Size = New Size(55, 22)}
        GroupBox7.Controls.AddRange({Label10, chkScaleToFit, txtScale})
        GroupBox8 = New GroupBox With {.Text = "Number Copies", .Location = New Point(470, 186), .Size = New Size(210, 54)}
        txtNumberCopies = New TextBox With {.Location = New Point(10, 22), .Size = New Size(60, 22)}
        GroupBox8.Controls.Add(txtNumberCopies)
        GroupBox6 = New GroupBox With {.Text = "Orientation", .Location = New Point(470, 244), .Size = New Size(210, 96)}
        rad90Degrees = New RadioButton With {.Text = "90 Degrees", .Location = New Point(10, 68), .AutoSize = True}
        radAutoSelectOrientation = New RadioButton With {.Text = "Auto Select Orientation", .Location = New Point(10, 20), .AutoSize = True}
        rad0Degrees = New RadioButton With {.Text = "0 Degrees", .Location = New Point(10, 44), .AutoSize = True}
        GroupBox6.Controls.AddRange({rad90Degrees, radAutoSelectOrientation, rad0Degrees})
        chkConfirmEachPlot = New CheckBox With {.Text = "Confirm Each Plot", .Location = New Point(470, 346), .AutoSize = True}
        Batch_Print__btnStart_Batch = New Button With {.Text = "Start Batch", .Location = New Point(8, 360), .Size = New Size(120, 26)}
        GroupBox4 = New GroupBox With {.Text = "Files", .Location = New Point(8, 4), .Size = New Size(456, 350)}
        TabFileSelection = New TabControl With {.Location = New Point(8, 18), .Size = New Size(440, 324)}
        TabPage6 = New TabPage With {.Name = "TabPage6", .Text = "Drag and Drop"}
        Batch_Print__UserDGV1_Drag_and_Drop = New Base.UserDGV With {.Location = New Point(4, 4), .Size = New Size(424, 258)}
        btnExportToExcelDragDrop = New Button With {.Text = "Export To Excel", .Location = New Point(4, 266), .Size = New Size(130, 26)}
        btnClearListDragDrop = New Button With {.Text = "Clear List", .Location = New Point(140, 266), .Size = New Size(100, 26)}
        TabPage6.Controls.AddRange({Batch_Print__UserDGV1_Drag_and_Drop, btnExportToExcelDragDrop, btnClearListDragDrop})
        TabPage7 = New TabPage With {.Name = "TabPage7", .Text = "Load List"}
        GroupBox3 = New GroupBox With {.Text = "Load List", .Location = New Point(4, 4), .Size = New Size(424, 288)}
        GroupBox11 = New GroupBox With {.Text = "Duplicates", .Location = New Point(8, 220), .Size = New Size(200, 50)}
        optDuplicatesYes = New RadioButton With {.Text = "Yes", .Location = New Point(10, 20), .AutoSize = True}
        optDuplicatesNo = New RadioButton With {.Text = "No", .Location = New Point(90, 20), .AutoSize = True}
        GroupBox11.Controls.AddRange({optDuplicatesYes, optDuplicatesNo})
        GroupBox10 = New GroupBox With {.Text = "File Location", .Location = New Point(8, 130), .Size = New Size(408, 86)}
        btnSelectFolderListTab = New Button With {.Text = "Select Folder", .Location = New Point(8, 50), .Size = New Size(110, 26)}
        txtUseFolderListTab = New TextBox With {.Location = New Point(124, 52), .Size = New Size(276, 22)}
        optFileLocationInExcelLoadList = New RadioButton With {.Text = "File Location In Excel", .Location = New Point(8, 22), .AutoSize = True}
        optUseFolderLoadList = New RadioButton With {.Text = "Use Folder", .Location = New Point(200, 22), .AutoSize = True}
        GroupBox10.Controls.AddRange({btnSelectFolderListTab, txtUseFolderListTab, optFileLocationInExcelLoadList, optUseFolderLoadList})
        Label11 = New Label With {.Text = "Read Start At Row", .Location = New Point(8, 104), .AutoSize = True}
        Label12 = New Label With {.Text = "Read Look Up Column", .Location = New Point(8, 78), .AutoSize = True}
        Label13 = New Label With {.Text = "Read Sheet Number", .Location = New Point(8, 52), .AutoSize = True}
        txtReadStartAtRow = New TextBox With {.Location = New Point(160, 100), .Size = New Size(60, 22)}
        txtReadLookUpColumn = New TextBox With {.Location = New Point(160, 74), .Size = New Size(60, 22)}
        txtReadSheetNumber = New TextBox With {.Location = New Point(160, 48), .Size = New Size(60, 22)}
        btnSelectExcelFile = New Button With {.Text = "Select Excel File", .Location = New Point(8, 18), .Size = New Size(130, 26)}
        txtReadDataFromFile = New TextBox With {.Location = New Point(144, 20), .Size = New Size(272, 22)}
        GroupBox3.Controls.AddRange({GroupBox11, GroupBox10, Label11, Label12, Label13, txtReadStartAtRow, txtReadLookUpColumn, txtReadSheetNumber, btnSelectExcelFile, txtReadDataFromFile})
        TabPage7.Controls.Add(GroupBox3)
        TabPage8 = New TabPage With {.Name = "TabPage8", .Text = "Search Folders"}
        Label14 = New Label With {.Text = "Total Files", .Location = New Point(8, 270), .AutoSize = True}
        btnSelectFiles = New Button With {.Text = "Select Files", .Location = New Point(8, 8), .Size = New Size(110, 26)}
        btnExportToExcelSearchFolders = New Button With {.Text = "Export To Excel", .Location = New Point(240, 8), .Size = New Size(130, 26)}
        btnClearListSearchFolders = New Button With {.Text = "Clear List", .Location = New Point(240, 40), .Size = New Size(130, 26)}
        lblSearchFoldersTotalFiles = New Label With {.Location = New Point(100, 270), .AutoSize = True}
        Label15 = New Label With {.Location = New Point(8, 76), .AutoSize = True}
        btnSelectFolder = New Button With {.Text = "Select Folder", .Location = New Point(8, 40), .Size = New Size(110, 26)}
        chkUseSubFolders = New CheckBox With {.Text = "Use Sub Folders", .Location = New Point(124, 44), .AutoSize = True}
        TabPage8.Controls.AddRange({Label14, btnSelectFiles, btnExportToExcelSearchFolders, btnClearListSearchFolders, lblSearchFoldersTotalFiles, Label15, btnSelectFolder, chkUseSubFolders})
        TabPage9 = New TabPage With {.Name = "TabPage9", .Text = "All Open Documents"}
        chkCloseAllFiles = New CheckBox With {.Text = "Close All Files", .Location = New Point(8, 36), .AutoSize = True}
        optProcessAllOpenDoc = New RadioButton With {.Text = "Process All Open Documents", .Location = New Point(8, 8), .AutoSize = True}
        TabPage9.Controls.AddRange({chkCloseAllFiles, optProcessAllOpenDoc})
        TabPage10 = New TabPage With {.Name = "TabPage10", .Text = "Active Document"}
        optProcessActiveDoc = New RadioButton With {.Text = "Process Active Document", .Location = New Point(8, 8), .AutoSize = True}
        TabPage10.Controls.Add(optProcessActiveDoc)
        TabFileSelection.TabPages.AddRange({TabPage6, TabPage7, TabPage8, TabPage9, TabPage10})
        GroupBox4.Controls.Add(TabFileSelection)
        GroupBox12 = New GroupBox With {.Text = "Media Sizes", .Location = New Point(140, 354), .Size = New Size(160, 36)}
        chkUseSizeSavedInDoc = New CheckBox With {.Text = "Use Size Saved In Document", .Location = New Point(8, 14), .AutoSize = True}
        lstMediaSizes = New ListBox With {.Location = New Point(8, 40), .Size = New Size(140, 60)}
        GroupBox12.Controls.AddRange({chkUseSizeSavedInDoc, lstMediaSizes})
        GroupBox13 = New GroupBox With {.Text = "Plot Devices", .Location = New Point(310, 354), .Size = New Size(150, 36)}
        lstPlotDevices = New ListBox With {.Location = New Point(8, 16), .Size = New Size(134, 60)}
        GroupBox13.Controls.Add(lstPlotDevices)
        tabBatch_Print.Controls.AddRange({GroupBox5, GroupBox7, GroupBox8, GroupBox6, chkConfirmEachPlot, Batch_Print__btnStart_Batch, GroupBox4, GroupBox12, GroupBox13})

        'Delete Empty Cells
        TabPage11 = New TabPage With {.Name = "TabPage11", .Text = "Delete Empty Cells"}
        Delete_Empty_Cells__btnStart = New Button With {.Text = "Start", .Location = New Point(8, 170), .Size = New Size(100, 26)}
        Delete_Empty_Cells__radDeleteAllColumns = New RadioButton With {.Text = "Delete All Columns", .Location = New Point(8, 86), .AutoSize = True}
        Delete_Empty_Cells__radDeleteAllRows = New RadioButton With {.Text = "Delete All Rows", .Location = New Point(8, 60), .AutoSize = True}
        Delete_Empty_Cells__radDeleteCurrentColumn = New RadioButton With {.Text = "Delete Current Column", .Location = New Point(8, 34), .AutoSize = True}
        Delete_Empty_Cells__radDeleteCurrentRow = New RadioButton With {.Text = "Delete Current Row", .Location = New Point(8, 8), .AutoSize = True, .Checked = True}
        Delete_Empty_Cells__radDeleteAllColumnsStartingFromCurrent = New RadioButton With {.Text = "Delete All Columns Starting From Current", .Location = New Point(8, 138), .AutoSize = True}
        Delete_Empty_Cells__radDeleteAllRowsStartingFromCurrent = New RadioButton With {.Text = "Delete All Rows Starting From Current", .Location = New Point(8, 112), .AutoSize = True}
        TabPage11.Controls.AddRange({Delete_Empty_Cells__btnStart, Delete_Empty_Cells__radDeleteAllColumns, Delete_Empty_Cells__radDeleteAllRows, Delete_Empty_Cells__radDeleteCurrentColumn, Delete_Empty_Cells__radDeleteCurrentRow, Delete_Empty_Cells__radDeleteAllColumnsStartingFromCurrent, Delete_Empty_Cells__radDeleteAllRowsStartingFromCurrent})

        'Find and Color Text
        TabPage12 = New TabPage With {.Name = "TabPage12", .Text = "Find and Color Text"}
        GroupBox14 = New GroupBox With {.Text = "Cells", .Location = New Point(8, 44), .Size = New Size(200, 76)}
        radFind_and_Color_Text__Selected_Cells = New RadioButton With {.Text = "Selected Cells", .Location = New Point(10, 20), .AutoSize = True}
        radFind_and_Color_Text__All_Cells = New RadioButton With {.Text = "All Cells", .Location = New Point(10, 46), .AutoSize = True, .Checked = True}
        GroupBox14.Controls.AddRange({radFind_and_Color_Text__Selected_Cells, radFind_and_Color_Text__All_Cells})
        GroupBox15 = New GroupBox With {.Text = "Find", .Location = New Point(216, 44), .Size = New Size(200, 100)}
        radFind_and_Color_Text__Unprotected_Cells = New RadioButton With {.Text = "Unprotected Cells", .Location = New Point(10, 70), .AutoSize = True}
        radFind_and_Color_Text__Formulas = New RadioButton With {.Text = "Formulas", .Location = New Point(10, 45), .AutoSize = True}
        radFind_and_Color_Text__Text = New RadioButton With {.Text = "Text", .Location = New Point(10, 20), .AutoSize = True, .Checked = True}
        GroupBox15.Controls.AddRange({radFind_and_Color_Text__Unprotected_Cells, radFind_and_Color_Text__Formulas, radFind_and_Color_Text__Text})
        txtFind_and_Color_Text__Text = New TextBox With {.Location = New Point(8, 12), .Size = New Size(408, 22)}
        GroupBox16 = New GroupBox With {.Text = "Color", .Location = New Point(424, 44), .Size = New Size(256, 100)}
        chkFind_and_Color_Text__Cell_Color = New CheckBox With {.Text = "Cell Color", .Location = New Point(10, 20), .AutoSize = True}
        chkFind_and_Color_Text__Font_Color = New CheckBox With {.Text = "Font Color", .Location = New Point(10, 46), .AutoSize = True, .Checked = True}
        btnFind_and_Color_Text__Color_Selection = New Button With {.Text = "Color Selection", .Location = New Point(130, 66), .Size = New Size(118, 26)}
        btnFind_and_Color_Text__Cell_Color = New Button With {.Text = "Cell Color", .Location = New Point(130, 16), .Size = New Size(118, 24)}
        btnFind_and_Color_Text__Font_Color = New Button With {.Text = "Font Color", .Location = New Point(130, 42), .Size = New Size(118, 24)}
        GroupBox16.Controls.AddRange({chkFind_and_Color_Text__Cell_Color, chkFind_and_Color_Text__Font_Color, btnFind_and_Color_Text__Color_Selection, btnFind_and_Color_Text__Cell_Color, btnFind_and_Color_Text__Font_Color})
        btnFind_and_Color_Text__Start = New Button With {.Text = "Start", .Location = New Point(8, 160), .Size = New Size(100, 26)}
        lblFind_and_Color_Text__Number_Of_Cells = New Label With {.Location = New Point(120, 166), .AutoSize = True}
        TabPage12.Controls.AddRange({GroupBox14, GroupBox15, txtFind_and_Color_Text__Text, GroupBox16, btnFind_and_Color_Text__Start, lblFind_and_Color_Text__Number_Of_Cells})

        'Select Unlocked Cells
        TabPage13 = New TabPage With {.Name = "TabPage13", .Text = "Select Unlocked Cells"}
        btnSelect_Unlocked_Cells_Start = New Button With {.Text = "Start", .Location = New Point(8, 8), .Size = New Size(100, 26)}
        TabPage13.Controls.Add(btnSelect_Unlocked_Cells_Start)

        'Prefix Suffix
        TabPage14 = New TabPage With {.Name = "TabPage14", .Text = "Prefix Suffix"}
        tabPrefix_Suffix = New TabControl With {.Location = New Point(8, 8), .Size = New Size(440, 220)}
        TabPage15 = New TabPage With {.Name = "TabPage15", .Text = "Add"}
        txtValueAdd = New TextBox With {.Location = New Point(120, 10), .Size = New Size(300, 22)}
        GroupBox17 = New GroupBox With {.Location = New Point(8, 44), .Size = New Size(200, 76)}
        radSuffixAdd = New RadioButton With {.Text = "Suffix", .Location = New Point(10, 46), .AutoSize = True}
        radPrefixAdd = New RadioButton With {.Text = "Prefix", .Location = New Point(10, 20), .AutoSize = True, .Checked = True}
        GroupBox17.Controls.AddRange({radSuffixAdd, radPrefixAdd})
        Label16 = New Label With {.Text = "Value To Add", .Location = New Point(8, 12), .AutoSize = True}
        btnPrefix_Suffix__Start_Adding = New Button With {.Text = "Start Adding", .Location = New Point(8, 130), .Size = New Size(120, 26)}
        TabPage15.Controls.AddRange({txtValueAdd, GroupBox17, Label16, btnPrefix_Suffix__Start_Adding})
        TabPage16 = New TabPage With {.Name = "TabPage16", .Text = "Remove"}
        Label17 = New Label With {.Text = "Characters To Remove", .Location = New Point(8, 12), .AutoSize = True}
        btnPrefix_Suffix__StartRemoving = New Button With {.Text = "Start Removing", .Location = New Point(8, 130), .Size = New Size(120, 26)}
        txtPrefix_Suffix__Characters_To_Remove = New TextBox With {.Location = New Point(160, 10), .Size = New Size(60, 22)}
        GroupBox18 = New GroupBox With {.Location = New Point(8, 44), .Size = New Size(200, 76)}
        radPrefix_Suffix__Suffix_Remove = New RadioButton With {.Text = "Suffix", .Location = New Point(10, 46), .AutoSize = True}
        radPrefix_Suffix__Prefix_Remove = New RadioButton With {.Text = "Prefix", .Location = New Point(10, 20), .AutoSize = True, .Checked = True}
        GroupBox18.Controls.AddRange({radPrefix_Suffix__Suffix_Remove, radPrefix_Suffix__Prefix_Remove})
        TabPage16.Controls.AddRange({Label17, btnPrefix_Suffix__StartRemoving, txtPrefix_Suffix__Characters_To_Remove, GroupBox18})
        tabPrefix_Suffix.TabPages.AddRange({TabPage15, TabPage16})
        GroupBox19 = New GroupBox With {.Location = New Point(456, 8), .Size = New Size(224, 220)}
        Label24 = New Label With {.Location = New Point(8, 80), .AutoSize = True}
        Label21 = New Label With {.Location = New Point(8, 20), .AutoSize = True}
        Label23 = New Label With {.Location = New Point(8, 50), .AutoSize = True}
        GroupBox19.Controls.AddRange({Label24, Label21, Label23})
        TabPage14.Controls.AddRange({tabPrefix_Suffix, GroupBox19})

        'Number of Characters
        TabPage17 = New TabPage With {.Name = "TabPage17", .Text = "Number of Characters"}
        lblNumber_of_Characters__Number_of_cells = New Label With {.Location = New Point(120, 236), .AutoSize = True}
        GroupBox20 = New GroupBox With {.Text = "Color", .Location = New Point(424, 8), .Size = New Size(256, 100)}
        chkNumber_of_Characters__Cell_Color = New CheckBox With {.Text = "Cell Color", .Location = New Point(10, 20), .AutoSize = True}
        btnNumber_of_Characters__Color_Selection = New Button With {.Text = "Color Selection", .Location = New Point(130, 66), .Size = New Size(118, 26)}
        btnNumber_of_Characters__Cell_Color = New Button With {.Text = "Cell Color", .Location = New Point(130, 16), .Size = New Size(118, 24)}
        btnNumber_of_Characters__Font_Color = New Button With {.Text = "Font Color", .Location = New Point(130, 42), .Size = New Size(118, 24)}
        chkNumber_of_Characters__Font_Color = New CheckBox With {.Text = "Font Color", .Location = New Point(10, 46), .AutoSize = True, .Checked = True}
        GroupBox20.Controls.AddRange({chkNumber_of_Characters__Cell_Color, btnNumber_of_Characters__Color_Selection, btnNumber_of_Characters__Cell_Color, btnNumber_of_Characters__Font_Color, chkNumber_of_Characters__Font_Color})
        GroupBox21 = New GroupBox With {.Text = "Cells", .Location = New Point(8, 8), .Size = New Size(200, 124)}
        radNumber_of_Characters__Current_Column = New RadioButton With {.Text = "Current Column", .Location = New Point(10, 70), .AutoSize = True}
        radNumber_of_Characters__Current_Row = New RadioButton With {.Text = "Current Row", .Location = New Point(10, 45), .AutoSize = True}
        radNumber_of_Characters__All_Cells_in_Current_Sheet = New RadioButton With {.Text = "All Cells in Current Sheet", .Location = New Point(10, 95), .AutoSize = True}
        radNumber_of_Characters__Selection = New RadioButton With {.Text = "Selection", .Location = New Point(10, 20), .AutoSize = True}
        GroupBox21.Controls.AddRange({radNumber_of_Characters__Current_Column, radNumber_of_Characters__Current_Row, radNumber_of_Characters__All_Cells_in_Current_Sheet, radNumber_of_Characters__Selection})
        btnNumber_of_Characters__Start = New Button With {.Text = "Start", .Location = New Point(8, 230), .Size = New Size(100, 26)}
        GroupBox22 = New GroupBox With {.Text = "Compare", .Location = New Point(216, 8), .Size = New Size(200, 124)}
        txtNumber_of_Characters__Value_To_Compare = New TextBox With {.Location = New Point(120, 94), .Size = New Size(60, 22)}
        radNumber_of_Characters__Less = New RadioButton With {.Text = "Less", .Location = New Point(10, 70), .AutoSize = True}
        radNumber_of_Characters__Greater = New RadioButton With {.Text = "Greater", .Location = New Point(10, 45), .AutoSize = True}
        radNumber_of_Characters__Equal = New RadioButton With {.Text = "Equal", .Location = New Point(10, 20), .AutoSize = True, .Checked = True}
        Label19 = New Label With {.Text = "Value To Compare", .Location = New Point(8, 97), .AutoSize = True}
        Label18 = New Label With {.Location = New Point(100, 20), .AutoSize = True}
        GroupBox22.Controls.AddRange({txtNumber_of_Characters__Value_To_Compare, radNumber_of_Characters__Less, radNumber_of_Characters__Greater, radNumber_of_Characters__Equal, Label19, Label18})
        chkNumber_of_Characters__Edit_matching_cells = New CheckBox With {.Text = "Edit matching cells", .Location = New Point(8, 144), .AutoSize = True}
        Label20 = New Label With {.Location = New Point(8, 170), .AutoSize = True}
        TabPage17.Controls.AddRange({lblNumber_of_Characters__Number_of_cells, GroupBox20, GroupBox21, btnNumber_of_Characters__Start, GroupBox22, chkNumber_of_Characters__Edit_matching_cells, Label20})

        'Duplicate Values
        TabPage18 = New TabPage With {.Name = "TabPage18", .Text = "Duplicate Values"}
        Label25 = New Label With {.Location = New Point(8, 8), .AutoSize = True}
        Duplicate_Values__btnStart = New Button With {.Text = "Start", .Location = New Point(8, 140), .Size = New Size(100, 26)}
        Duplicate_Values__radDeleteRowOfDuplicateCellIfEmpty = New RadioButton With {.Text = "Delete Row Of Duplicate Cell If Empty", .Location = New Point(10, 70), .AutoSize = True}
        Duplicate_Values__radDeleteRowOfDuplicateCell = New RadioButton With {.Text = "Delete Row Of Duplicate Cell", .Location = New Point(10, 45), .AutoSize = True}
        Duplicate_Values__radMarkDuplicateWithColor = New RadioButton With {.Text = "Mark Duplicate With Color", .Location = New Point(10, 20), .AutoSize = True}
        GroupBox23 = New GroupBox With {.Location = New Point(8, 30), .Size = New Size(320, 100)}
        GroupBox23.Controls.AddRange({Duplicate_Values__radDeleteRowOfDuplicateCellIfEmpty, Duplicate_Values__radDeleteRowOfDuplicateCell, Duplicate_Values__radMarkDuplicateWithColor})
        Label26 = New Label With {.Text = "Rows Found", .Location = New Point(8, 180), .AutoSize = True}
        Duplicate_Values__txtRowsFound = New TextBox With {.Location = New Point(100, 178), .Size = New Size(580, 200), .Multiline = True, .ScrollBars = ScrollBars.Vertical}
        TabPage18.Controls.AddRange({Label25, Duplicate_Values__btnStart, GroupBox23, Label26, Duplicate_Values__txtRowsFound})

        'Match And Copy
        TabPage19 = New TabPage With {.Name = "TabPage19", .Text = "Match And Copy"}
        Label34 = New Label With {.Location = New Point(8, 330), .AutoSize = True}
        Match_And_Copy__btnStart = New Button With {.Text = "Start", .Location = New Point(8, 300), .Size = New Size(100, 26)}
        GroupBox24 = New GroupBox With {.Text = "Write", .Location = New Point(348, 8), .Size = New Size(332, 200)}
        Match_And_Copy__btnSelectWriteFile = New Button With {.Text = "Select Write File", .Location = New Point(8, 18), .Size = New Size(130, 26)}
        Label22 = New Label With {.Text = "Write Sheet Number", .Location = New Point(8, 56), .AutoSize = True}
        Match_And_Copy__txtWriteDataToFile2 = New TextBox With {.Location = New Point(144, 20), .Size = New Size(180, 22)}
        Match_And_Copy__txtWriteSheetNumber2 = New TextBox With {.Location = New Point(180, 52), .Size = New Size(60, 22)}
        Label27 = New Label With {.Text = "Write Look Up Column", .Location = New Point(8, 84), .AutoSize = True}
        Match_And_Copy__txtWriteLookUpColumn2 = New TextBox With {.Location = New Point(180, 80), .Size = New Size(60, 22)}
        Label28 = New Label With {.Text = "Write Column", .Location = New Point(8, 112), .AutoSize = True}
        Match_And_Copy__txtWriteColumn2 = New TextBox With {.Location = New Point(180, 108), .Size = New Size(60, 22)}
        Label29 = New Label With {.Text = "Write Start At Row", .Location = New Point(8, 140), .AutoSize = True}
        Match_And_Copy__txtWriteStartAtRow2 = New TextBox With {.Location = New Point(180, 136), .Size = New Size(60, 22)}
        GroupBox24.Controls.AddRange({Match_And_Copy__btnSelectWriteFile, Label22, Match_And_Copy__txtWriteDataToFile2, Match_And_Copy__txtWriteSheetNumber2, Label27, Match_And_Copy__txtWriteLookUpColumn2, Label28, Match_And_Copy__txtWriteColumn2, Label29, Match_And_Copy__txtWriteStartAtRow2})
        GroupBox25 = New GroupBox With {.Text = "Read", .Location = New Point(8, 8), .Size = New Size(332, 200)}
        Match_And_Copy__btnSelectReadFile = New Button With {.Text = "Select Read File", .Location = New Point(8, 18), .Size = New Size(130, 26)}
        Label30 = New Label With {.Text = "Read Start At Row", .Location = New Point(8, 140), .AutoSize = True}
        Label31 = New Label With {.Text = "Read Column", .Location = New Point(8, 112), .AutoSize = True}
        Label32 = New Label With {.Text = "Read Look Up Column", .Location = New Point(8, 84), .AutoSize = True}
        Label33 = New Label With {.Text = "Read Sheet Number", .Location = New Point(8, 56), .AutoSize = True}
        Match_And_Copy__txtReadDataFromFile1 = New TextBox With {.Location = New Point(144, 20), .Size = New Size(180, 22)}
        Match_And_Copy__txtReadStartAtRow1 = New TextBox With {.Location = New Point(180, 136), .Size = New Size(60, 22)}
        Match_And_Copy__txtReadColumn1 = New TextBox With {.Location = New Point(180, 108), .Size = New Size(60, 22)}
        Match_And_Copy__txtReadLookUpColumn1 = New TextBox With {.Location = New Point(180, 80), .Size = New Size(60, 22)}
        Match_And_Copy__txtReadSheetNumber1 = New TextBox With {.Location = New Point(180, 52), .Size = New Size(60, 22)}
        GroupBox25.Controls.AddRange({Match_And_Copy__btnSelectReadFile, Label30, Label31, Label32, Label33, Match_And_Copy__txtReadDataFromFile1, Match_And_Copy__txtReadStartAtRow1, Match_And_Copy__txtReadColumn1, Match_And_Copy__txtReadLookUpColumn1, Match_And_Copy__txtReadSheetNumber1})
        Label35 = New Label With {.Location = New Point(8, 220), .AutoSize = True}
        Label36 = New Label With {.Location = New Point(8, 250), .AutoSize = True}
        TabPage19.Controls.AddRange({Label34, Match_And_Copy__btnStart, GroupBox24, GroupBox25, Label35, Label36})

        'Combinations
        TabPage20 = New TabPage With {.Name = "TabPage20", .Text = "Combinations"}
        Label37 = New Label With {.Location = New Point(8, 8), .AutoSize = True}
        GroupBox26 = New GroupBox With {.Location = New Point(8, 40), .Size = New Size(400, 120)}
        Label38 = New Label With {.Location = New Point(8, 20), .AutoSize = True}
        Combinations__chkCombineResultingColumnsInto1 = New CheckBox With {.Text = "Combine Resulting Columns Into 1", .Location = New Point(8, 50), .AutoSize = True}
        Combinations__btnStart = New Button With {.Text = "Start", .Location = New Point(8, 82), .Size = New Size(100, 26)}
        GroupBox26.Controls.AddRange({Label38, Combinations__chkCombineResultingColumnsInto1, Combinations__btnStart})
        Label40 = New Label With {.Location = New Point(8, 170), .AutoSize = True}
        Label39 = New Label With {.Location = New Point(8, 196), .AutoSize = True}
        TabPage20.Controls.AddRange({Label37, GroupBox26, Label40, Label39})

        'Date
        TabPage21 = New TabPage With {.Name = "TabPage21", .Text = "Date"}
        Date__btnTodays_Date_ISO = New Button With {.Text = "Todays Date ISO", .Location = New Point(8, 40), .Size = New Size(180, 26)}
        Label41 = New Label With {.Location = New Point(8, 12), .AutoSize = True}
        Date__btnTodays_Date_ddMMMyy = New Button With {.Text = "Todays Date ddMMMyy", .Location = New Point(8, 72), .Size = New Size(180, 26)}
        Date__btnTodays_Date_MMMddyyyy = New Button With {.Text = "Todays Date MMMddyyyy", .Location = New Point(8, 104), .Size = New Size(180, 26)}
        TabPage21.Controls.AddRange({Date__btnTodays_Date_ISO, Label41, Date__btnTodays_Date_ddMMMyy, Date__btnTodays_Date_MMMddyyyy})

        'Edit Cell
        Edit_Cell__TabPage = New TabPage With {.Name = "Edit_Cell__TabPage", .Text = "Edit Cell"}
        Label42 = New Label With {.Text = "Cell Format", .Location = New Point(8, 12), .AutoSize = True}
        Edit_Cell__lblCell_Format = New Label With {.Location = New Point(160, 12), .AutoSize = True}
        GroupBox27 = New GroupBox With {.Location = New Point(8, 40), .Size = New Size(672, 300)}
        Label43 = New Label With {.Text = "Existing Cell Value", .Location = New Point(8, 20), .AutoSize = True}
        Edit_Cell__txtExisting_Cell_Value = New TextBox With {.Location = New Point(8, 40), .Size = New Size(656, 80), .Multiline = True, .ReadOnly = True}
        Label44 = New Label With {.Text = "Existing Number of Characters", .Location = New Point(8, 124), .AutoSize = True}
        Edit_Cell__lblExisting_Number_of_Characters = New Label With {.Location = New Point(230, 124), .AutoSize = True}
        Label45 = New Label With {.Text = "Cell Value", .Location = New Point(8, 148), .AutoSize = True}
        Edit_Cell__txtCell_Value = New TextBox With {.Location = New Point(8, 168), .Size = New Size(656, 80), .Multiline = True}
        Edit_Cell__lblNew_Number_of_Characters = New Label With {.Location = New Point(230, 252), .AutoSize = True}
        Edit_Cell__btnStart = New Button With {.Text = "Start", .Location = New Point(8, 264), .Size = New Size(100, 26)}
        GroupBox27.Controls.AddRange({Label43, Edit_Cell__txtExisting_Cell_Value, Label44, Edit_Cell__lblExisting_Number_of_Characters, Label45, Edit_Cell__txtCell_Value, Edit_Cell__lblNew_Number_of_Characters, Edit_Cell__btnStart})
        Edit_Cell__TabPage.Controls.AddRange({Label42, Edit_Cell__lblCell_Format, GroupBox27})

        'Insert Worksheets
        TabPage22 = New TabPage With {.Name = "TabPage22", .Text = "Insert Worksheets"}
        Insert_Worksheets__btnStart = New Button With {.Text = "Start", .Location = New Point(8, 120), .Size = New Size(100, 26)}
        Insert_Worksheets__Use_Current_Row = New RadioButton With {.Text = "Use Current Row", .Location = New Point(8, 64), .AutoSize = True}
        Insert_Worksheets__Use_Current_Column = New RadioButton With {.Text = "Use Current Column", .Location = New Point(8, 38), .AutoSize = True, .Checked = True}
        Insert_Worksheets__Use_Selected_Cells = New RadioButton With {.Text = "Use Selected Cells", .Location = New Point(8, 90), .AutoSize = True}
        Label46 = New Label With {.Location = New Point(8, 12), .AutoSize = True}
        TabPage22.Controls.AddRange({Insert_Worksheets__btnStart, Insert_Worksheets__Use_Current_Row, Insert_Worksheets__Use_Current_Column, Insert_Worksheets__Use_Selected_Cells, Label46})

        'Visibility
        TabPage23 = New TabPage With {.Name = "TabPage23", .Text = "Visibility"}
        Label47 = New Label With {.Location = New Point(8, 8), .AutoSize = True}
        GroupBox28 = New GroupBox With {.Text = "Rows", .Location = New Point(8, 30), .Size = New Size(220, 110)}
        Label49 = New Label With {.Location = New Point(8, 84), .AutoSize = True}
        btnVisibility__Hide_Unused_Rows = New Button With {.Text = "Hide Unused Rows", .Location = New Point(8, 20), .Size = New Size(200, 26)}
        btnVisibility__Unhide_Unused_Rows = New Button With {.Text = "Unhide Unused Rows", .Location = New Point(8, 52), .Size = New Size(200, 26)}
        GroupBox28.Controls.AddRange({Label49, btnVisibility__Hide_Unused_Rows, btnVisibility__Unhide_Unused_Rows})
        GroupBox29 = New GroupBox With {.Text = "Columns", .Location = New Point(236, 30), .Size = New Size(220, 110)}
        Label48 = New Label With {.Location = New Point(8, 84), .AutoSize = True}
        btnVisibility__Hide_Unused_Columns = New Button With {.Text = "Hide Unused Columns", .Location = New Point(8, 20), .Size = New Size(200, 26)}
        btnVisibility__Unhide_Unused_Columns = New Button With {.Text = "Unhide Unused Columns", .Location = New Point(8, 52), .Size = New Size(200, 26)}
        GroupBox29.Controls.AddRange({Label48, btnVisibility__Hide_Unused_Columns, btnVisibility__Unhide_Unused_Columns})
        GroupBox30 = New GroupBox With {.Text = "Cells", .Location = New Point(464, 30), .Size = New Size(216, 180)}
        Label52 = New Label With {.Location = New Point(8, 150), .AutoSize = True}
        btnVisibility__Hide_Unused_Cells = New Button With {.Text = "Hide Unused Cells", .Location = New Point(8, 20), .Size = New Size(200, 26)}
        btnVisibility__Unhide_Unused_Cells = New Button With {.Text = "Unhide Unused Cells", .Location = New Point(8, 52), .Size = New Size(200, 26)}
        btnVisibility__Hide_Unselected_Cells = New Button With {.Text = "Hide Unselected Cells", .Location = New Point(8, 84), .Size = New Size(200, 26)}
        btnVisibility__Unhide_Unselected_Cells = New Button With {.Text = "Unhide Unselected Cells", .Location = New Point(8, 116), .Size = New Size(200, 26)}
        GroupBox30.Controls.AddRange({Label52, btnVisibility__Hide_Unused_Cells, btnVisibility__Unhide_Unused_Cells, btnVisibility__Hide_Unselected_Cells, btnVisibility__Unhide_Unselected_Cells})
        TabPage23.Controls.AddRange({Label47, GroupBox28, GroupBox29, GroupBox30})

        'Case
        TabPage5 = New TabPage With {.Name = "TabPage5", .Text = "Case"}
        GroupBox31 = New GroupBox With {.Location = New Point(8, 8), .Size = New Size(300, 230)}
        Label54 = New Label With {.Location = New Point(8, 200), .AutoSize = True}
        Label53 = New Label With {.Location = New Point(8, 18), .AutoSize = True}
        btnCase__tOGGLE_cASE = New Button With {.Text = "tOGGLE cASE", .Location = New Point(8, 164), .Size = New Size(200, 26)}
        btnCase__Capitalize_Each_Word = New Button With {.Text = "Capitalize Each Word", .Location = New Point(8, 132), .Size = New Size(200, 26)}
        btnCase__UPPERCASE = New Button With {.Text = "UPPERCASE", .Location = New Point(8, 100), .Size = New Size(200, 26)}
        btnCase__lowercase = New Button With {.Text = "lowercase", .Location = New Point(8, 68), .Size = New Size(200, 26)}
        btnCase__Sentence_case = New Button With {.Text = "Sentence case", .Location = New Point(8, 36), .Size = New Size(200, 26)}
        GroupBox31.Controls.AddRange({Label54, Label53, btnCase__tOGGLE_cASE, btnCase__Capitalize_Each_Word, btnCase__UPPERCASE, btnCase__lowercase, btnCase__Sentence_case})
        TabPage5.Controls.Add(GroupBox31)

        'Word Match
        TabPage24 = New TabPage With {.Name = "TabPage24", .Text = "Word Match"}
        GroupBox32 = New GroupBox With {.Location = New Point(8, 8), .Size = New Size(672, 100)}
        Label55 = New Label With {.Text = "Search", .Location = New Point(8, 22), .AutoSize = True}
        txtWord_Match__Search = New TextBox With {.Location = New Point(80, 20), .Size = New Size(300, 22)}
        lblWord_Match__Column = New Label With {.Text = "Column", .Location = New Point(8, 52), .AutoSize = True}
        txtWord_Match__Column = New TextBox With {.Location = New Point(80, 50), .Size = New Size(60, 22)}
        grpWord_Match__Match_Type = New GroupBox With {.Text = "Match Type", .Location = New Point(400, 12), .Size = New Size(120, 76)}
        radWord_Match__Match_Type_And = New RadioButton With {.Text = "And", .Location = New Point(10, 20), .AutoSize = True, .Checked = True}
        radWord_Match__Match_Type_Or = New RadioButton With {.Text = "Or", .Location = New Point(10, 46), .AutoSize = True}
        grpWord_Match__Match_Type.Controls.AddRange({radWord_Match__Match_Type_And, radWord_Match__Match_Type_Or})
        chkWord_Match__Match_entire_cell_contents = New CheckBox With {.Text = "Match entire cell contents", .Location = New Point(150, 76), .AutoSize = True}
        Label56 = New Label With {.Location = New Point(530, 20), .AutoSize = True}
        btnWord_Match__Start = New Button With {.Text = "Start", .Location = New Point(560, 60), .Size = New Size(100, 26)}
        GroupBox32.Controls.AddRange({Label55, txtWord_Match__Search, lblWord_Match__Column, txtWord_Match__Column, grpWord_Match__Match_Type, chkWord_Match__Match_entire_cell_contents, Label56, btnWord_Match__Start})
        Label57 = New Label With {.Location = New Point(8, 112), .AutoSize = True}
        UserDGV1_Word_Match = New Base.UserDGV With {.Location = New Point(8, 132), .Size = New Size(672, 256)}
        TabPage24.Controls.AddRange({GroupBox32, Label57, UserDGV1_Word_Match})

        'Sort Sheets
        TabPage25 = New TabPage With {.Name = "TabPage25", .Text = "Sort Sheets"}
        Label59 = New Label With {.Location = New Point(8, 8), .AutoSize = True}
        Sort_Sheets__grp = New GroupBox With {.Text = "Sort", .Location = New Point(8, 30), .Size = New Size(200, 76)}
        Sort_Sheets__radAs_Numbers = New RadioButton With {.Text = "As Numbers", .Location = New Point(10, 46), .AutoSize = True}
        Sort_Sheets__radAs_Text = New RadioButton With {.Text = "As Text", .Location = New Point(10, 20), .AutoSize = True, .Checked = True}
        Sort_Sheets__grp.Controls.AddRange({Sort_Sheets__radAs_Numbers, Sort_Sheets__radAs_Text})
        Sort_Sheets__btnAscending = New Button With {.Text = "Ascending", .Location = New Point(8, 116), .Size = New Size(100, 26)}
        Sort_Sheets__btnDescending = New Button With {.Text = "Descending", .Location = New Point(116, 116), .Size = New Size(100, 26)}
        TabPage25.Controls.AddRange({Label59, Sort_Sheets__grp, Sort_Sheets__btnAscending, Sort_Sheets__btnDescending})

        'Name Sheet
        TabPage26 = New TabPage With {.Name = "TabPage26", .Text = "Name Sheet"}
        Label58 = New Label With {.Location = New Point(8, 8), .AutoSize = True}
        Name_Sheet__btnNext_available_integer_number = New Button With {.Text = "Next available integer number", .Location = New Point(8, 30), .Size = New Size(300, 26)}
        GroupBox33 = New GroupBox With {.Location = New Point(8, 64), .Size = New Size(400, 150)}
        Name_Sheet__radNextAvailableIntDouReplace_current_name = New RadioButton With {.Text = "Replace current name", .Location = New Point(10, 20), .AutoSize = True, .Checked = True}
        Name_Sheet__radNextAvailableIntDouAdd_as_a_suffix = New RadioButton With {.Text = "Add as a suffix", .Location = New Point(10, 46), .AutoSize = True}
        Name_Sheet__btnNext_available_integer_number_of_double = New Button With {.Text = "Next available integer number of double", .Location = New Point(10, 110), .Size = New Size(300, 26)}
        Name_Sheet__radNextAvailableIntDouAdd_as_a_prefix = New RadioButton With {.Text = "Add as a prefix", .Location = New Point(10, 72), .AutoSize = True}
        GroupBox33.Controls.AddRange({Name_Sheet__radNextAvailableIntDouReplace_current_name, Name_Sheet__radNextAvailableIntDouAdd_as_a_suffix, Name_Sheet__btnNext_available_integer_number_of_double, Name_Sheet__radNextAvailableIntDouAdd_as_a_prefix})
        Name_Sheet__chkKeep_the_prefix_number_unique = New CheckBox With {.Text = "Keep the prefix number unique", .Location = New Point(8, 222), .AutoSize = True}
        Label60 = New Label With {.Location = New Point(8, 250), .AutoSize = True}
        TabPage26.Controls.AddRange({Label58, Name_Sheet__btnNext_available_integer_number, GroupBox33, Name_Sheet__chkKeep_the_prefix_number_unique, Label60})

        tabAction.TabPages.AddRange({TabPage4, TabPage1, TabPage2, TabPage3, tabBatch_Print, TabPage11, TabPage12, TabPage13, TabPage14, TabPage17, TabPage18, TabPage19, TabPage20, TabPage21, Edit_Cell__TabPage, TabPage22, TabPage23, TabPage5, TabPage24, TabPage25, TabPage26})
        Controls.AddRange({tabAction, btnExit, btnr, StatusStrip1})
    End Sub

End Class
