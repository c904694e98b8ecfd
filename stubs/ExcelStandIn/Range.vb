' Part of the Excel stand-in (see Application.vb): a block of cells on a worksheet, from
' (Row, Column) to (m_iLastRow, m_iLastColumn); taken from Rows or Columns it indexes whole rows or
' columns.
Public Class Range

    Friend Enum Kind
        Cells
        Rows
        Columns
    End Enum

    Private ReadOnly m_oSheet As Worksheet
    Private ReadOnly m_eKind As Kind
    Public ReadOnly Property Row As Integer
    Public ReadOnly Property Column As Integer
    Private ReadOnly m_iLastRow As Integer
    Private ReadOnly m_iLastColumn As Integer

    Friend Sub New(ByVal oSheet As Worksheet, ByVal iRow As Integer, ByVal iColumn As Integer, ByVal iLastRow As Integer, ByVal iLastColumn As Integer, ByVal eKind As Kind)
        m_oSheet = oSheet
        Row = iRow
        Column = iColumn
        m_iLastRow = iLastRow
        m_iLastColumn = iLastColumn
        m_eKind = eKind
    End Sub

    Friend Shared Function CellName(ByVal iRow As Integer, ByVal iColumn As Integer) As String
        Dim sLetters As String = ""
        Do While iColumn > 0
            sLetters = ChrW(65 + (iColumn - 1) Mod 26) & sLetters
            iColumn = (iColumn - 1) \ 26
        Loop
        Return sLetters & iRow
    End Function

    Friend ReadOnly Property Address As String
        Get
            Return CellName(Row, Column) & If(Count = 1, "", ":" & CellName(m_iLastRow, m_iLastColumn))
        End Get
    End Property

    ''' <summary>
    ''' The cell at (RowIndex, ColumnIndex) counted from this range's first; of Rows or Columns, the
    ''' RowIndex-th whole row or column.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal RowIndex As Integer, Optional ByVal ColumnIndex As Integer = 1) As Range
        Get
            Select Case m_eKind
                Case Kind.Rows
                    Return New Range(m_oSheet, Row + RowIndex - 1, Column, Row + RowIndex - 1, m_iLastColumn, Kind.Rows)
                Case Kind.Columns
                    Return New Range(m_oSheet, Row, Column + RowIndex - 1, m_iLastRow, Column + RowIndex - 1, Kind.Columns)
                Case Else
                    Return New Range(m_oSheet, Row + RowIndex - 1, Column + ColumnIndex - 1, Row + RowIndex - 1, Column + ColumnIndex - 1, Kind.Cells)
            End Select
        End Get
    End Property

    Public ReadOnly Property Count As Long
        Get
            Return CLng(m_iLastRow - Row + 1) * (m_iLastColumn - Column + 1)
        End Get
    End Property

    ''' <summary>
    ''' The first cell's value, Nothing where it is empty; setting it sets the first cell.
    ''' </summary>
    Public Property Value As Object
        Get
            Dim sValue As String = Nothing
            m_oSheet.m_dictValues.TryGetValue(Tuple.Create(Row, Column), sValue)
            Return sValue
        End Get
        Set(ByVal value As Object)
            If value Is Nothing OrElse CStr(value) = "" Then
                m_oSheet.m_dictValues.Remove(Tuple.Create(Row, Column))
            Else
                m_oSheet.m_dictValues(Tuple.Create(Row, Column)) = CStr(value)
            End If
            m_oSheet.m_oBook.Save()
        End Set
    End Property

    Public ReadOnly Property NumberFormat As String
        Get
            Dim sFormat As String = Nothing
            Return If(m_oSheet.m_dictFormats.TryGetValue(Tuple.Create(Row, Column), sFormat), sFormat, "General")
        End Get
    End Property

    ''' <summary>
    ''' The next filled cell of this range after After (SearchDirection 1) or the one before it (2),
    ''' going by rows (SearchOrder 1) or by columns (2), and round past the end; Nothing when none is
    ''' filled. What "*" matches any value, other text the whole value.
    ''' </summary>
    Public Function Find(ByVal What As Object, Optional ByVal After As Object = Nothing, Optional ByVal LookIn As Object = Nothing, Optional ByVal LookAt As Object = Nothing, Optional ByVal SearchOrder As Object = 1, Optional ByVal SearchDirection As Object = 1) As Range
        Dim OrderKey As Func(Of Integer, Integer, Long) = Function(r, c) If(CInt(SearchOrder) = 2, CLng(c) * Worksheet.MAX_ROWS + r, CLng(r) * Worksheet.MAX_COLUMNS + c)
        Dim lAfter As Long = If(After Is Nothing, OrderKey(Row, Column), OrderKey(After.Row, After.Column))
        Dim oFound = m_oSheet.m_dictValues.Keys.
            Where(Function(k) k.Item1 >= Row AndAlso k.Item1 <= m_iLastRow AndAlso k.Item2 >= Column AndAlso k.Item2 <= m_iLastColumn AndAlso (CStr(What) = "*" OrElse m_oSheet.m_dictValues(k) = CStr(What))).
            OrderBy(Function(k) OrderKey(k.Item1, k.Item2)).ToList
        If oFound.Count = 0 Then Return Nothing
        Dim oCell As Tuple(Of Integer, Integer)
        If CInt(SearchDirection) = 2 Then
            oCell = If(oFound.LastOrDefault(Function(k) OrderKey(k.Item1, k.Item2) < lAfter), oFound.Last)
        Else
            oCell = If(oFound.FirstOrDefault(Function(k) OrderKey(k.Item1, k.Item2) > lAfter), oFound.First)
        End If
        Return m_oSheet.Cells(oCell.Item1, oCell.Item2)
    End Function

    ''' <summary>
    ''' Type 11, the last cell: the last filled row and column of the sheet, counted from A1.
    ''' </summary>
    Public Function SpecialCells(ByVal Type As Integer) As Range
        If Type <> 11 Then Throw New NotSupportedException("SpecialCells(" & Type & ")")
        Dim oKeys = m_oSheet.m_dictValues.Keys
        Return m_oSheet.Cells(If(oKeys.Any, oKeys.Max(Function(k) k.Item1), 1), If(oKeys.Any, oKeys.Max(Function(k) k.Item2), 1))
    End Function

    ''' <summary>
    ''' Deletes these whole rows, or of Columns these whole columns.
    ''' </summary>
    Public Sub Delete()
        If m_eKind = Kind.Columns Then
            m_oSheet.Delete(False, Column, m_iLastColumn)
        Else
            m_oSheet.Delete(True, Row, m_iLastRow)
        End If
    End Sub

End Class
