' Stand-in for FarPoint Spread for Windows Forms: how FpSpread lays out and paints the active sheet
' (headers, grid, cells by cell type, spans and merges, borders, frozen rows and columns, shapes,
' the selection and the active cell, scroll bars and the sheet tabs), written from the program's calls.
' Mouse, keyboard and in-cell editing are in FpSpread.Input.vb.
Imports System.Drawing.Drawing2D
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.DrawingSpace

Namespace FarPoint.Win.Spread

    Partial Public Class FpSpread

        ' What is painted where: 0 data cells, 1 column header, 2 row header.
        Private Const AreaData As Integer = 0, AreaColHead As Integer = 1, AreaRowHead As Integer = 2

        Private m_VBar As VScrollBar
        Private m_HBar As HScrollBar
        Private m_Arranging As Boolean

        ' The layout of the last Arrange, in client pixels.
        Private m_Inner As Rectangle                ' inside the border
        Private m_X0, m_Y0 As Integer                ' top-left of the cells, after the headers
        Private m_FrozenW, m_FrozenH As Integer      ' size of the frozen columns / rows
        Private m_FrozenCols, m_FrozenRows As Integer
        Private m_Left, m_Top As Integer             ' first scrolling column / row shown
        Private m_DataRect As Rectangle              ' where cells are shown
        Private m_TabRect As Rectangle               ' the sheet tabs (empty when none)
        Private m_TabRects As New List(Of Rectangle)

        ''' <summary>Makes the scroll bars and the editors (called from New).</summary>
        Private Sub InitView()
            m_VBar = New VScrollBar With {.Visible = False, .TabStop = False}
            m_HBar = New HScrollBar With {.Visible = False, .TabStop = False}
            AddHandler m_VBar.ValueChanged, AddressOf Bar_ValueChanged
            AddHandler m_HBar.ValueChanged, AddressOf Bar_ValueChanged
            Controls.Add(m_VBar)
            Controls.Add(m_HBar)
            InitEditors()
        End Sub

        Private Sub Bar_ValueChanged(ByVal sender As Object, ByVal e As EventArgs)
            If m_Arranging Then Return
            EndEdit(True)
            If sender Is m_VBar Then ViewportTopRow = m_VBar.Value Else ViewportLeftColumn = m_HBar.Value
            Invalidate()
        End Sub

#Region "Sizes and positions"
        Private Shared Function RowH(ByVal s As CellStore, ByVal r As Integer) As Integer
            Dim ri = s.RowOf(r, False)
            If ri IsNot Nothing AndAlso Not ri.Visible Then Return 0
            Return Math.Max(CInt(s.RowSize(r)), 0)
        End Function

        Private Shared Function ColW(ByVal s As CellStore, ByVal c As Integer) As Integer
            Dim ci = s.ColOf(c, False)
            If ci IsNot Nothing AndAlso Not ci.Visible Then Return 0
            Return Math.Max(CInt(s.ColSize(c)), 0)
        End Function

        ''' <summary>Left edge of a data column (also of one scrolled out of view).</summary>
        Private Function ColLeft(ByVal d As CellStore, ByVal c As Integer) As Integer
            Dim x As Integer
            If c < m_FrozenCols Then
                x = m_X0
                For i = 0 To c - 1 : x += ColW(d, i) : Next
            Else
                x = m_X0 + m_FrozenW
                For i = m_Left To c - 1 : x += ColW(d, i) : Next
                For i = c To m_Left - 1 : x -= ColW(d, i) : Next
            End If
            Return x
        End Function

        Private Function RowTop(ByVal d As CellStore, ByVal r As Integer) As Integer
            Dim y As Integer
            If r < m_FrozenRows Then
                y = m_Y0
                For i = 0 To r - 1 : y += RowH(d, i) : Next
            Else
                y = m_Y0 + m_FrozenH
                For i = m_Top To r - 1 : y += RowH(d, i) : Next
                For i = r To m_Top - 1 : y -= RowH(d, i) : Next
            End If
            Return y
        End Function

        ' Position and size of row r / column c of an area.
        Private Function AreaTop(ByVal sv As SheetView, ByVal area As Integer, ByVal r As Integer) As Integer
            If area <> AreaColHead Then Return RowTop(sv.Data, r)
            Dim y = m_Inner.Y
            For i = 0 To r - 1 : y += RowH(sv.ColumnHeaderStore, i) : Next
            Return y
        End Function

        Private Function AreaLeft(ByVal sv As SheetView, ByVal area As Integer, ByVal c As Integer) As Integer
            If area <> AreaRowHead Then Return ColLeft(sv.Data, c)
            Dim x = m_Inner.X
            For i = 0 To c - 1 : x += ColW(sv.RowHeaderStore, i) : Next
            Return x
        End Function

        Private Shared Function AreaH(ByVal sv As SheetView, ByVal area As Integer, ByVal r As Integer) As Integer
            Return RowH(If(area = AreaColHead, sv.ColumnHeaderStore, sv.Data), r)
        End Function

        Private Shared Function AreaW(ByVal sv As SheetView, ByVal area As Integer, ByVal c As Integer) As Integer
            Return ColW(If(area = AreaRowHead, sv.RowHeaderStore, sv.Data), c)
        End Function

        Private Shared Function StoreOf(ByVal sv As SheetView, ByVal area As Integer) As CellStore
            Return If(area = AreaColHead, sv.ColumnHeaderStore, If(area = AreaRowHead, sv.RowHeaderStore, sv.Data))
        End Function

        ''' <summary>The block a cell shows in: its span, else its automatic merge (which stops at the
        ''' edge of the frozen rows and columns), else the cell.</summary>
        Private Function BlockOf(ByVal s As CellStore, ByVal area As Integer, ByVal r As Integer, ByVal c As Integer) As CellRange
            Dim b = s.SpanAt(r, c)
            If b Is Nothing AndAlso area = AreaData Then
                b = s.MergeAt(r, c)
                If b IsNot Nothing Then
                    Dim r1 = b.Row, r2 = b.Row + b.RowCount, c1 = b.Column, c2 = b.Column + b.ColumnCount
                    If r1 < m_FrozenRows AndAlso r2 > m_FrozenRows Then
                        If r < m_FrozenRows Then r2 = m_FrozenRows Else r1 = m_FrozenRows
                    End If
                    If c1 < m_FrozenCols AndAlso c2 > m_FrozenCols Then
                        If c < m_FrozenCols Then c2 = m_FrozenCols Else c1 = m_FrozenCols
                    End If
                    b = New CellRange(r1, c1, r2 - r1, c2 - c1)
                End If
            End If
            If b Is Nothing Then b = New CellRange(r, c, 1, 1)
            Return b
        End Function

        Private Function BlockRect(ByVal sv As SheetView, ByVal area As Integer, ByVal b As CellRange) As Rectangle
            Dim w As Integer = 0, h As Integer = 0
            For i = b.Column To b.Column + b.ColumnCount - 1 : w += AreaW(sv, area, i) : Next
            For i = b.Row To b.Row + b.RowCount - 1 : h += AreaH(sv, area, i) : Next
            Return New Rectangle(AreaLeft(sv, area, b.Column), AreaTop(sv, area, b.Row), w, h)
        End Function

        ''' <summary>The cell's rectangle on the screen (its whole span or merge).</summary>
        Friend Function CellRectangle(ByVal sv As SheetView, ByVal r As Integer, ByVal c As Integer) As Rectangle
            Return BlockRect(sv, AreaData, BlockOf(sv.Data, AreaData, r, c))
        End Function

        ' The visible rows (or columns) of the frozen part and of the scrolling part.
        Private Function FrozenRows(ByVal d As CellStore) As List(Of Integer)
            Dim l As New List(Of Integer)
            For r = 0 To m_FrozenRows - 1
                If RowH(d, r) > 0 Then l.Add(r)
            Next
            Return l
        End Function

        Private Function ScrollRows(ByVal d As CellStore) As List(Of Integer)
            Dim l As New List(Of Integer)
            Dim y = m_Y0 + m_FrozenH
            Dim r = m_Top
            While r < d.RowCount AndAlso y < m_DataRect.Bottom
                Dim h = RowH(d, r)
                If h > 0 Then l.Add(r)
                y += h : r += 1
            End While
            Return l
        End Function

        Private Function FrozenCols(ByVal d As CellStore) As List(Of Integer)
            Dim l As New List(Of Integer)
            For c = 0 To m_FrozenCols - 1
                If ColW(d, c) > 0 Then l.Add(c)
            Next
            Return l
        End Function

        Private Function ScrollCols(ByVal d As CellStore) As List(Of Integer)
            Dim l As New List(Of Integer)
            Dim x = m_X0 + m_FrozenW
            Dim c = m_Left
            While c < d.ColumnCount AndAlso x < m_DataRect.Right
                Dim w = ColW(d, c)
                If w > 0 Then l.Add(c)
                x += w : c += 1
            End While
            Return l
        End Function

        Private Shared Function Range(ByVal first As Integer, ByVal count As Integer) As List(Of Integer)
            Return Enumerable.Range(first, Math.Max(count, 0)).ToList()
        End Function
#End Region

#Region "Layout"
        Private Function ShowTabs() As Boolean
            Return TabStripPolicy = TabStripPolicy.Always OrElse (TabStripPolicy = TabStripPolicy.AsNeeded AndAlso m_Sheets.Where(Function(sv) sv.Visible).Count() > 1)
        End Function

        ''' <summary>Works out where headers, cells, scroll bars and tabs go, and keeps the viewport inside the sheet.</summary>
        Friend Sub Arrange()
            Dim sv = ActiveSheet
            If sv Is Nothing OrElse m_VBar Is Nothing Then Return
            Dim d = sv.Data
            Dim bw = If(BorderStyle = BorderStyle.None, 0, If(BorderStyle = BorderStyle.FixedSingle, 1, 2))
            m_Inner = New Rectangle(bw, bw, Math.Max(ClientSize.Width - 2 * bw, 0), Math.Max(ClientSize.Height - 2 * bw, 0))
            Dim headW As Integer = 0, headH As Integer = 0
            If sv.RowHeader.Visible Then
                For c = 0 To sv.RowHeaderStore.ColumnCount - 1 : headW += ColW(sv.RowHeaderStore, c) : Next
            End If
            If sv.ColumnHeader.Visible Then
                For r = 0 To sv.ColumnHeaderStore.RowCount - 1 : headH += RowH(sv.ColumnHeaderStore, r) : Next
            End If
            m_X0 = m_Inner.X + headW : m_Y0 = m_Inner.Y + headH
            m_FrozenRows = Math.Max(Math.Min(sv.FrozenRowCount, d.RowCount), 0)
            m_FrozenCols = Math.Max(Math.Min(sv.FrozenColumnCount, d.ColumnCount), 0)
            m_FrozenH = 0 : m_FrozenW = 0
            Dim totalH As Integer = 0, totalW As Integer = 0
            For r = 0 To d.RowCount - 1
                Dim h = RowH(d, r)
                totalH += h
                If r < m_FrozenRows Then m_FrozenH += h
            Next
            For c = 0 To d.ColumnCount - 1
                Dim w = ColW(d, c)
                totalW += w
                If c < m_FrozenCols Then m_FrozenW += w
            Next

            ' Scroll bars as their policies say; each one can make the other needed.
            Dim sbW = SystemInformation.VerticalScrollBarWidth, sbH = SystemInformation.HorizontalScrollBarHeight
            Dim tabs = ShowTabs()
            Dim vShow As Boolean = VerticalScrollBarPolicy = ScrollBarPolicy.Always
            Dim hShow As Boolean = HorizontalScrollBarPolicy = ScrollBarPolicy.Always
            For pass = 1 To 2
                Dim availH = m_Inner.Height - headH - If(hShow OrElse tabs, sbH, 0)
                Dim availW = m_Inner.Width - headW - If(vShow, sbW, 0)
                If VerticalScrollBarPolicy = ScrollBarPolicy.AsNeeded Then vShow = totalH > availH
                If HorizontalScrollBarPolicy = ScrollBarPolicy.AsNeeded Then hShow = totalW > availW
            Next
            Dim right = m_Inner.Right - If(vShow, sbW, 0)
            Dim bottom = m_Inner.Bottom - If(hShow OrElse tabs, sbH, 0)
            m_DataRect = Rectangle.FromLTRB(m_X0, m_Y0, Math.Max(right, m_X0), Math.Max(bottom, m_Y0))

            ' The first scrolling row: never past the point where the last rows fill the view.
            Dim spaceH = m_DataRect.Height - m_FrozenH, spaceW = m_DataRect.Width - m_FrozenW
            Dim maxTop = LastStart(d.RowCount, m_FrozenRows, spaceH, Function(i) RowH(d, i))
            Dim maxLeft = LastStart(d.ColumnCount, m_FrozenCols, spaceW, Function(i) ColW(d, i))
            m_Top = Math.Max(Math.Min(ViewportTopRow, maxTop), m_FrozenRows)
            m_Left = Math.Max(Math.Min(ViewportLeftColumn, maxLeft), m_FrozenCols)
            ViewportTopRow = m_Top : ViewportLeftColumn = m_Left

            m_Arranging = True
            Try
                Dim tabW As Integer = 0
                m_TabRect = Rectangle.Empty
                If tabs Then
                    Dim full = right - m_Inner.X
                    tabW = If(hShow, CInt(full * Math.Max(Math.Min(TabStripRatio, 1.0), 0.0)), full)
                    m_TabRect = New Rectangle(m_Inner.X, bottom, tabW, sbH)
                End If
                SetBar(m_VBar, vShow, New Rectangle(right, m_Inner.Y, sbW, bottom - m_Inner.Y), m_FrozenRows, maxTop, ScrollRows(d).Count, m_Top)
                SetBar(m_HBar, hShow, New Rectangle(m_Inner.X + tabW, bottom, right - m_Inner.X - tabW, sbH), m_FrozenCols, maxLeft, ScrollCols(d).Count, m_Left)
            Finally
                m_Arranging = False
            End Try
        End Sub

        ' The smallest first index from which the items to the end fit into space.
        Private Shared Function LastStart(ByVal count As Integer, ByVal frozen As Integer, ByVal space As Integer, ByVal size As Func(Of Integer, Integer)) As Integer
            Dim t = count, used = 0
            While t > frozen AndAlso used + size(t - 1) <= space
                t -= 1 : used += size(t)
            End While
            Return Math.Max(Math.Min(t, count - 1), frozen)
        End Function

        Private Shared Sub SetBar(ByVal bar As ScrollBar, ByVal show As Boolean, ByVal bounds As Rectangle, ByVal min As Integer, ByVal maxStart As Integer, ByVal page As Integer, ByVal value As Integer)
            If bar.Visible <> show Then bar.Visible = show
            If Not show OrElse bounds.Width <= 0 OrElse bounds.Height <= 0 Then Return
            If bar.Bounds <> bounds Then bar.Bounds = bounds
            page = Math.Max(page, 1)
            maxStart = Math.Max(maxStart, min)
            ' Set only what changed, so that painting does not make the bar paint again and again.
            If bar.Minimum <> min OrElse bar.Maximum <> maxStart + page - 1 OrElse bar.LargeChange <> page Then
                bar.Minimum = min
                bar.Maximum = maxStart + page - 1
                bar.LargeChange = page
            End If
            value = Math.Max(Math.Min(value, maxStart), min)
            If bar.Value <> value Then bar.Value = value
        End Sub

        Protected Overrides Sub OnResize(ByVal e As EventArgs)
            MyBase.OnResize(e)
            EndEdit(True)
            Invalidate()
        End Sub
