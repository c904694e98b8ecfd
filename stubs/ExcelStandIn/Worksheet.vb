' Part of the Excel stand-in (see Application.vb): a worksheet, its cells held by row and column.
Imports CellRange = ExcelStandIn.Range

Public Class Worksheet

    Friend Const MAX_ROWS As Integer = 1048576
    Friend Const MAX_COLUMNS As Integer = 16384

    Friend ReadOnly m_oBook As Workbook
    Friend m_dictValues As New Dictionary(Of Tuple(Of Integer, Integer), String)
    Friend m_dictFormats As New Dictionary(Of Tuple(Of Integer, Integer), String)
    Private m_sName As String
    Public Property ProtectContents As Boolean
    Friend Property Selection As CellRange

    Friend Sub New(ByVal oBook As Workbook, ByVal sName As String)
        m_oBook = oBook
        m_sName = sName
        Selection = Range("A1")
    End Sub

    ''' <summary>
    ''' A name that another sheet has is refused, as Excel refuses it.
    ''' </summary>
    Public Property Name As String
        Get
            Return m_sName
        End Get
        Set(ByVal value As String)
            If m_oBook.Sheets.m_lstSheets.Any(Function(s) s IsNot Me AndAlso String.Equals(s.Name, value, StringComparison.OrdinalIgnoreCase)) Then
                Throw New ArgumentException("That name is already taken. Try a different one.")
            End If
            m_sName = value
            m_oBook.Save()
        End Set
    End Property

    Public ReadOnly Property Cells As CellRange
        Get
            Return New CellRange(Me, 1, 1, MAX_ROWS, MAX_COLUMNS, CellRange.Kind.Cells)
        End Get
    End Property

    Public ReadOnly Property Rows As CellRange
        Get
            Return New CellRange(Me, 1, 1, MAX_ROWS, MAX_COLUMNS, CellRange.Kind.Rows)
        End Get
    End Property

    Public ReadOnly Property Columns As CellRange
        Get
            Return New CellRange(Me, 1, 1, MAX_ROWS, MAX_COLUMNS, CellRange.Kind.Columns)
        End Get
    End Property

    ''' <summary>
    ''' From the first filled cell to the last one; A1 on an empty sheet.
    ''' </summary>
    Public ReadOnly Property UsedRange As CellRange
        Get
            If m_dictValues.Count = 0 Then Return Range("A1")
            Return New CellRange(Me, m_dictValues.Keys.Min(Function(k) k.Item1), m_dictValues.Keys.Min(Function(k) k.Item2), m_dictValues.Keys.Max(Function(k) k.Item1), m_dictValues.Keys.Max(Function(k) k.Item2), CellRange.Kind.Cells)
        End Get
    End Property

    ''' <summary>
    ''' The range from the cell Cell1 to Cell2, or of the address Cell1 such as "B2" or "B2:C4".
    ''' </summary>
    Public Function Range(ByVal Cell1 As Object, Optional ByVal Cell2 As Object = Nothing) As CellRange
        If TypeOf Cell1 Is String Then
            Dim oParts() As Text.RegularExpressions.Match = Text.RegularExpressions.Regex.Matches(CStr(Cell1), "([A-Z]+)([0-9]+)").Cast(Of Text.RegularExpressions.Match).ToArray
            Dim iColumns() As Integer = oParts.Select(Function(m) m.Groups(1).Value.Aggregate(0, Function(n, ch) n * 26 + AscW(ch) - 64)).ToArray
            Return New CellRange(Me, CInt(oParts(0).Groups(2).Value), iColumns(0), CInt(oParts.Last.Groups(2).Value), iColumns.Last, CellRange.Kind.Cells)
        End If
        Dim oLast As CellRange = If(CType(Cell2, CellRange), CType(Cell1, CellRange))
        Return New CellRange(Me, Cell1.Row, Cell1.Column, oLast.Row, oLast.Column, CellRange.Kind.Cells)
    End Function

    ''' <summary>
    ''' Deletes the rows (bRows) or columns iFirst to iLast; the cells after them move up or left.
    ''' </summary>
    Friend Sub Delete(ByVal bRows As Boolean, ByVal iFirst As Integer, ByVal iLast As Integer)
        Dim iCount As Integer = iLast - iFirst + 1
        Dim Shift As Func(Of Dictionary(Of Tuple(Of Integer, Integer), String), Dictionary(Of Tuple(Of Integer, Integer), String)) =
            Function(dict) dict.Where(Function(p) If(bRows, p.Key.Item1, p.Key.Item2) < iFirst OrElse If(bRows, p.Key.Item1, p.Key.Item2) > iLast).
                ToDictionary(Function(p) If(bRows,
                    Tuple.Create(If(p.Key.Item1 > iLast, p.Key.Item1 - iCount, p.Key.Item1), p.Key.Item2),
                    Tuple.Create(p.Key.Item1, If(p.Key.Item2 > iLast, p.Key.Item2 - iCount, p.Key.Item2))), Function(p) p.Value)
        m_dictValues = Shift(m_dictValues)
        m_dictFormats = Shift(m_dictFormats)
        m_oBook.Save()
    End Sub

End Class
