' Stand-in for Excel ("Excel.Application"), a host program that is not available here and has no COM
' under Mono. CreateObject("Excel.Application") finds the Application class below by its ProgId.
' It holds only the members WELNOLIN calls late-bound, and keeps each workbook's cells, formats and
' merges in memory. While the application is visible (Visible = True, with ScreenUpdating on), each
' sheet that holds values is written as a tab-separated text file beside the program
' (AppDomain.CurrentDomain.BaseDirectory, i.e. the folder of WELNOLIN.exe), named
' "<workbook>_<sheet>_<yyyyMMdd_HHmmss>.txt", so an export can be seen. Macros are not run: Run does
' nothing. Workbooks.Open opens an existing file as an empty workbook (the .xls is not read).
Imports System.Collections.Generic
Imports System.IO
Imports System.Runtime.InteropServices

Namespace Excel

    <ProgId("Excel.Application")>
    Public Class Application
        Private objWorkbooks As Workbooks
        Private blnVisible As Boolean = False
        Private blnScreenUpdating As Boolean = True

        Public Sub New()
            objWorkbooks = New Workbooks(Me)
        End Sub

        Public ReadOnly Property Workbooks() As Workbooks
            Get
                Return objWorkbooks
            End Get
        End Property

        Public Property Visible() As Boolean
            Get
                Return blnVisible
            End Get
            Set(ByVal value As Boolean)
                blnVisible = value
                Refresh()
            End Set
        End Property

        Public Property ScreenUpdating() As Boolean
            Get
                Return blnScreenUpdating
            End Get
            Set(ByVal value As Boolean)
                blnScreenUpdating = value
                Refresh()
            End Set
        End Property

        ' Excel runs a macro of an open workbook here. Macros are not run by this stand-in.
        Public Function Run(ByVal Macro As Object, ByVal ParamArray Args() As Object) As Object
            Return Nothing
        End Function

        ' Excel closes its workbooks and ends. Unsaved changes are not kept, as with DisplayAlerts off.
        Public Sub Quit()
            objWorkbooks.colBooks.Clear()
        End Sub

        ' What Excel would show on screen now: every sheet's values, written to its text file.
        Friend Sub Refresh()
            If Not (blnVisible AndAlso blnScreenUpdating) Then Exit Sub
            For Each objBook As Workbook In objWorkbooks.colBooks
                For Each objSheet As Worksheet In objBook.colSheets
                    objSheet.WriteText()
                Next
            Next
        End Sub
    End Class

    Public Class Workbooks
        Private objApp As Application
        Friend colBooks As New List(Of Workbook)
        ''' <summary>
        ''' This counter is shared, so book numbers run on across every Application made in the
        ''' process; a new Excel instance starts again at Book1.
        ''' </summary>
        Private Shared intBookCount As Integer = 0

        Friend Sub New(ByVal app As Application)
            objApp = app
        End Sub

        Public Function Add() As Workbook
            intBookCount += 1
            Return NewBook("Book" & intBookCount)
        End Function

        Public Function Open(ByVal Filename As String) As Workbook
            If Not File.Exists(Filename) Then
                Throw New COMException("'" & Filename & "' could not be found. Check the spelling of the file name, and verify that the file location is correct.", &H800A03EC)
            End If
            Return NewBook(Path.GetFileName(Filename))
        End Function

        Private Function NewBook(ByVal strName As String) As Workbook
            Dim objBook As New Workbook(objApp, strName)
            colBooks.Add(objBook)
            Return objBook
        End Function
    End Class

    Public Class Workbook
        Friend ReadOnly App As Application
        Friend ReadOnly Name As String
        Friend colSheets As New List(Of Worksheet)

        Friend Sub New(ByVal app As Application, ByVal strName As String)
            Me.App = app
            Name = strName
            colSheets.Add(New Worksheet(Me, "Sheet1"))
        End Sub

        ' Sheets are numbered from 1.
        Public ReadOnly Property Sheets(ByVal Index As Integer) As Worksheet
            Get
                Return colSheets(Index - 1)
            End Get
        End Property
    End Class

    Public Class Worksheet
        Friend Const MAX_ROW As Integer = 1048576
        Friend Const STANDARD_WIDTH As Double = 8.43
        Friend ReadOnly Book As Workbook
        Friend ReadOnly Name As String
        Friend colCells As New Dictionary(Of Long, Cell)
        Friend colWidths As New Dictionary(Of Integer, Double)
        ' Merge areas as {first row, first column, last row, last column}.
        Friend colMerges As New List(Of Integer())
        Private strTextFile As String

        Friend Sub New(ByVal objBook As Workbook, ByVal strName As String)
            Book = objBook
            Name = strName
        End Sub

        ' Cell1 and Cell2 are addresses ("A4", "$D$2", "A1:C3") or ranges. With both, the range
        ' spans them.
        Public ReadOnly Property Range(ByVal Cell1 As Object, Optional ByVal Cell2 As Object = Nothing) As Range
            Get
                Dim r1 As Range = ToRange(Cell1)
                If Cell2 Is Nothing Then Return r1
                Dim r2 As Range = ToRange(Cell2)
                Return New Range(Me, Math.Min(r1.R1, r2.R1), Math.Min(r1.C1, r2.C1), Math.Max(r1.R2, r2.R2), Math.Max(r1.C2, r2.C2))
            End Get
        End Property

        Public ReadOnly Property Cells(ByVal RowIndex As Integer, ByVal ColumnIndex As Integer) As Range
            Get
                Return New Range(Me, RowIndex, ColumnIndex, RowIndex, ColumnIndex)
            End Get
        End Property

        Public ReadOnly Property Columns(ByVal Index As Integer) As Range
            Get
                Return New Range(Me, 1, Index, MAX_ROW, Index)
            End Get
        End Property

        Private Function ToRange(ByVal objCell As Object) As Range
            If TypeOf objCell Is Range Then Return DirectCast(objCell, Range)
            Dim strParts() As String = CStr(objCell).Replace("$", "").ToUpperInvariant().Split(":"c)
            Dim p1() As Integer = ParseCell(strParts(0))
            Dim p2() As Integer = ParseCell(strParts(strParts.Length - 1))
            Return New Range(Me, p1(0), p1(1), p2(0), p2(1))
        End Function

        ' "D2" gives {2, 4}.
        Private Shared Function ParseCell(ByVal strCell As String) As Integer()
            Dim intCol As Integer = 0
            Dim i As Integer = 0
            While i < strCell.Length AndAlso Char.IsLetter(strCell(i))
                intCol = intCol * 26 + (AscW(strCell(i)) - AscW("A"c) + 1)
                i += 1
            End While
            ' A whole column or row such as "A:A" or "1:1" throws here, though Excel takes it as a
            ' range.
            If intCol = 0 OrElse i = strCell.Length Then Throw New COMException("Invalid cell address: " & strCell, &H800A03EC)
            Return New Integer() {Integer.Parse(strCell.Substring(i)), intCol}
        End Function

        Friend Shared Function Key(ByVal intRow As Integer, ByVal intCol As Integer) As Long
            Return CLng(intRow) * 100000L + intCol
        End Function

        Friend Function GetCell(ByVal intRow As Integer, ByVal intCol As Integer) As Cell
            Dim objCell As Cell = Nothing
            If Not colCells.TryGetValue(Key(intRow, intCol), objCell) Then
                objCell = New Cell With {.Row = intRow, .Column = intCol}
                colCells.Add(Key(intRow, intCol), objCell)
            End If
            Return objCell
        End Function

        Friend Function MergeAreaOf(ByVal intRow As Integer, ByVal intCol As Integer) As Integer()
            For Each m As Integer() In colMerges
                If intRow >= m(0) AndAlso intRow <= m(2) AndAlso intCol >= m(1) AndAlso intCol <= m(3) Then Return m
            Next
            Return Nothing
        End Function

        ' Rows and columns up to the last cell holding a value, tab-separated.
        Friend Sub WriteText()
            Dim intLastRow As Integer = 0, intLastCol As Integer = 0
            For Each objCell As Cell In colCells.Values
                If Not IsEmptyValue(objCell.Value) Then
                    intLastRow = Math.Max(intLastRow, objCell.Row)
                    intLastCol = Math.Max(intLastCol, objCell.Column)
                End If
            Next
            If intLastRow = 0 Then Exit Sub
            If strTextFile Is Nothing Then
                strTextFile = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, Book.Name & "_" & Name & "_" & DateTime.Now.ToString("yyyyMMdd_HHmmss") & ".txt")
            End If
            Using objWriter As New StreamWriter(strTextFile, False)
                For intRow As Integer = 1 To intLastRow
                    Dim strValues(intLastCol - 1) As String
                    For intCol As Integer = 1 To intLastCol
                        Dim objCell As Cell = Nothing
                        If colCells.TryGetValue(Key(intRow, intCol), objCell) Then strValues(intCol - 1) = objCell.Text()
                    Next
                    objWriter.WriteLine(String.Join(vbTab, strValues))
                Next
            End Using
        End Sub

        Friend Shared Function IsEmptyValue(ByVal objValue As Object) As Boolean
            Return objValue Is Nothing OrElse IsDBNull(objValue) OrElse (TypeOf objValue Is String AndAlso CStr(objValue) = "")
        End Function
    End Class

    Friend Class Cell
        Public Row, Column As Integer
        Public Value As Object
        Public Format As New Dictionary(Of String, Object)

        ' The value as one line of text.
        Public Function Text() As String
            If Worksheet.IsEmptyValue(Value) Then Return ""
            Return Convert.ToString(Value).Replace(vbTab, " ").Replace(vbCr, " ").Replace(vbLf, " ")
        End Function
    End Class

    Public Class Range
        Friend ReadOnly Sheet As Worksheet
        Friend ReadOnly R1, C1, R2, C2 As Integer

        Friend Sub New(ByVal objSheet As Worksheet, ByVal intR1 As Integer, ByVal intC1 As Integer, ByVal intR2 As Integer, ByVal intC2 As Integer)
            If intR1 < 1 OrElse intC1 < 1 OrElse intR2 > Worksheet.MAX_ROW OrElse intC2 > 16384 Then
                Throw New COMException("Application-defined or object-defined error", &H800A03EC)
            End If
            Sheet = objSheet
            R1 = intR1 : C1 = intC1 : R2 = intR2 : C2 = intC2
        End Sub

        Public ReadOnly Property Row() As Integer
            Get
                Return R1
            End Get
        End Property

        Public ReadOnly Property Column() As Integer
            Get
                Return C1
            End Get
        End Property

        Public ReadOnly Property Offset(ByVal RowOffset As Integer, ByVal ColumnOffset As Integer) As Range
            Get
                Return New Range(Sheet, R1 + RowOffset, C1 + ColumnOffset, R2 + RowOffset, C2 + ColumnOffset)
            End Get
        End Property

        ' Absolute A1 form: "$D$2" or "$A$1:$C$3".
        Public ReadOnly Property Address() As String
            Get
                Dim strAddress As String = CellAddress(R1, C1)
                If R2 <> R1 OrElse C2 <> C1 Then strAddress &= ":" & CellAddress(R2, C2)
                Return strAddress
            End Get
        End Property

        Private Shared Function CellAddress(ByVal intRow As Integer, ByVal intCol As Integer) As String
            Dim strCol As String = ""
            While intCol > 0
                strCol = ChrW(AscW("A"c) + (intCol - 1) Mod 26) & strCol
                intCol = (intCol - 1) \ 26
            End While
            Return "$" & strCol & "$" & intRow
        End Function

        Public ReadOnly Property EntireColumn() As Range
            Get
                Return New Range(Sheet, 1, C1, Worksheet.MAX_ROW, C2)
            End Get
        End Property

        ' Getting reads the first cell. Setting fills every cell of the range.
        Public Property Value() As Object
            Get
                ' On a range of several cells this gives only the first cell's value, where Excel
                ' returns a two-dimensional array of all of them.
                Return Sheet.GetCell(R1, C1).Value
            End Get
            Set(ByVal v As Object)
                ' An array is stored whole in every cell, not spread over the cells as Excel
                ' spreads a two-dimensional array.
                For Each objCell As Cell In EachCell()
                    objCell.Value = v
                Next
                Sheet.Book.App.Refresh()
            End Set
        End Property

        Public Property MergeCells() As Boolean
            Get
                Return Sheet.MergeAreaOf(R1, C1) IsNot Nothing
            End Get
            Set(ByVal v As Boolean)
                Sheet.colMerges.RemoveAll(Function(m) m(0) <= R2 AndAlso m(2) >= R1 AndAlso m(1) <= C2 AndAlso m(3) >= C1)
                ' The other cells keep their values here; Excel keeps only the upper-left cell's
                ' value in a merge.
                If v Then Sheet.colMerges.Add(New Integer() {R1, C1, R2, C2})
            End Set
        End Property

        Public Property HorizontalAlignment() As Object
            Get
                Return GetFormat("HorizontalAlignment")
            End Get
            Set(ByVal v As Object)
                SetFormat("HorizontalAlignment", v)
            End Set
        End Property

        Public Property NumberFormat() As Object
            Get
                Return GetFormat("NumberFormat")
            End Get
            Set(ByVal v As Object)
                SetFormat("NumberFormat", v)
            End Set
        End Property

        Public ReadOnly Property Font() As Font
            Get
                Return New Font(Me)
            End Get
        End Property

        Public ReadOnly Property Interior() As Interior
            Get
                Return New Interior(Me)
            End Get
        End Property

        ' Without an index: all borders of every cell. With an XlBordersIndex: that edge or inside line.
        Public ReadOnly Property Borders(Optional ByVal Index As Object = Nothing) As Borders
            Get
                Return New Borders(Me, Index)
            End Get
        End Property

        Public Property ColumnWidth() As Object
            Get
                ' For several columns of differing width this gives the first column's width;
                ' Excel returns Null.
                Dim dblWidth As Double = Worksheet.STANDARD_WIDTH
                Sheet.colWidths.TryGetValue(C1, dblWidth)
                Return dblWidth
            End Get
            Set(ByVal v As Object)
                For intCol As Integer = C1 To C2
                    Sheet.colWidths(intCol) = CDbl(v)
                Next
            End Set
        End Property

        ' Fits each column of the range to its longest text, leaving merged cells out as Excel does.
        Public Function AutoFit() As Object
            ' Width is the character count plus one, not the rendered text width that Excel
            ' measures in the cell's font.
            For intCol As Integer = C1 To C2
                Dim dblWidth As Double = 0
                For Each objCell As Cell In Sheet.colCells.Values
                    If objCell.Column = intCol AndAlso objCell.Row >= R1 AndAlso objCell.Row <= R2 AndAlso Sheet.MergeAreaOf(objCell.Row, objCell.Column) Is Nothing Then
                        dblWidth = Math.Max(dblWidth, objCell.Text().Length + 1)
                    End If
                Next
                Sheet.colWidths(intCol) = If(dblWidth = 0, Worksheet.STANDARD_WIDTH, dblWidth)
            Next
            Return True
        End Function

        Friend Iterator Function EachCell() As IEnumerable(Of Cell)
            For intRow As Integer = R1 To R2
                For intCol As Integer = C1 To C2
                    Yield Sheet.GetCell(intRow, intCol)
                Next
            Next
        End Function

        ''' <summary>
        ''' A format never set reads Nothing, and a range of differing cells gives its first cell's
        ''' setting. Excel gives the default instead (for example "General" for NumberFormat), and
        ''' Null for a mixed range.
        ''' </summary>
        Friend Function GetFormat(ByVal strKey As String) As Object
            Dim objValue As Object = Nothing
            Sheet.GetCell(R1, C1).Format.TryGetValue(strKey, objValue)
            Return objValue
        End Function

        Friend Sub SetFormat(ByVal strKey As String, ByVal objValue As Object)
            For Each objCell As Cell In EachCell()
                objCell.Format(strKey) = objValue
            Next
        End Sub
    End Class

    Public Class Font
        Private objRange As Range

        Friend Sub New(ByVal rng As Range)
            objRange = rng
        End Sub

        Public Property Size() As Object
            Get
                Return objRange.GetFormat("Font.Size")
            End Get
            Set(ByVal v As Object)
                objRange.SetFormat("Font.Size", v)
            End Set
        End Property

        Public Property Bold() As Object
            Get
                Return objRange.GetFormat("Font.Bold")
            End Get
            Set(ByVal v As Object)
                objRange.SetFormat("Font.Bold", v)
            End Set
        End Property
    End Class

    Public Class Interior
        Private objRange As Range

        Friend Sub New(ByVal rng As Range)
            objRange = rng
        End Sub

        Public Property ColorIndex() As Object
            Get
                Return objRange.GetFormat("Interior.ColorIndex")
            End Get
            Set(ByVal v As Object)
                objRange.SetFormat("Interior.ColorIndex", v)
            End Set
        End Property

        Public Property Pattern() As Object
            Get
                Return objRange.GetFormat("Interior.Pattern")
            End Get
            Set(ByVal v As Object)
                objRange.SetFormat("Interior.Pattern", v)
            End Set
        End Property
    End Class

    ' Each cell keeps its own left (7), top (8), bottom (9) and right (10) edge. The inside lines
    ' (11 vertical, 12 horizontal) are the edges between cells of the range.
    Public Class Borders
        Private objRange As Range
        Private objIndex As Object

        Friend Sub New(ByVal rng As Range, ByVal index As Object)
            objRange = rng
            objIndex = index
        End Sub

        Public Property LineStyle() As Object
            Get
                Return objRange.GetFormat(FirstEdge() & ".LineStyle")
            End Get
            Set(ByVal v As Object)
                SetEdges(".LineStyle", v)
            End Set
        End Property

        Public Property Weight() As Object
            Get
                Return objRange.GetFormat(FirstEdge() & ".Weight")
            End Get
            Set(ByVal v As Object)
                SetEdges(".Weight", v)
            End Set
        End Property

        Private Function FirstEdge() As String
            If objIndex Is Nothing OrElse CInt(objIndex) = 11 Then Return "Border7"
            If CInt(objIndex) = 12 Then Return "Border8"
            Return "Border" & CInt(objIndex)
        End Function

        Private Sub SetEdges(ByVal strWhat As String, ByVal v As Object)
            With objRange
                For Each objCell As Cell In .EachCell()
                    Dim blnEdges() As Boolean ' left, top, bottom, right
                    If objIndex Is Nothing Then
                        blnEdges = {True, True, True, True}
                    Else
                        Select Case CInt(objIndex)
                            Case 7 : blnEdges = {objCell.Column = .C1, False, False, False}
                            Case 8 : blnEdges = {False, objCell.Row = .R1, False, False}
                            Case 9 : blnEdges = {False, False, objCell.Row = .R2, False}
                            Case 10 : blnEdges = {False, False, False, objCell.Column = .C2}
                            Case 11 : blnEdges = {objCell.Column > .C1, False, False, objCell.Column < .C2}
                            Case 12 : blnEdges = {False, objCell.Row > .R1, objCell.Row < .R2, False}
                            ' Diagonal lines (5 and 6) and any other index set nothing here, while
                            ' Excel draws the diagonals.
                            Case Else : blnEdges = {False, False, False, False}
                        End Select
                    End If
                    For i As Integer = 0 To 3
                        If blnEdges(i) Then objCell.Format("Border" & (7 + i) & strWhat) = v
                    Next
                Next
            End With
        End Sub
    End Class
End Namespace