#End Region

#Region "Painting"
        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim g = e.Graphics
            Dim sv = ActiveSheet
            g.Clear(If(sv Is Nothing, BackColor, sv.GrayAreaBackColor))
            If sv IsNot Nothing Then
                Arrange()
                Dim d = sv.Data
                Dim fr = FrozenRows(d), sr = ScrollRows(d), fc = FrozenCols(d), sc = ScrollCols(d)
                Dim splitX = Math.Min(m_X0 + m_FrozenW, m_DataRect.Right), splitY = Math.Min(m_Y0 + m_FrozenH, m_DataRect.Bottom)
                Dim leftPart = Rectangle.FromLTRB(m_X0, 0, splitX, 0), rightPart = Rectangle.FromLTRB(splitX, 0, m_DataRect.Right, 0)
                Dim topPart = Rectangle.FromLTRB(0, m_Y0, 0, splitY), lowPart = Rectangle.FromLTRB(0, splitY, 0, m_DataRect.Bottom)

                ' Cells, in four parts: frozen rows and columns don't scroll.
                PaintArea(g, sv, AreaData, fr, fc, Rectangle.FromLTRB(leftPart.Left, topPart.Top, leftPart.Right, topPart.Bottom), e.ClipRectangle)
                PaintArea(g, sv, AreaData, fr, sc, Rectangle.FromLTRB(rightPart.Left, topPart.Top, rightPart.Right, topPart.Bottom), e.ClipRectangle)
                PaintArea(g, sv, AreaData, sr, fc, Rectangle.FromLTRB(leftPart.Left, lowPart.Top, leftPart.Right, lowPart.Bottom), e.ClipRectangle)
                PaintArea(g, sv, AreaData, sr, sc, Rectangle.FromLTRB(rightPart.Left, lowPart.Top, rightPart.Right, lowPart.Bottom), e.ClipRectangle)
                PaintShapes(g, sv)
                PaintActiveCell(g, sv)

                ' Headers and the corner.
                If sv.ColumnHeader.Visible AndAlso m_Y0 > m_Inner.Y Then
                    Dim hr = Range(0, sv.ColumnHeaderStore.RowCount)
                    PaintArea(g, sv, AreaColHead, hr, fc, Rectangle.FromLTRB(leftPart.Left, m_Inner.Y, leftPart.Right, m_Y0), e.ClipRectangle)
                    PaintArea(g, sv, AreaColHead, hr, sc, Rectangle.FromLTRB(rightPart.Left, m_Inner.Y, rightPart.Right, m_Y0), e.ClipRectangle)
                End If
                If sv.RowHeader.Visible AndAlso m_X0 > m_Inner.X Then
                    Dim hc = Range(0, sv.RowHeaderStore.ColumnCount)
                    PaintArea(g, sv, AreaRowHead, fr, hc, Rectangle.FromLTRB(m_Inner.X, topPart.Top, m_X0, topPart.Bottom), e.ClipRectangle)
                    PaintArea(g, sv, AreaRowHead, sr, hc, Rectangle.FromLTRB(m_Inner.X, lowPart.Top, m_X0, lowPart.Bottom), e.ClipRectangle)
                End If
                If m_X0 > m_Inner.X AndAlso m_Y0 > m_Inner.Y Then
                    Dim corner = Rectangle.FromLTRB(m_Inner.X, m_Inner.Y, m_X0, m_Y0)
                    Dim cb = sv.SheetCornerStyle.BackColor
                    If cb.IsEmpty Then cb = sv.ColumnHeaderStore.DefaultStyle.BackColor
                    PaintHeaderFace(g, corner, If(cb.IsEmpty, SystemColors.Control, cb))
                End If
                PaintTabs(g)
                If m_VBar.Visible AndAlso (m_HBar.Visible OrElse Not m_TabRect.IsEmpty) Then
                    g.FillRectangle(SystemBrushes.Control, m_VBar.Left, m_VBar.Bottom, m_VBar.Width, m_Inner.Bottom - m_VBar.Bottom)
                End If
            End If
            Select Case BorderStyle
                Case BorderStyle.FixedSingle
                    ControlPaint.DrawBorder(g, ClientRectangle, SystemColors.WindowFrame, ButtonBorderStyle.Solid)
                Case BorderStyle.Fixed3D
                    ControlPaint.DrawBorder3D(g, ClientRectangle, Border3DStyle.Sunken)
            End Select
            MyBase.OnPaint(e)
        End Sub

        ''' <summary>Paints the given rows x columns of an area inside part; a span or merge is painted once, whole, clipped to part.</summary>
        Private Sub PaintArea(ByVal g As Graphics, ByVal sv As SheetView, ByVal area As Integer, ByVal rows As List(Of Integer), ByVal cols As List(Of Integer), ByVal part As Rectangle, ByVal dirty As Rectangle)
            If part.Width <= 0 OrElse part.Height <= 0 OrElse Not part.IntersectsWith(dirty) Then Return
            Dim s = StoreOf(sv, area)
            Dim done As New HashSet(Of Long)
            Dim state = g.Save()
            g.SetClip(part, CombineMode.Intersect)
            For Each r In rows
                For Each c In cols
                    Dim b = BlockOf(s, area, r, c)
                    If Not done.Add(CLng(b.Row) * 100000L + b.Column) Then Continue For
                    Dim rc = BlockRect(sv, area, b)
                    If rc.Width <= 0 OrElse rc.Height <= 0 OrElse Not rc.IntersectsWith(dirty) Then Continue For
                    If area = AreaData Then
                        PaintCell(g, sv, b.Row, b.Column, rc)
                    Else
                        PaintHeaderCell(g, sv, area, b, rc)
                    End If
                Next
            Next
            g.Restore(state)
        End Sub

        Private Function GridColor(ByVal sv As SheetView) As Color
            If sv.ActiveSkin IsNot Nothing AndAlso Not sv.ActiveSkin.GridLineColor.IsEmpty Then Return sv.ActiveSkin.GridLineColor
            Return Color.LightGray
        End Function

        Private Function GridShown(ByVal sv As SheetView) As GridLines
            If sv.ActiveSkin IsNot Nothing Then Return sv.ActiveSkin.GridLines
            Return GridLines.Both
        End Function

        ''' <summary>Whether a data cell is shown selected (the active cell itself is not, in Normal mode).</summary>
        Private Function IsSelected(ByVal sv As SheetView, ByVal r As Integer, ByVal c As Integer) As Boolean
            If Not RetainSelectionBlock AndAlso Not ContainsFocus Then Return False
            Dim ar = sv.ActiveRowIndex, ac = sv.ActiveColumnIndex
            Select Case sv.OperationMode
                Case OperationMode.ReadOnly
                    Return False
                Case OperationMode.RowMode, OperationMode.SingleSelect
                    Return r = ar
            End Select
            ' Only one rectangle, from the anchor to the lead, is tested here. In Spread, the
            ' selection model can hold several ranges at once, for example in ExtendedSelect and
            ' MultiSelect, and every range shows as selected. In this stub, only the block between
            ' the current anchor and lead is highlighted.
            Dim sel = sv.Models.Selection
            Dim r1 = Math.Min(sel.AnchorRow, sel.LeadRow), r2 = Math.Max(sel.AnchorRow, sel.LeadRow)
            Dim c1 = Math.Min(sel.AnchorColumn, sel.LeadColumn), c2 = Math.Max(sel.AnchorColumn, sel.LeadColumn)
            If sv.SelectionUnit = SelectionUnit.Row Then c1 = 0 : c2 = Integer.MaxValue
            If r = ar AndAlso c = ac Then Return False
            Return r >= r1 AndAlso r <= r2 AndAlso c >= c1 AndAlso c <= c2
        End Function

        Private Sub PaintCell(ByVal g As Graphics, ByVal sv As SheetView, ByVal r As Integer, ByVal c As Integer, ByVal rc As Rectangle)
            Dim d = sv.Data
            Dim st = d.StyleAt(r, c)
            Dim back = If(st.BackColor.IsEmpty, Color.White, st.BackColor)
            Using b As New SolidBrush(back) : g.FillRectangle(b, rc) : End Using
            If IsSelected(sv, r, c) Then
                Using b As New SolidBrush(sv.SelectionBackColor) : g.FillRectangle(b, rc) : End Using
            End If
            Dim lines = GridShown(sv)
            Using p As New Pen(GridColor(sv))
                If lines = GridLines.Both OrElse lines = GridLines.Vertical Then g.DrawLine(p, rc.Right - 1, rc.Top, rc.Right - 1, rc.Bottom - 1)
                If lines = GridLines.Both OrElse lines = GridLines.Horizontal Then g.DrawLine(p, rc.Left, rc.Bottom - 1, rc.Right - 1, rc.Bottom - 1)
            End Using
            Dim inner = Rectangle.FromLTRB(rc.Left, rc.Top, rc.Right - 1, rc.Bottom - 1)
            If st.Border IsNot Nothing Then
                st.Border.Paint(g, rc.X, rc.Y, rc.Width, rc.Height)
                inner = Deflate(rc, st.Border.Inset)
            End If
            inner = Deflate(inner, If(st.CellPadding, New FarPoint.Win.Inset(1, 1, 1, 1)))
            If inner.Width <= 0 OrElse inner.Height <= 0 Then Return
            PaintContent(g, sv, d, st, r, c, inner)
        End Sub

        Private Shared Function Deflate(ByVal rc As Rectangle, ByVal i As FarPoint.Win.Inset) As Rectangle
            If i Is Nothing Then Return rc
            Return Rectangle.FromLTRB(rc.Left + i.Left, rc.Top + i.Top, Math.Max(rc.Right - i.Right, rc.Left + i.Left), Math.Max(rc.Bottom - i.Bottom, rc.Top + i.Top))
        End Function

        ''' <summary>Paints what a cell holds, as its cell type shows it.</summary>
        Private Sub PaintContent(ByVal g As Graphics, ByVal sv As SheetView, ByVal d As CellStore, ByVal st As StyleInfo, ByVal r As Integer, ByVal c As Integer, ByVal rc As Rectangle)
            Dim ct = st.CellType
            Dim value = d.ValueAt(r, c)
            Dim fore = If(st.ForeColor.IsEmpty, Color.Black, st.ForeColor)
            Dim font = If(st.Font, Me.Font)

            ' This stub paints only the box, or the True/False picture. In Spread, the check box
            ' cell type can also show a caption, or text for each state, next to the box; no such
            ' text is drawn here.
            If TypeOf ct Is CheckBoxCellType Then
                Dim cb = DirectCast(ct, CheckBoxCellType)
                Dim isOn = CheckBoxCellType.IsChecked(value)
                Dim img = If(isOn, cb.Picture.True, cb.Picture.False)
                Dim sz = If(img Is Nothing, New Size(13, 13), img.Size)
                sz = New Size(Math.Min(sz.Width, rc.Width), Math.Min(sz.Height, rc.Height))
                Dim box = New Rectangle(AlignX(rc, sz.Width, st.HorizontalAlignment, CellHorizontalAlignment.Center), AlignY(rc, sz.Height, st.VerticalAlignment), sz.Width, sz.Height)
                If img Is Nothing Then
                    ControlPaint.DrawCheckBox(g, box, If(isOn, ButtonState.Checked, ButtonState.Normal) Or ButtonState.Flat)
                Else
                    g.DrawImage(img, box)
                End If
                Return
            End If

            If TypeOf ct Is ButtonCellType Then
                Dim bt = DirectCast(ct, ButtonCellType)
                Dim down = m_PressedRow = r AndAlso m_PressedCol = c
                Using b As New LinearGradientBrush(rc, SystemColors.ButtonFace, If(bt.ButtonColor2.IsEmpty, SystemColors.ButtonFace, bt.ButtonColor2), LinearGradientMode.Vertical)
                    g.FillRectangle(b, rc)
                End Using
                ControlPaint.DrawBorder3D(g, rc, If(down, Border3DStyle.SunkenOuter, Border3DStyle.RaisedInner))
                DrawText(g, If(down AndAlso bt.TextDown <> "", bt.TextDown, bt.Text), font, fore, rc, CellHorizontalAlignment.Center, CellVerticalAlignment.Center, False, True)
                Return
            End If

            If TypeOf ct Is ImageCellType OrElse TypeOf value Is Image Then
                Dim img = TryCast(value, Image)
                If img IsNot Nothing Then
                    Dim style = If(TypeOf ct Is ImageCellType, DirectCast(ct, ImageCellType).Style, FarPoint.Win.RenderStyle.Normal)
                    DrawImage(g, img, rc, style, st.HorizontalAlignment, st.VerticalAlignment)
                End If
                Return
            End If

            Dim text = d.TextAt(r, c)
            Dim textRect = rc
            If TypeOf ct Is ComboBoxCellType Then
                Dim btn = New Rectangle(rc.Right - 16, rc.Top, Math.Min(16, rc.Width), rc.Height)
                If DirectCast(ct, ComboBoxCellType).ButtonAlign = FarPoint.Win.ButtonAlign.Left Then
                    btn.X = rc.Left : textRect = Rectangle.FromLTRB(btn.Right, rc.Top, rc.Right, rc.Bottom)
                Else
                    textRect = Rectangle.FromLTRB(rc.Left, rc.Top, btn.Left, rc.Bottom)
                End If
                ControlPaint.DrawComboButton(g, btn, ButtonState.Flat)
            End If
            If text = "" Then Return

            Dim wrap As Boolean = False, shrink As Boolean = False
            Dim eb = TryCast(ct, EditBaseCellType)
            If eb IsNot Nothing Then
                wrap = eb.WordWrap : shrink = eb.ShrinkToFit
                If eb.TextOrientation = FarPoint.Win.TextOrientation.TextTopDown Then text = String.Join(vbLf, text.ToCharArray()) : wrap = False
            End If
            Dim num = TryCast(ct, NumberCellType)
            If num IsNot Nothing AndAlso num.NegativeRed AndAlso IsNumeric(value) AndAlso Not TypeOf value Is String AndAlso CDbl(value) < 0 Then fore = Color.Red
            Dim general = If(num IsNot Nothing OrElse (value IsNot Nothing AndAlso Not TypeOf value Is String AndAlso Not TypeOf value Is Boolean AndAlso IsNumeric(value)), CellHorizontalAlignment.Right, CellHorizontalAlignment.Left)
            DrawText(g, text, font, fore, textRect, If(st.HorizontalAlignment = CellHorizontalAlignment.General, general, st.HorizontalAlignment), st.VerticalAlignment, wrap, shrink)
        End Sub

        Private Shared Function AlignX(ByVal rc As Rectangle, ByVal w As Integer, ByVal h As CellHorizontalAlignment, ByVal general As CellHorizontalAlignment) As Integer
            If h = CellHorizontalAlignment.General Then h = general
            Select Case h
                Case CellHorizontalAlignment.Left : Return rc.Left
                Case CellHorizontalAlignment.Right : Return rc.Right - w
            End Select
            Return rc.Left + (rc.Width - w) \ 2
        End Function

        Private Shared Function AlignY(ByVal rc As Rectangle, ByVal h As Integer, ByVal v As CellVerticalAlignment) As Integer
            Select Case v
                Case CellVerticalAlignment.Top : Return rc.Top
                Case CellVerticalAlignment.Bottom : Return rc.Bottom - h
            End Select
            Return rc.Top + (rc.Height - h) \ 2
        End Function

        ''' <summary>Text in a rectangle: aligned, clipped, wrapped at words when wrap, made smaller to fit when shrink.</summary>
        Friend Shared Sub DrawText(ByVal g As Graphics, ByVal text As String, ByVal font As Font, ByVal fore As Color, ByVal rc As Rectangle, ByVal h As CellHorizontalAlignment, ByVal v As CellVerticalAlignment, ByVal wrap As Boolean, ByVal shrink As Boolean)
            If String.IsNullOrEmpty(text) OrElse rc.Width <= 0 OrElse rc.Height <= 0 Then Return
            Using sf As New StringFormat(StringFormat.GenericTypographic)
                sf.FormatFlags = If(wrap, 0, StringFormatFlags.NoWrap) Or StringFormatFlags.MeasureTrailingSpaces
                sf.Trimming = StringTrimming.None
                sf.Alignment = If(h = CellHorizontalAlignment.Center, StringAlignment.Center, If(h = CellHorizontalAlignment.Right, StringAlignment.Far, StringAlignment.Near))
                sf.LineAlignment = If(v = CellVerticalAlignment.Top, StringAlignment.Near, If(v = CellVerticalAlignment.Bottom, StringAlignment.Far, StringAlignment.Center))
                Dim f = font
                If shrink AndAlso Not wrap Then
                    Dim w = g.MeasureString(text, font, New PointF(0, 0), sf).Width
                    If w > rc.Width Then f = New Font(font.FontFamily, Math.Max(font.Size * rc.Width / w, 4.0F), font.Style, font.Unit)
                End If
                Dim state = g.Save()
                g.IntersectClip(rc)
                Using b As New SolidBrush(fore)
                    g.DrawString(text, f, b, New RectangleF(rc.X, rc.Y, rc.Width, rc.Height), sf)
                End Using
                g.Restore(state)
                If f IsNot font Then f.Dispose()
            End Using
        End Sub

        ''' <summary>An image laid into a rectangle: stretched, tiled, or at its own size where the alignment puts it.</summary>
        Friend Shared Sub DrawImage(ByVal g As Graphics, ByVal img As Image, ByVal rc As Rectangle, ByVal style As FarPoint.Win.RenderStyle, ByVal h As CellHorizontalAlignment, ByVal v As CellVerticalAlignment)
            If img Is Nothing OrElse rc.Width <= 0 OrElse rc.Height <= 0 Then Return
            Dim state = g.Save()
            g.IntersectClip(rc)
            Select Case style
                Case FarPoint.Win.RenderStyle.Stretch
                    g.DrawImage(img, rc)
                Case FarPoint.Win.RenderStyle.Tile
                    Using b As New TextureBrush(img)
                        b.TranslateTransform(rc.X, rc.Y)
                        g.FillRectangle(b, rc)
                    End Using
                Case FarPoint.Win.RenderStyle.Original
                    g.DrawImage(img, rc.X, rc.Y, img.Width, img.Height)
                Case Else
                    g.DrawImage(img, AlignX(rc, img.Width, h, CellHorizontalAlignment.Center), AlignY(rc, img.Height, v), img.Width, img.Height)
            End Select
            g.Restore(state)
        End Sub

        Private Shared Sub PaintHeaderFace(ByVal g As Graphics, ByVal rc As Rectangle, ByVal back As Color)
            Using b As New SolidBrush(back) : g.FillRectangle(b, rc) : End Using
            Using light As New Pen(ControlPaint.Light(back)), dark As New Pen(ControlPaint.Dark(back))
                g.DrawLine(light, rc.Left, rc.Top, rc.Right - 1, rc.Top)
                g.DrawLine(light, rc.Left, rc.Top, rc.Left, rc.Bottom - 1)
                g.DrawLine(dark, rc.Right - 1, rc.Top, rc.Right - 1, rc.Bottom - 1)
                g.DrawLine(dark, rc.Left, rc.Bottom - 1, rc.Right - 1, rc.Bottom - 1)
            End Using
        End Sub

        ''' <summary>A header cell: its own text, or in the last header row (column) the letter or number the AutoText asks for.</summary>
        Private Sub PaintHeaderCell(ByVal g As Graphics, ByVal sv As SheetView, ByVal area As Integer, ByVal b As CellRange, ByVal rc As Rectangle)
            Dim s = StoreOf(sv, area)
            Dim st = s.StyleAt(b.Row, b.Column)
            PaintHeaderFace(g, rc, If(st.BackColor.IsEmpty, SystemColors.Control, st.BackColor))
            Dim text = s.TextAt(b.Row, b.Column)
            If text = "" Then
                If area = AreaColHead AndAlso b.Row + b.RowCount = s.RowCount Then
                    text = AutoText(sv.ColumnHeader.AutoText, b.Column)
                ElseIf area = AreaRowHead AndAlso b.Column + b.ColumnCount = s.ColumnCount Then
                    text = AutoText(sv.RowHeader.AutoText, b.Row)
                End If
            End If
            Dim inner = Rectangle.FromLTRB(rc.Left + 1, rc.Top + 1, rc.Right - 2, rc.Bottom - 2)
            If st.Border IsNot Nothing Then
                st.Border.Paint(g, rc.X, rc.Y, rc.Width, rc.Height)
                inner = Deflate(rc, st.Border.Inset)
            End If
            Dim eb = TryCast(st.CellType, EditBaseCellType)
            DrawText(g, text, If(st.Font, Me.Font), If(st.ForeColor.IsEmpty, SystemColors.ControlText, st.ForeColor), inner,
                     If(st.HorizontalAlignment = CellHorizontalAlignment.General, CellHorizontalAlignment.Center, st.HorizontalAlignment),
                     st.VerticalAlignment, eb IsNot Nothing AndAlso eb.WordWrap OrElse text.Contains(vbLf), eb IsNot Nothing AndAlso eb.ShrinkToFit)
        End Sub

        Private Shared Function AutoText(ByVal kind As HeaderAutoText, ByVal index As Integer) As String
            Select Case kind
                Case HeaderAutoText.Numbers : Return CStr(index + 1)
                Case HeaderAutoText.Letters : Return ColumnLetters(index)
            End Select
            Return ""
        End Function

        ''' <summary>A, B, ... Z, AA, AB ...</summary>
        Friend Shared Function ColumnLetters(ByVal index As Integer) As String
            Dim s = ""
            index += 1
            While index > 0
                index -= 1
                s = ChrW(AscW("A"c) + index Mod 26) & s
                index \= 26
            End While
            Return s
        End Function

        ''' <summary>The shapes of the sheet, placed from the sheet's top-left cell and moving with the scrolled part.</summary>
        Private Sub PaintShapes(ByVal g As Graphics, ByVal sv As SheetView)
            If sv.Shapes.Count = 0 Then Return
            Dim state = g.Save()
            g.SetClip(m_DataRect, CombineMode.Intersect)
            For Each s In sv.Shapes
                Dim rc = ShapeRect(sv, s)
                If s.BackgroundImage IsNot Nothing Then
                    Dim p = s.BackgroundImage
                    DrawImage(g, p.Image, rc, p.Style, CType(p.AlignHorz + 1, CellHorizontalAlignment), CType(p.AlignVert + 1, CellVerticalAlignment))
                End If
                If s.Picture IsNot Nothing Then g.DrawImage(s.Picture, rc)
                If Not s.ShapeOutlineColor.IsEmpty AndAlso s.ShapeOutlineColor.A > 0 Then
                    Using p As New Pen(s.ShapeOutlineColor) : g.DrawRectangle(p, rc.X, rc.Y, rc.Width - 1, rc.Height - 1) : End Using
                End If
            Next
            g.Restore(state)
        End Sub

        Private Function ShapeRect(ByVal sv As SheetView, ByVal s As PSShape) As Rectangle
            ' Pixels scrolled out of view, counted over the non-frozen rows and columns.
            Dim dx = ColLeft(sv.Data, m_Left) - ColLeft(sv.Data, m_FrozenCols)
            Dim dy = RowTop(sv.Data, m_Top) - RowTop(sv.Data, m_FrozenRows)
            Dim x = m_X0 + s.Left, y = m_Y0 + s.Top
            If s.Left >= m_FrozenW Then x += dx
            If s.Top >= m_FrozenH Then y += dy
            Return New Rectangle(x, y, s.Width, s.Height)
        End Function

        ''' <summary>A dark frame round the active cell (its whole span), in Normal and RowMode.</summary>
        Private Sub PaintActiveCell(ByVal g As Graphics, ByVal sv As SheetView)
            If sv.OperationMode <> OperationMode.Normal AndAlso sv.OperationMode <> OperationMode.RowMode Then Return
            Dim r = sv.ActiveRowIndex, c = sv.ActiveColumnIndex
            If r < 0 OrElse c < 0 OrElse m_Editor IsNot Nothing Then Return
            Dim rc = CellRectangle(sv, r, c)
            Dim state = g.Save()
            g.SetClip(m_DataRect, CombineMode.Intersect)
            Using p As New Pen(Color.Black, 2)
                p.Alignment = PenAlignment.Inset
                g.DrawRectangle(p, rc.X, rc.Y, rc.Width - 1, rc.Height - 1)
            End Using
            g.Restore(state)
        End Sub

        ''' <summary>The sheet tabs along the bottom; the active one is white. A hidden sheet has no tab (an empty one, so that a tab's index stays its sheet's).</summary>
        Private Sub PaintTabs(ByVal g As Graphics)
            m_TabRects.Clear()
            If m_TabRect.IsEmpty Then Return
            g.FillRectangle(SystemBrushes.Control, m_TabRect)
            Dim state = g.Save()
            g.SetClip(m_TabRect, CombineMode.Intersect)
            Dim x = m_TabRect.X + 2
            For i = 0 To m_Sheets.Count - 1
                If Not m_Sheets(i).Visible Then m_TabRects.Add(Rectangle.Empty) : Continue For
                Dim name = If(m_Sheets(i).SheetName, "")
                Dim w = CInt(g.MeasureString(name, Font).Width) + 16
                Dim rc = New Rectangle(x, m_TabRect.Y, w, m_TabRect.Height - 1)
                m_TabRects.Add(rc)
                g.FillRectangle(If(i = m_ActiveSheetIndex, Brushes.White, SystemBrushes.ControlLight), rc)
                g.DrawRectangle(SystemPens.ControlDark, rc)
                Using f As New Font(Font, If(i = m_ActiveSheetIndex, FontStyle.Bold, FontStyle.Regular))
                    DrawText(g, name, f, SystemColors.ControlText, rc, CellHorizontalAlignment.Center, CellVerticalAlignment.Center, False, False)
                End Using
                x += w
            Next
            g.Restore(state)
        End Sub
#End Region

    End Class

End Namespace
