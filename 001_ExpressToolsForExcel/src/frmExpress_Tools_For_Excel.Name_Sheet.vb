' Renames the active Excel sheet to a name built from the lowest free whole number, keeping some
' parts of the sheet's current name. The click handler connects to Excel and reads the current
' name. The checked radio button picks one of three modes. A parser then splits the name into a
' text part, an integer part and a decimal part. The caller resets the integer part to "0" and a
' recursive finder increments it, checking each candidate against every sheet in
' m_cExcel.oMyWorkBook. The parser must run before the finder, because the finder rebuilds the
' name from the parts it leaves behind.
Imports Growl.Connector

Imports System.Runtime.InteropServices
Imports System.Runtime.InteropServices.Marshal
Imports Microsoft.VisualBasic


Partial Public Class frmExpress_Tools_For_Excel
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds candidates of the form integer[.decimal]text, putting the number in front of the
    ''' remaining text. The integer part is incremented before the first check, so a starting value
    ''' of "0" tries 1 first. Finding the candidate on another sheet restarts the whole scan from
    ''' sheet 1 with the next number. A match with the active sheet's own name is accepted. Example:
    ''' with text " Sales" and sheets "1 Sales" and "2 Sales" belonging to other sheets, the result
    ''' is "3 Sales".
    ''' </summary>
    Private Function FindUniqueSheetNameDoubleRecursive_As_a_prefix(ByVal sCurrentName As String, ByRef sPrefix As String, ByRef sIntegerPart As String, ByRef sDecimalPart As String) As String
        sIntegerPart = CStr(CInt(sIntegerPart) + 1)
        For iLoop As Integer = 1 To CInt(m_cExcel.oMyWorkBook.Sheets.Count)
            ' The dot is inserted only when a decimal part exists, so an empty decimal part gives
            ' "3 Sales" rather than "3. Sales". IIf returns Object, hence the ToString.
            If m_cExcel.oMyWorkBook.Sheets(iLoop).Name.ToString = sIntegerPart & IIf(sDecimalPart = "", "", ".").ToString & sDecimalPart & sPrefix Then
                If sCurrentName <> sIntegerPart & IIf(sDecimalPart = "", "", ".").ToString & sDecimalPart & sPrefix Then
                    Return FindUniqueSheetNameDoubleRecursive_As_a_prefix(sCurrentName, sPrefix, sIntegerPart, sDecimalPart) 'Look again but with integer part incremented
                End If
            End If
        Next
        ' Reached only when no other sheet holds the candidate; because sIntegerPart is ByRef, the
        ' caller's variable also ends up holding the chosen number.
        Return sIntegerPart & IIf(sDecimalPart = "", "", ".").ToString & sDecimalPart & sPrefix

    End Function
    ''' <summary>
    ''' Scans left to right and splits the name into a leading number and the text after it, which
    ''' is returned in sPrefix. Example: "12.5 Sales" gives integer "12", decimal "5" and sPrefix "
    ''' Sales". A name starting with a letter, such as "Sheet1", puts everything into sPrefix.
    ''' </summary>
    Private Sub GetNumberFromStringPrefix(ByVal sInput As String, ByRef sPrefix As String, ByRef sIntegerPart As String, ByRef sDecimalPart As String)

        Dim bDecimalPlace As Boolean = False
        Dim bDot As Boolean = False
        Dim xInput() As Char = sInput.ToCharArray
        For xCharLoop As Integer = 0 To xInput.Length - 1
            If Char.IsDigit(xInput(xCharLoop)) Then

                If bDot = False Then
                    sIntegerPart = sIntegerPart & xInput(xCharLoop)
                Else
                    If bDecimalPlace = False Then
                        sDecimalPart = sDecimalPart & xInput(xCharLoop)
                    Else
                        sPrefix = sPrefix & xInput(xCharLoop)
                    End If
                End If

            Else

                ' A later dot after the decimal part ends the number. That dot and all following
                ' characters are then kept as text.
                If xInput(xCharLoop) = "." Then
                    If bDot = False And bDecimalPlace = False Then
                        bDot = True
                    Else
                        If bDot = False Then
                            sPrefix = sPrefix & xInput(xCharLoop)
                        Else
                            If bDecimalPlace = False Then
                                bDecimalPlace = True
                                sPrefix = sPrefix & xInput(xCharLoop)
                            Else
                                sPrefix = sPrefix & xInput(xCharLoop)
                            End If
                        End If
                    End If
                Else

                    ' The first character that is neither a digit nor a dot ends the number. Both
                    ' flags are set, so every later character, digits included, is copied
                    ' unchanged into sPrefix.
                    If bDot = False And bDecimalPlace = False Then
                        bDot = True
                        bDecimalPlace = True
                        sPrefix = sPrefix & xInput(xCharLoop)
                    Else
                        If bDot = False Then
                            bDot = True
                            sPrefix = sPrefix & xInput(xCharLoop)
                        Else
                            If bDecimalPlace = False Then
                                bDecimalPlace = True
                                sPrefix = sPrefix & xInput(xCharLoop)
                            Else
                                sPrefix = sPrefix & xInput(xCharLoop)
                            End If
                        End If
                    End If
                End If
            End If

        Next

        ' When no number was found the integer part defaults to "1". A name like ".5x" moves "5"
        ' into the integer part. The click handler overwrites the integer part with "0" straight
        ' after this call.
        If sIntegerPart = "" Then
            If sDecimalPart = "" Then
                sIntegerPart = "1"
                sDecimalPart = ""
            Else
                sIntegerPart = sDecimalPart
                sDecimalPart = ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' Replace mode reuses the suffix parser, but FindUniqueSheetNameDoubleRecursive ignores
    ''' sPrefix, so the text is dropped and only the decimal part is kept. Example: "Sales 3.25"
    ''' becomes "1.25" if no other sheet has that name. iSuffix is not read.
    ''' </summary>
    Private Function Next_ava_int_part_of_a_double(ByVal sCurrentName As String, Optional ByVal iSuffix As Integer = 0) As String
        'Find next available integer part of a double where that double's integer part is a number
        Dim sPrefix As String = ""
        Dim sIntegerPart As String = ""
        Dim sDecimalPart As String = ""

        GetNumberFromStringSuffix(sCurrentName, sPrefix, sIntegerPart, sDecimalPart)
        ' Resetting to "0" makes the search start at 1 whatever number the name held, so lower
        ' free numbers get reused.
        sIntegerPart = "0"
        Return FindUniqueSheetNameDoubleRecursive(sCurrentName, sPrefix, sIntegerPart, sDecimalPart)
    End Function
    ''' <summary>
    ''' Keeps the text and replaces the trailing number. Example: "Sheet7" in a workbook whose only
    ''' other sheet is "Sheet1" becomes "Sheet2".
    ''' </summary>
    Private Function Next_ava_int_part_of_a_double_As_a_suffix(ByVal sCurrentName As String, Optional ByVal iSuffix As Integer = 0) As String
        'Find next available integer part of a double where that double is a number
        Dim sPrefix As String = ""
        Dim sIntegerPart As String = ""
        Dim sDecimalPart As String = ""

        GetNumberFromStringSuffix(sCurrentName, sPrefix, sIntegerPart, sDecimalPart)
        sIntegerPart = "0"
        Next_ava_int_part_of_a_double_As_a_suffix = FindUniqueSheetNameDoubleRecursive_As_a_suffix(sCurrentName, sPrefix, sIntegerPart, sDecimalPart)

    End Function
    ''' <summary>
    ''' Scans right to left. Trailing digits collect in the decimal part until a dot is met, and the
    ''' digits left of that dot form the integer part. Everything further left is text returned in
    ''' sPrefix. Example: "Sales 3.25" gives sPrefix "Sales ", integer "3", decimal "25".
    ''' </summary>
    Private Sub GetNumberFromStringSuffix(ByVal sInput As String, ByRef sPrefix As String, ByRef sIntegerPart As String, ByRef sDecimalPart As String)

        Dim bDecimalPlace As Boolean = False
        Dim bDot As Boolean = False
        Dim xInput() As Char = sInput.ToCharArray
        For iCharPosition As Integer = xInput.Length - 1 To 0 Step -1

            If Char.IsDigit(xInput(iCharPosition)) Then


                If bDecimalPlace = False Then
                    sDecimalPart = xInput(iCharPosition) & sDecimalPart
                Else
                    If bDot = False Then
                        sIntegerPart = xInput(iCharPosition) & sIntegerPart
                    Else
                        sPrefix = xInput(iCharPosition) & sPrefix
                    End If
                End If

            Else

                If xInput(iCharPosition) = "." Then
                    If bDot = False And bDecimalPlace = False Then
                        bDecimalPlace = True
                    Else
                        If bDot = False Then
                            sPrefix = xInput(iCharPosition) & sPrefix
                        Else
                            If bDecimalPlace = False Then
                                sPrefix = xInput(iCharPosition) & sPrefix
                            Else
                                sPrefix = xInput(iCharPosition) & sPrefix
                            End If
                        End If
                    End If
                Else
                    ' A non-digit met before any dot means the trailing digits were a whole
                    ' number. They move from the decimal part to the integer part: "Sheet7" gives
                    ' integer "7" and sPrefix "Sheet".
                    If bDot = False And bDecimalPlace = False Then
                        sIntegerPart = sDecimalPart
                        sDecimalPart = ""
                        bDot = True
                        bDecimalPlace = True
                        sPrefix = xInput(iCharPosition) & sPrefix
                    Else
                        If bDot = False Then
                            ' After a dot, the first non-digit ends the integer part. From here
                            ' on, digits are kept as text.
                            bDot = True
                            sPrefix = xInput(iCharPosition) & sPrefix
                        Else
                            If bDecimalPlace = False Then
                                sPrefix = xInput(iCharPosition) & sPrefix
                            Else
                                sPrefix = xInput(iCharPosition) & sPrefix
                            End If
                        End If
                    End If
                End If
            End If

        Next

        If sIntegerPart = "" Then
            If sDecimalPart = "" Then
                sIntegerPart = "1"
                sDecimalPart = ""
            Else
                sIntegerPart = sDecimalPart
                sDecimalPart = ""
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same search as the prefix version, but the candidate is only integer[.decimal]; sPrefix is
    ''' passed along and never used in the name.
    ''' </summary>
    Private Function FindUniqueSheetNameDoubleRecursive(ByVal sCurrentName As String, ByRef sPrefix As String, ByRef sIntegerPart As String, ByRef sDecimalPart As String) As String
        sIntegerPart = CStr(CInt(sIntegerPart) + 1)
        For iLoop As Integer = 1 To CInt(m_cExcel.oMyWorkBook.Sheets.Count)
            If m_cExcel.oMyWorkBook.Sheets(iLoop).Name.ToString = sIntegerPart & IIf(sDecimalPart = "", "", ".").ToString & sDecimalPart Then
                If sCurrentName <> sIntegerPart & IIf(sDecimalPart = "", "", ".").ToString & sDecimalPart Then
                    Return FindUniqueSheetNameDoubleRecursive(sCurrentName, sPrefix, sIntegerPart, sDecimalPart) 'Look again but with integer part incremented
                End If
            End If
        Next
        Return sIntegerPart & IIf(sDecimalPart = "", "", ".").ToString & sDecimalPart

    End Function
    ''' <summary>
    ''' Candidate is text followed by the number, the form used by the suffix mode.
    ''' </summary>
    Private Function FindUniqueSheetNameDoubleRecursive_As_a_suffix(ByVal sCurrentName As String, ByRef sPrefix As String, ByRef sIntegerPart As String, ByRef sDecimalPart As String) As String
        sIntegerPart = CStr(CInt(sIntegerPart) + 1)
        For iLoop As Integer = 1 To CInt(m_cExcel.oMyWorkBook.Sheets.Count)
            If m_cExcel.oMyWorkBook.Sheets(iLoop).Name.ToString = sPrefix & sIntegerPart & IIf(sDecimalPart = "", "", ".").ToString & sDecimalPart Then
                If sCurrentName <> sPrefix & sIntegerPart & IIf(sDecimalPart = "", "", ".").ToString & sDecimalPart Then
                    Return FindUniqueSheetNameDoubleRecursive_As_a_suffix(sCurrentName, sPrefix, sIntegerPart, sDecimalPart) 'Look again but with integer part incremented
                End If
            End If
        Next
        Return sPrefix & sIntegerPart & IIf(sDecimalPart = "", "", ".").ToString & sDecimalPart

    End Function
    ''' <summary>
    ''' Renames the active sheet with the next available integer number, in the place that the checked
    ''' radio button names: replacing the name, after its text, or before it.
    ''' </summary>
    Private Sub Name_Sheet__btnNext_available_integer_number_of_double_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Name_Sheet__btnNext_available_integer_number_of_double.Click

        ' Stops with a message unless the connection call reports Excel as running. The workbook
        ' and active sheet used below come from this connection.
        If m_cExcel.ConnectToExcel(True, True, True, True) <> Base.clsExcel.EXCEL_CONNECTED_ENUM.EXCEL_IS_RUNNING Then
            MsgBox("Excel is not running! Open an Excel file and try again.")
            Exit Sub
        End If

        Try
            ' The name is read before renaming so the finder can accept the sheet's own current
            ' name as a candidate.
            Dim sCurrentName As String = m_cExcel.ExcelApp.ActiveSheet.Name.ToString
            If Name_Sheet__radNextAvailableIntDouReplace_current_name.Checked = True Then
                m_cExcel.ExcelApp.ActiveSheet.Name = Next_ava_int_part_of_a_double(sCurrentName)
            ElseIf Name_Sheet__radNextAvailableIntDouAdd_as_a_suffix.Checked = True Then
                m_cExcel.ExcelApp.ActiveSheet.Name = Next_ava_int_part_of_a_double_As_a_suffix(sCurrentName)
            ElseIf Name_Sheet__radNextAvailableIntDouAdd_as_a_prefix.Checked = True Then
                Dim sPrefix As String = ""
                Dim sIntegerPart As String = ""
                Dim sDecimalPart As String = ""
                ' The prefix mode runs its parser and finder inline instead of through a wrapper
                ' function. It follows the same reset-to-"0" pattern as the other two modes.
                GetNumberFromStringPrefix(sCurrentName, sPrefix, sIntegerPart, sDecimalPart)
                sIntegerPart = "0"
                m_cExcel.ExcelApp.ActiveSheet.Name = FindUniqueSheetNameDoubleRecursive_As_a_prefix(sCurrentName, sPrefix, sIntegerPart, sDecimalPart)
            End If
        Catch ex As Exception
            ' Any exception from reading, parsing or renaming is passed to
            ' clsError.FormatErrorText instead of escaping the handler.
            clsError.FormatErrorText(ex)
        End Try

    End Sub

    Private Sub Name_Sheet__btnNext_available_integer_number_ClickFUTURE(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub
    ''' <summary>
    ''' Unlike the finders above, this one always inserts the dot, so an empty decimal part yields
    ''' names ending in "." such as "Sheet3.".
    ''' </summary>
    Private Function FindUniqueSheetNameSuffixDoubleRecursiveFUTURE(ByVal sCurrentName As String, ByRef sPrefix As String, ByRef sIntegerPart As String, ByRef sDecimalPart As String) As String
        'Only When we have a double as a sheetname do we use this function and treat it as a number
        sIntegerPart = CStr(CInt(sIntegerPart) + 1)
        For iLoop As Integer = 1 To CInt(m_cExcel.oMyWorkBook.Sheets.Count)
            If m_cExcel.oMyWorkBook.Sheets(iLoop).Name.ToString = sPrefix & sIntegerPart & "." & sDecimalPart Then
                If sCurrentName <> sPrefix & sIntegerPart & "." & sDecimalPart Then
                    Return FindUniqueSheetNameSuffixDoubleRecursiveFUTURE(sCurrentName, sPrefix, sIntegerPart, sDecimalPart) 'Look again but with integer part incremented
                End If
            End If
        Next
        Return sPrefix & sIntegerPart & "." & sDecimalPart

    End Function

    ''' <summary>
    ''' Returns the leading run of digits and dots, stopping at the first other character. Example:
    ''' "3.5a" returns "3.5" and "a3" returns an empty string. sPrefix is never assigned.
    ''' </summary>
    Private Function GetNumberFromStringPrefixFUTURE(ByVal sInput As String, ByRef sPrefix As String) As String
        Dim sOutput As String = ""
        Dim xInput() As Char = sInput.ToCharArray
        For Each oLetter As Char In xInput


            If Char.IsDigit(oLetter) Or oLetter = "." Then
                sOutput = sOutput & oLetter
            Else
                Exit For
            End If
        Next

        Return sOutput

    End Function


End Class
