' Stand-in for FarPoint Spread for Windows Forms: the storage behind a sheet area (data area,
' column header, row header, footer): sparse cells, row and column items, spans, styles.
' Written for the program's calls; nothing here is public.
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread.CellType

Namespace FarPoint.Win.Spread

    ''' <summary>One cell's data and its own style (Nothing until a style is set).</summary>
    Friend Class CellData
        Public Value As Object
        Public Tag As Object
        Public Formula As String
        Public Note As String
        Public Style As StyleInfo

        Public Function HasData() As Boolean
            If Not String.IsNullOrEmpty(Formula) Then Return True
            If Value Is Nothing OrElse IsDBNull(Value) Then Return False
            Return Not (TypeOf Value Is String AndAlso CStr(Value) = "")
        End Function

        Public Function Clone() As CellData
            Dim d = DirectCast(MemberwiseClone(), CellData)
            If Style IsNot Nothing Then d.Style = Style.Clone()
            Return d
        End Function

        Public Function StyleOf() As StyleInfo
            If Style Is Nothing Then Style = New StyleInfo
            Return Style
        End Function
    End Class

    ''' <summary>A row or a column: size, visibility, merge policy and a style for all its cells.</summary>
    Friend Class AxisItem
        Public Size As Single = -1          ' -1: the area's default size
        Public Visible As Boolean = True
        Public Resizable As Boolean = True
        Public Merge As MergePolicy = MergePolicy.None
        Public VisualStyles As FarPoint.Win.VisualStyles
        Public SortIndicator As SortIndicator
        Public AllowAutoSort As Boolean
        Public Style As StyleInfo

        Public Function StyleOf() As StyleInfo
            If Style Is Nothing Then Style = New StyleInfo
            Return Style
        End Function
    End Class

    Friend Class RowItem
        Inherits AxisItem
        Public ReadOnly Cells As New List(Of CellData)
    End Class

    Friend Class CellStore
        Public ReadOnly Sheet As SheetView
        Public RowCount As Integer
        Public ColumnCount As Integer
        ' The area sharing this one's rows (data area and row header) or columns (data area,
        ' column header and footer); counts and inserts are passed on to them.
        Public RowLinked As New List(Of CellStore)
        Public ColLinked As New List(Of CellStore)
        Public ReadOnly RowItems As New List(Of RowItem)
        Public ReadOnly ColItems As New List(Of AxisItem)
        Public ReadOnly Spans As New List(Of CellRange)
        Public ReadOnly DefaultRow As New AxisItem With {.Size = 20}
        Public ReadOnly DefaultColumn As New AxisItem With {.Size = 60}
        Public DefaultStyle As New StyleInfo

        Public Sub New(ByVal sheet As SheetView, ByVal rows As Integer, ByVal cols As Integer, ByVal rowHeight As Single, ByVal colWidth As Single)
            Me.Sheet = sheet : RowCount = rows : ColumnCount = cols
            DefaultRow.Size = rowHeight : DefaultColumn.Size = colWidth
        End Sub

#Region "Items and cells"
        Public Function RowOf(ByVal r As Integer, ByVal create As Boolean) As RowItem
            If r < 0 Then Return Nothing
            If r >= RowItems.Count Then
                If Not create Then Return Nothing
                While RowItems.Count <= r : RowItems.Add(Nothing) : End While
            End If
            If RowItems(r) Is Nothing AndAlso create Then RowItems(r) = New RowItem
            Return RowItems(r)
        End Function

        Public Function ColOf(ByVal c As Integer, ByVal create As Boolean) As AxisItem
            If c < 0 Then Return Nothing
            If c >= ColItems.Count Then
                If Not create Then Return Nothing
                While ColItems.Count <= c : ColItems.Add(Nothing) : End While
            End If
            If ColItems(c) Is Nothing AndAlso create Then ColItems(c) = New AxisItem
            Return ColItems(c)
        End Function

        Public Function CellOf(ByVal r As Integer, ByVal c As Integer, ByVal create As Boolean) As CellData
            If c < 0 Then Return Nothing
            Dim ri = RowOf(r, create)
            If ri Is Nothing Then Return Nothing
            If c >= ri.Cells.Count Then
                If Not create Then Return Nothing
                While ri.Cells.Count <= c : ri.Cells.Add(Nothing) : End While
            End If
            If ri.Cells(c) Is Nothing AndAlso create Then ri.Cells(c) = New CellData
            Return ri.Cells(c)
        End Function

        Public Function RowSize(ByVal r As Integer) As Single
            Dim ri = RowOf(r, False)
            If ri IsNot Nothing AndAlso ri.Size >= 0 Then Return ri.Size
            Return DefaultRow.Size
        End Function

        Public Function ColSize(ByVal c As Integer) As Single
            Dim ci = ColOf(c, False)
            If ci IsNot Nothing AndAlso ci.Size >= 0 Then Return ci.Size
            Return DefaultColumn.Size
        End Function

        ''' <summary>The style a cell shows: its own, then its row's, its column's, the defaults.</summary>
        Public Function StyleAt(ByVal r As Integer, ByVal c As Integer) As StyleInfo
            Dim s As New StyleInfo
            Dim d = CellOf(r, c, False)
            If d IsNot Nothing Then s.FillFrom(d.Style)
            Dim ri = RowOf(r, False)
            If ri IsNot Nothing Then s.FillFrom(ri.Style)
            Dim ci = ColOf(c, False)
            If ci IsNot Nothing Then s.FillFrom(ci.Style)
            s.FillFrom(DefaultRow.Style)
            s.FillFrom(DefaultColumn.Style)
            s.FillFrom(DefaultStyle)
            Return s
        End Function

        ''' <summary>A cell's value; a formula cell gives its result.</summary>
        Public Function ValueAt(ByVal r As Integer, ByVal c As Integer) As Object
            Dim d = CellOf(r, c, False)
            If d Is Nothing Then Return Nothing
            If Not String.IsNullOrEmpty(d.Formula) Then Return FarPoint.CalcEngine.Formulas.Evaluate(Me, d.Formula)
            Return d.Value
        End Function

        ''' <summary>The text a cell shows, formatted by its cell type.</summary>
        Public Function TextAt(ByVal r As Integer, ByVal c As Integer) As String
            Dim v = ValueAt(r, c)
            Dim ct = StyleAt(r, c).CellType
            If ct Is Nothing Then
                If v Is Nothing OrElse IsDBNull(v) Then Return ""
                Return Convert.ToString(v)
            End If
            Return ct.FormatValue(v)
        End Function
#End Region

#Region "Counts, inserts and removes"
        Public Sub SetRowCount(ByVal n As Integer)
            If n < 0 Then n = 0
            For Each s In Me.AndLinked(RowLinked)
                s.RowCount = n
                If s.RowItems.Count > n Then s.RowItems.RemoveRange(n, s.RowItems.Count - n)
                s.Spans.RemoveAll(Function(sp) sp.Row >= n)
            Next
        End Sub

        Public Sub SetColumnCount(ByVal n As Integer)
            If n < 0 Then n = 0
            For Each s In Me.AndLinked(ColLinked)
                s.ColumnCount = n
                If s.ColItems.Count > n Then s.ColItems.RemoveRange(n, s.ColItems.Count - n)
                For Each ri In s.RowItems
                    If ri IsNot Nothing AndAlso ri.Cells.Count > n Then ri.Cells.RemoveRange(n, ri.Cells.Count - n)
                Next
                s.Spans.RemoveAll(Function(sp) sp.Column >= n)
            Next
        End Sub

        ''' <summary>Inserts count blank rows before row; the rows below, their styles and spans move down.</summary>
        Public Sub InsertRows(ByVal row As Integer, ByVal count As Integer)
            If count <= 0 OrElse row < 0 Then Return
            For Each s In Me.AndLinked(RowLinked)
                If row < s.RowItems.Count Then s.RowItems.InsertRange(row, New RowItem(count - 1) {})
                s.RowCount += count
                For Each sp In s.Spans
                    If sp.Row >= row Then
                        sp.Row += count
                    ElseIf sp.Row + sp.RowCount > row Then
                        sp.RowCount += count
                    End If
                Next
            Next
        End Sub

        Public Sub RemoveRows(ByVal row As Integer, ByVal count As Integer)
            If row < 0 Then Return
            count = Math.Min(count, RowCount - row)
            If count <= 0 Then Return
            For Each s In Me.AndLinked(RowLinked)
                If row < s.RowItems.Count Then s.RowItems.RemoveRange(row, Math.Min(count, s.RowItems.Count - row))
                s.RowCount -= count
                s.Spans.RemoveAll(Function(sp) sp.Row >= row AndAlso sp.Row < row + count)
                For Each sp In s.Spans
                    If sp.Row >= row + count Then
                        sp.Row -= count
                    ElseIf sp.Row + sp.RowCount > row Then
                        sp.RowCount = Math.Max(row - sp.Row, sp.RowCount - count)
                    End If
                Next
            Next
        End Sub

        Public Sub InsertColumns(ByVal column As Integer, ByVal count As Integer)
            If count <= 0 OrElse column < 0 Then Return
            For Each s In Me.AndLinked(ColLinked)
                If column < s.ColItems.Count Then s.ColItems.InsertRange(column, New AxisItem(count - 1) {})
                For Each ri In s.RowItems
                    If ri IsNot Nothing AndAlso column < ri.Cells.Count Then ri.Cells.InsertRange(column, New CellData(count - 1) {})
                Next
                s.ColumnCount += count
                For Each sp In s.Spans
                    If sp.Column >= column Then
                        sp.Column += count
                    ElseIf sp.Column + sp.ColumnCount > column Then
                        sp.ColumnCount += count
                    End If
                Next
            Next
        End Sub

        Private Function AndLinked(ByVal linked As List(Of CellStore)) As List(Of CellStore)
            Dim l As New List(Of CellStore) From {Me}
            l.AddRange(linked)
            Return l
        End Function
#End Region

#Region "Blocks"
        ''' <summary>Clears values, formulas, tags and notes; without dataOnly also styles and spans.</summary>
        Public Sub Clear(ByVal row As Integer, ByVal column As Integer, ByVal rowCount As Integer, ByVal columnCount As Integer, ByVal dataOnly As Boolean)
            Dim r2 = Math.Min(row + rowCount, RowItems.Count) - 1
            For r = Math.Max(row, 0) To r2
                Dim ri = RowItems(r)
                If ri Is Nothing Then Continue For
                For c = Math.Max(column, 0) To Math.Min(column + columnCount, ri.Cells.Count) - 1
                    Dim d = ri.Cells(c)
                    If d Is Nothing Then Continue For
                    If dataOnly Then
                        d.Value = Nothing : d.Formula = Nothing : d.Tag = Nothing : d.Note = Nothing
                    Else
                        ri.Cells(c) = Nothing
                    End If
                Next
            Next
            If Not dataOnly Then Spans.RemoveAll(Function(sp) row <= sp.Row AndAlso sp.Row < row + rowCount AndAlso column <= sp.Column AndAlso sp.Column < column + columnCount)
        End Sub

        ''' <summary>Copies a block's data (and without dataOnly its cell styles and spans) to another place.</summary>
        Public Sub Copy(ByVal fromRow As Integer, ByVal fromColumn As Integer, ByVal toRow As Integer, ByVal toColumn As Integer, ByVal rowCount As Integer, ByVal columnCount As Integer, ByVal dataOnly As Boolean)
            If rowCount <= 0 OrElse columnCount <= 0 Then Return
            ' Taken first, so that overlapping blocks copy the original cells.
            Dim src(rowCount - 1, columnCount - 1) As CellData
            For r = 0 To rowCount - 1
                For c = 0 To columnCount - 1
                    Dim d = CellOf(fromRow + r, fromColumn + c, False)
                    If d IsNot Nothing Then src(r, c) = d.Clone()
                Next
            Next
            Dim srcSpans = Spans.Where(Function(sp) fromRow <= sp.Row AndAlso sp.Row < fromRow + rowCount AndAlso fromColumn <= sp.Column AndAlso sp.Column < fromColumn + columnCount).ToList()
            For r = 0 To rowCount - 1
                For c = 0 To columnCount - 1
                    If toRow + r < 0 OrElse toColumn + c < 0 Then Continue For
                    Dim s = src(r, c)
                    Dim d = CellOf(toRow + r, toColumn + c, s IsNot Nothing OrElse Not dataOnly)
                    If d Is Nothing Then Continue For
                    If s Is Nothing Then s = New CellData
                    d.Value = s.Value : d.Formula = FarPoint.CalcEngine.Formulas.Offset(s.Formula, toRow - fromRow, toColumn - fromColumn) : d.Tag = s.Tag : d.Note = s.Note
                    If Not dataOnly Then d.Style = s.Style
                Next
            Next
            If Not dataOnly Then
                Spans.RemoveAll(Function(sp) toRow <= sp.Row AndAlso sp.Row < toRow + rowCount AndAlso toColumn <= sp.Column AndAlso sp.Column < toColumn + columnCount)
                For Each sp In srcSpans
                    AddSpan(sp.Row - fromRow + toRow, sp.Column - fromColumn + toColumn, sp.RowCount, sp.ColumnCount)
                Next
            End If
        End Sub

        ''' <summary>Joins a block into one cell shown at its top-left; spans it overlaps are dropped. A 1x1 block only removes.</summary>
        Public Sub AddSpan(ByVal row As Integer, ByVal column As Integer, ByVal rowCount As Integer, ByVal columnCount As Integer)
            If row < 0 OrElse column < 0 Then Return
            rowCount = Math.Max(rowCount, 1) : columnCount = Math.Max(columnCount, 1)
            Spans.RemoveAll(Function(sp) sp.Intersects(row, column, rowCount, columnCount))
            If rowCount > 1 OrElse columnCount > 1 Then Spans.Add(New CellRange(row, column, rowCount, columnCount))
        End Sub

        Public Function SpanAt(ByVal row As Integer, ByVal column As Integer) As CellRange
            For Each sp In Spans
                If sp.Contains(row, column) Then Return sp
            Next
            Return Nothing
        End Function

        ''' <summary>The block a cell is shown merged into by the merge policies (Nothing when none):
        ''' a column with Always joins runs of equal non-empty text above and below; Restricted does
        ''' the same inside the block of the column to its left. Rows join sideways in the same way.</summary>
        Public Function MergeAt(ByVal row As Integer, ByVal column As Integer) As CellRange
            Dim r1, r2 As Integer
            If MergeRun(row, column, True, r1, r2) AndAlso r2 > r1 Then Return New CellRange(r1, column, r2 - r1 + 1, 1)
            If MergeRun(row, column, False, r1, r2) AndAlso r2 > r1 Then Return New CellRange(row, r1, 1, r2 - r1 + 1)
            Return Nothing
        End Function

        ' Along a column (down) or a row (across): the run of equal text through (row, column).
        Private Function MergeRun(ByVal row As Integer, ByVal column As Integer, ByVal down As Boolean, ByRef first As Integer, ByRef last As Integer) As Boolean
            first = If(down, row, column) : last = first
            Dim item = If(down, ColOf(column, False), DirectCast(RowOf(row, False), AxisItem))
            If item Is Nothing OrElse item.Merge = MergePolicy.None Then Return False
            Dim text = TextAt(row, column)
            If text = "" Then Return False
            Dim lo As Integer = 0, hi As Integer = If(down, RowCount, ColumnCount) - 1
            If item.Merge = MergePolicy.Restricted Then
                ' Limited to the merged block of the previous column (or row).
                Dim pf, pl As Integer
                If down Then
                    If column = 0 OrElse Not MergeRun(row, column - 1, True, pf, pl) Then Return False
                Else
                    If row = 0 OrElse Not MergeRun(row - 1, column, False, pf, pl) Then Return False
                End If
                lo = pf : hi = pl
            End If
            While first > lo AndAlso TextAt(If(down, first - 1, row), If(down, column, first - 1)) = text
                first -= 1
            End While
            While last < hi AndAlso TextAt(If(down, last + 1, row), If(down, column, last + 1)) = text
                last += 1
            End While
            Return True
        End Function

        ''' <summary>Last row holding data, plus one (0 when none).</summary>
        Public Function NonEmptyRows() As Integer
            For r = Math.Min(RowCount, RowItems.Count) - 1 To 0 Step -1
                Dim ri = RowItems(r)
                If ri IsNot Nothing AndAlso ri.Cells.Take(ColumnCount).Any(Function(d) d IsNot Nothing AndAlso d.HasData()) Then Return r + 1
            Next
            Return 0
        End Function

        Public Function NonEmptyColumns() As Integer
            Dim n As Integer = 0
            For r = 0 To Math.Min(RowCount, RowItems.Count) - 1
                Dim ri = RowItems(r)
                If ri Is Nothing Then Continue For
                For c = Math.Min(ColumnCount, ri.Cells.Count) - 1 To n Step -1
                    If ri.Cells(c) IsNot Nothing AndAlso ri.Cells(c).HasData() Then n = c + 1 : Exit For
                Next
            Next
            Return n
        End Function
#End Region
    End Class

End Namespace
