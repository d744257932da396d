' Stand-in for FarPoint Spread for Windows Forms: FpSpread.PrintSheet, written from the program's own
' calls. The sheet's PrintInfo lays the used cells (or the cell range) out on pages: margins and
' orientation, centering, page order, repeated rows and columns, smart print (fit to the pages wide
' and tall by the ScaleRule / LandscapeRule), header and footer codes (/l /c /r /n /p /pc /d /t
' /fn"name" /fz"size" /fb /fi /fu /fk), grid, colours, borders, spans and shapes. Preview shows
' the pages in a PrintPreviewDialog; where no printer is installed the pages are drawn here and
' handed to the dialog's preview control.
Imports System.Drawing.Printing
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.DrawingSpace

Namespace FarPoint.Win.Spread

    Partial Public Class FpSpread

        Private Sub PrintSheetCore(ByVal sheetIndex As Integer)
            If sheetIndex < 0 OrElse sheetIndex >= m_Sheets.Count Then Return
            Dim sv = m_Sheets(sheetIndex)
            Dim doc As New PrintDocument With {.DocumentName = sv.SheetName}
            Dim valid = doc.PrinterSettings.IsValid
            ' Page size in hundredths of an inch; A4 when no printer can tell.
            Dim paper As New Size(827, 1169)
            If valid Then paper = New Size(doc.DefaultPageSettings.PaperSize.Width, doc.DefaultPageSettings.PaperSize.Height)
            Dim job As New PrintJob(Me, sv, If(sv.PrintInfo, New PrintInfo), paper)
            doc.DefaultPageSettings.Landscape = job.Landscape
            Dim index As Integer = 0
            AddHandler doc.BeginPrint, Sub() index = 0
            AddHandler doc.PrintPage, Sub(s, e)
                                          job.Render(e.Graphics, index)
                                          index += 1
                                          e.HasMorePages = index < job.Pages.Count
                                      End Sub
            If job.Info.Preview Then
                Using dlg As New PrintPreviewDialog With {.Document = doc, .Width = 900, .Height = 700, .Text = sv.SheetName}
                    If Not valid Then job.FillPreview(dlg.PrintPreviewControl)
                    dlg.ShowDialog(TopLevelControl)
                    job.Images.ForEach(Sub(im) im.Dispose())
                End Using
            Else
                If job.Info.ShowPrintDialog Then
                    Using pd As New PrintDialog With {.Document = doc}
                        If pd.ShowDialog(TopLevelControl) <> DialogResult.OK Then Return
                    End Using
                End If
                doc.Print()
            End If
        End Sub

        ''' <summary>One sheet laid out on pages. Sheet sizes are pixels (96 per inch), page sizes
        ''' hundredths of an inch.</summary>
        Private Class PrintJob
            Public Class Band
                Public Rows, Cols As List(Of Integer)
                Public FirstRow, FirstCol As Integer     ' first row and column that are not repeated
            End Class

            Private ReadOnly m_Owner As FpSpread
            Private ReadOnly m_Sheet As SheetView
            Private ReadOnly m_Paper As Size
            Public ReadOnly Info As PrintInfo
            Public Landscape As Boolean
            Public Scale As Single = 1
            Public Pages As New List(Of Band)
            ''' <summary>The pages drawn for the preview (disposed when it closes).</summary>
            Public ReadOnly Images As New List(Of Image)
            Private m_Rows, m_Cols, m_RepRows, m_RepCols As List(Of Integer)
            Private m_ShowColHdr, m_ShowRowHdr As Boolean
            Private m_HdrH, m_RowHdrW, m_HeadH, m_FootH As Single
            Private ReadOnly m_Fonts As New Dictionary(Of String, Font)

            Public Sub New(ByVal owner As FpSpread, ByVal sheet As SheetView, ByVal info As PrintInfo, ByVal paper As Size)
                m_Owner = owner : m_Sheet = sheet : Me.Info = info : m_Paper = paper
                Dim d = sheet.Data
                ' The cells to print: the range, or all used cells.
                Dim r1 = 0, c1 = 0, r2 = d.RowCount - 1, c2 = d.ColumnCount - 1
                If info.PrintType = PrintType.CellRange AndAlso (info.RowEnd > 0 OrElse info.ColEnd > 0) Then
                    r1 = info.RowStart : c1 = info.ColStart : r2 = info.RowEnd : c2 = info.ColEnd
                ElseIf info.UseMax Then
                    UsedExtent(r2, c2)
                End If
                m_Rows = Visible(Math.Max(r1, 0), Math.Min(r2, d.RowCount - 1), True)
                m_Cols = Visible(Math.Max(c1, 0), Math.Min(c2, d.ColumnCount - 1), False)
                m_RepRows = If(info.RepeatRowStart >= 0, Visible(info.RepeatRowStart, Math.Min(info.RepeatRowEnd, d.RowCount - 1), True), New List(Of Integer))
                m_RepCols = If(info.RepeatColStart >= 0, Visible(info.RepeatColStart, Math.Min(info.RepeatColEnd, d.ColumnCount - 1), False), New List(Of Integer))
                m_ShowColHdr = If(info.ShowColumnHeader = PrintHeader.Inherit, sheet.ColumnHeader.Visible, info.ShowColumnHeader = PrintHeader.Show)
                m_ShowRowHdr = If(info.ShowRowHeader = PrintHeader.Inherit, sheet.RowHeader.Visible, info.ShowRowHeader = PrintHeader.Show)
                If m_ShowColHdr Then
                    For r = 0 To sheet.ColumnHeaderStore.RowCount - 1 : m_HdrH += sheet.ColumnHeaderStore.RowSize(r) : Next
                End If
                If m_ShowRowHdr Then
                    For c = 0 To sheet.RowHeaderStore.ColumnCount - 1 : m_RowHdrW += sheet.RowHeaderStore.ColSize(c) : Next
                End If
                m_HeadH = Math.Max(TextHeight(info.Header), Math.Max(info.HeaderHeight, 0))
                m_FootH = Math.Max(TextHeight(info.Footer), Math.Max(info.FooterHeight, 0))

                Landscape = info.Orientation = PrintOrientation.Landscape
                Scale = If(info.ZoomFactor > 0, info.ZoomFactor, 1)
                Dim wide As Integer = 0, tall As Integer = 0
                Pages = Paginate(wide, tall)
                If info.UseSmartPrint Then
                    Dim rules = If(info.SmartPrintRules, New SmartPrintRulesCollection From {New LandscapeRule(ResetOption.None), New ScaleRule(ResetOption.None, 1, 0.1F, 0.1F)})
                    For Each rule In rules
                        If wide <= info.SmartPrintPagesWide AndAlso tall <= info.SmartPrintPagesTall Then Exit For
                        If TypeOf rule Is LandscapeRule AndAlso Not Landscape AndAlso info.Orientation = PrintOrientation.Auto Then
                            Landscape = True
                            Dim w2 As Integer = 0, t2 As Integer = 0, p2 = Paginate(w2, t2)
                            If w2 < wide Then
                                Pages = p2 : wide = w2 : tall = t2
                            Else
                                Landscape = False
                            End If
                        ElseIf TypeOf rule Is ScaleRule Then
                            Dim sr = DirectCast(rule, ScaleRule)
                            Scale = sr.StartFactor
                            Do
                                Pages = Paginate(wide, tall)
                                If (wide <= info.SmartPrintPagesWide AndAlso tall <= info.SmartPrintPagesTall) OrElse Scale - sr.Interval < sr.EndFactor - 0.0001F OrElse sr.Interval <= 0 Then Exit Do
                                Scale -= sr.Interval
                            Loop
                        End If
                    Next
                End If
                If info.PrintType = PrintType.CurrentPage Then
                    Dim p = Pages.FirstOrDefault(Function(b) b.Rows.Contains(m_Sheet.ActiveRowIndex) AndAlso b.Cols.Contains(m_Sheet.ActiveColumnIndex))
                    If p IsNot Nothing Then Pages = New List(Of Band) From {p}
                End If
            End Sub

#Region "Layout"
            ''' <summary>Last row and column holding data, a border, a back colour, a span or a shape.</summary>
            Private Sub UsedExtent(ByRef lastRow As Integer, ByRef lastCol As Integer)
                Dim d = m_Sheet.Data
                lastRow = -1 : lastCol = -1
                For r = 0 To Math.Min(d.RowCount, d.RowItems.Count) - 1
                    Dim ri = d.RowItems(r)
                    If ri Is Nothing Then Continue For
                    For c = 0 To Math.Min(d.ColumnCount, ri.Cells.Count) - 1
                        Dim cd = ri.Cells(c)
                        If cd IsNot Nothing AndAlso (cd.HasData() OrElse (cd.Style IsNot Nothing AndAlso (cd.Style.Border IsNot Nothing OrElse Not cd.Style.BackColor.IsEmpty))) Then
                            lastRow = Math.Max(lastRow, r) : lastCol = Math.Max(lastCol, c)
                        End If
                    Next
                Next
                For Each sp In d.Spans
                    If sp.Row <= lastRow AndAlso sp.Column <= lastCol Then
                        lastRow = Math.Max(lastRow, sp.Row + sp.RowCount - 1) : lastCol = Math.Max(lastCol, sp.Column + sp.ColumnCount - 1)
                    End If
                Next
                If Info.PrintShapes Then
                    For Each s In m_Sheet.Shapes
                        lastRow = Math.Max(lastRow, IndexAt(s.Top + s.Height, True)) : lastCol = Math.Max(lastCol, IndexAt(s.Left + s.Width, False))
                    Next
                End If
            End Sub

            ''' <summary>The row (or column) at a sheet position.</summary>
            Private Function IndexAt(ByVal pos As Single, ByVal rows As Boolean) As Integer
                Dim d = m_Sheet.Data, n = If(rows, d.RowCount, d.ColumnCount)
                Dim p As Single = 0
                For i = 0 To n - 1
                    p += SizeOf(i, rows)
                    If p >= pos Then Return i
                Next
                Return n - 1
            End Function

            Private Function SizeOf(ByVal i As Integer, ByVal rows As Boolean) As Single
                Dim d = m_Sheet.Data
                Dim item As AxisItem = If(rows, d.RowOf(i, False), d.ColOf(i, False))
                If item IsNot Nothing AndAlso Not item.Visible Then Return 0
                Return If(rows, d.RowSize(i), d.ColSize(i))
            End Function

            Private Function Visible(ByVal first As Integer, ByVal last As Integer, ByVal rows As Boolean) As List(Of Integer)
                Dim l As New List(Of Integer)
                For i = first To last
                    If SizeOf(i, rows) > 0 Then l.Add(i)
                Next
                Return l
            End Function

            ''' <summary>Splits items into runs that fit avail; a run after the repeated items makes room for them.</summary>
            Private Function Bands(ByVal items As List(Of Integer), ByVal rows As Boolean, ByVal avail As Single, ByVal rep As List(Of Integer)) As List(Of Tuple(Of List(Of Integer), Integer))
                Dim repSize As Single = rep.Sum(Function(i) SizeOf(i, rows))
                Dim result As New List(Of Tuple(Of List(Of Integer), Integer))
                Dim k As Integer = 0
                While k < items.Count
                    Dim band As New List(Of Integer)
                    Dim pre = If(rep.Count > 0 AndAlso items(k) > rep.Last, rep.Count, 0)
                    If pre > 0 Then band.AddRange(rep)
                    Dim room = avail - If(band.Count > 0, repSize, 0), used As Single = 0
                    Do
                        used += SizeOf(items(k), rows)
                        band.Add(items(k))
                        k += 1
                    Loop While k < items.Count AndAlso used + SizeOf(items(k), rows) <= room
                    result.Add(Tuple.Create(band, band(pre)))
                End While
                If result.Count = 0 Then result.Add(Tuple.Create(New List(Of Integer), 0))
                Return result
            End Function

            Private Function PageSize() As SizeF
                Dim w = If(Landscape, m_Paper.Height, m_Paper.Width), h = If(Landscape, m_Paper.Width, m_Paper.Height)
                Return New SizeF(w - Info.Margin.Left - Info.Margin.Right, h - Info.Margin.Top - Info.Margin.Bottom - m_HeadH - m_FootH)
            End Function

            Private Function Paginate(ByRef wide As Integer, ByRef tall As Integer) As List(Of Band)
                Dim area = PageSize()
                Dim k = 96.0F / 100.0F / Scale
                Dim colBands = Bands(m_Cols, False, area.Width * k - m_RowHdrW, m_RepCols)
                Dim rowBands = Bands(m_Rows, True, area.Height * k - m_HdrH, m_RepRows)
                wide = colBands.Count : tall = rowBands.Count
                Dim pages As New List(Of Band)
                Dim overThenDown = Info.PageOrder = PrintPageOrder.OverThenDown
                For i = 0 To If(overThenDown, rowBands.Count, colBands.Count) - 1
                    For j = 0 To If(overThenDown, colBands.Count, rowBands.Count) - 1
                        Dim rb = rowBands(If(overThenDown, i, j)), cb = colBands(If(overThenDown, j, i))
                        pages.Add(New Band With {.Rows = rb.Item1, .Cols = cb.Item1, .FirstRow = rb.Item2, .FirstCol = cb.Item2})
                    Next
                Next
                Return pages
            End Function
#End Region

#Region "Drawing"
            ''' <summary>Draws page index on g, whose units are hundredths of an inch.</summary>
            Public Sub Render(ByVal g As Graphics, ByVal index As Integer)
                If index >= Pages.Count Then Return
                Dim p = Pages(index)
                Dim pw = If(Landscape, m_Paper.Height, m_Paper.Width), ph = If(Landscape, m_Paper.Width, m_Paper.Height)
                Dim area = PageSize()
                DrawHeaderFooter(g, Info.Header, index, Info.Margin.Left, Info.Margin.Top, pw - Info.Margin.Left - Info.Margin.Right)
                DrawHeaderFooter(g, Info.Footer, index, Info.Margin.Left, ph - Info.Margin.Bottom - m_FootH, pw - Info.Margin.Left - Info.Margin.Right)

                ' Where each row and column of the page starts, in sheet pixels.
                Dim xs As New Dictionary(Of Integer, Single), ys As New Dictionary(Of Integer, Single)
                Dim x As Single = m_RowHdrW, y As Single = m_HdrH
                For Each c In p.Cols : xs(c) = x : x += SizeOf(c, False) : Next
                For Each r In p.Rows : ys(r) = y : y += SizeOf(r, True) : Next
                Dim k = Scale * 100.0F / 96.0F
                Dim ox = Info.Margin.Left, oy = Info.Margin.Top + m_HeadH
                Dim cx = If(Info.Centering = Centering.Horizontal OrElse Info.Centering = Centering.Both, Math.Max((area.Width - x * k) / 2, 0), 0)
                Dim cy = If(Info.Centering = Centering.Vertical OrElse Info.Centering = Centering.Both, Math.Max((area.Height - y * k) / 2, 0), 0)
                Dim state = g.Save()
                g.TranslateTransform(ox + cx, oy + cy)
                g.ScaleTransform(k, k)

                Dim d = m_Sheet.Data
                Dim borders As New List(Of Action)
                Using grid As New Pen(Color.LightGray, 1), hdrPen As New Pen(Color.Gray, 1)
                    For Each r In p.Rows
                        For Each c In p.Cols
                            Dim rc = Block(d, r, c, p.Rows, xs, ys, d.SpanAt(r, c), d.MergeAt(r, c))
                            If rc.IsEmpty Then Continue For
                            Dim ar = rc.Tag.X, ac = rc.Tag.Y
                            DrawCell(g, d, ar, ac, rc.Rect, If(Info.ShowGrid, grid, Nothing), Color.Empty, CellHorizontalAlignment.General)
                            Dim st = d.StyleAt(ar, ac)
                            If st.Border IsNot Nothing Then
                                Dim b = st.Border, rr = rc.Rect
                                borders.Add(Sub() b.Paint(g, CInt(rr.X), CInt(rr.Y), CInt(rr.Width), CInt(rr.Height)))
                            End If
                        Next
                    Next
                    borders.ForEach(Sub(a) a())
                    ' Column header rows above the columns, row header beside the rows.
                    Dim hdrBack = If(Info.ShowColor, SystemColors.Control, Color.Empty)
                    If m_ShowColHdr Then
                        Dim h = m_Sheet.ColumnHeaderStore, hy As New Dictionary(Of Integer, Single), yy As Single = 0
                        For r = 0 To h.RowCount - 1 : hy(r) = yy : yy += h.RowSize(r) : Next
                        For r = 0 To h.RowCount - 1
                            For Each c In p.Cols
                                Dim rc = Block(h, r, c, hy.Keys, xs, hy, h.SpanAt(r, c), Nothing)
                                If rc.IsEmpty Then Continue For
                                DrawCell(g, h, rc.Tag.X, rc.Tag.Y, rc.Rect, hdrPen, hdrBack, CellHorizontalAlignment.Center,
                                         If(r = h.RowCount - 1 AndAlso m_Sheet.ColumnHeader.AutoText = HeaderAutoText.Letters, ColumnLetters(c), If(m_Sheet.ColumnHeader.AutoText = HeaderAutoText.Numbers AndAlso r = h.RowCount - 1, CStr(c + 1), "")))
                            Next
                        Next
                    End If
                    If m_ShowRowHdr Then
                        Dim h = m_Sheet.RowHeaderStore, hx As New Dictionary(Of Integer, Single), xx As Single = 0
                        For c = 0 To h.ColumnCount - 1 : hx(c) = xx : xx += h.ColSize(c) : Next
                        For Each r In p.Rows
                            For c = 0 To h.ColumnCount - 1
                                DrawCell(g, h, r, c, New RectangleF(hx(c), ys(r), h.ColSize(c), SizeOf(r, True)), hdrPen, hdrBack, CellHorizontalAlignment.Center,
                                         If(m_Sheet.RowHeader.AutoText = HeaderAutoText.Numbers AndAlso c = h.ColumnCount - 1, CStr(r + 1), ""))
                            Next
                        Next
                    End If
                    If Info.ShowBorder Then g.DrawRectangle(Pens.Black, 0, 0, x, y)
                End Using
                If Info.PrintShapes Then DrawShapes(g, p, xs, ys, x, y)
                g.Restore(state)
            End Sub

            Private Structure CellBlock
                Public Rect As RectangleF
                Public Tag As Point
                Public IsEmpty As Boolean
            End Structure

            ''' <summary>The rectangle a cell is drawn in: a span or merge is drawn once, from its first
            ''' cell on the page, over all its rows and columns on the page; Tag is the cell giving the content.</summary>
            Private Function Block(ByVal store As CellStore, ByVal r As Integer, ByVal c As Integer, ByVal rows As IEnumerable(Of Integer), ByVal xs As Dictionary(Of Integer, Single), ByVal ys As Dictionary(Of Integer, Single), ByVal span As Model.CellRange, ByVal merge As Model.CellRange) As CellBlock
                Dim sp = If(span, merge)
                Dim cols As IEnumerable(Of Integer) = xs.Keys
                If sp Is Nothing Then
                    Return New CellBlock With {.Rect = New RectangleF(xs(c), ys(r), CellSize(store, c, False), CellSize(store, r, True)), .Tag = New Point(r, c)}
                End If
                Dim inRows = rows.Where(Function(i) i >= sp.Row AndAlso i < sp.Row + sp.RowCount).ToList()
                Dim inCols = cols.Where(Function(i) i >= sp.Column AndAlso i < sp.Column + sp.ColumnCount).ToList()
                If inRows(0) <> r OrElse inCols(0) <> c Then Return New CellBlock With {.IsEmpty = True}
                Dim x2 = xs(inCols.Last) + CellSize(store, inCols.Last, False), y2 = ys(inRows.Last) + CellSize(store, inRows.Last, True)
                Return New CellBlock With {.Rect = RectangleF.FromLTRB(xs(c), ys(r), x2, y2), .Tag = New Point(If(span Is Nothing, r, sp.Row), If(span Is Nothing, c, sp.Column))}
            End Function

            Private Function CellSize(ByVal store As CellStore, ByVal i As Integer, ByVal rows As Boolean) As Single
                If store Is m_Sheet.Data Then Return SizeOf(i, rows)
                Return If(rows, store.RowSize(i), m_Sheet.Data.ColSize(i))
            End Function

            Private Sub DrawCell(ByVal g As Graphics, ByVal store As CellStore, ByVal r As Integer, ByVal c As Integer, ByVal rc As RectangleF, ByVal line As Pen, ByVal back As Color, ByVal general As CellHorizontalAlignment, Optional ByVal autoText As String = "")
                Dim st = store.StyleAt(r, c)
                If Info.ShowColor AndAlso Not st.BackColor.IsEmpty Then back = st.BackColor
                If Not back.IsEmpty Then
                    Using b As New SolidBrush(back) : g.FillRectangle(b, rc) : End Using
                End If
                If line IsNot Nothing Then g.DrawRectangle(line, rc.X, rc.Y, rc.Width, rc.Height)
                Dim v = store.ValueAt(r, c)
                ' Only check-box cells get a drawing of their own in this stub; every other cell
                ' type prints as its text in a plain rectangle, whereas FarPoint Spread paints
                ' each printed cell through its cell type's renderer, so cells such as buttons or
                ' images print as they look on screen.
                If TypeOf st.CellType Is CheckBoxCellType Then
                    Dim bx As New RectangleF(rc.X + (rc.Width - 11) / 2, rc.Y + (rc.Height - 11) / 2, 11, 11)
                    g.DrawRectangle(Pens.Black, bx.X, bx.Y, bx.Width, bx.Height)
                    If CheckBoxCellType.IsChecked(v) Then g.DrawLines(Pens.Black, {New PointF(bx.X + 2, bx.Y + 5), New PointF(bx.X + 5, bx.Y + 8), New PointF(bx.X + 9, bx.Y + 2)})
                    Return
                End If
                Dim text = store.TextAt(r, c)
                If text = "" Then text = autoText
                If text = "" Then Return
                Dim h = st.HorizontalAlignment
                If h = CellHorizontalAlignment.General Then
                    h = If(general <> CellHorizontalAlignment.General, general, If((v IsNot Nothing AndAlso Not TypeOf v Is String AndAlso IsNumeric(v)) OrElse (TypeOf st.CellType Is NumberCellType AndAlso IsNumeric(v)), CellHorizontalAlignment.Right, CellHorizontalAlignment.Left))
                End If
                Dim eb = TryCast(st.CellType, EditBaseCellType)
                Using sf As New StringFormat
                    sf.Alignment = If(h = CellHorizontalAlignment.Center, StringAlignment.Center, If(h = CellHorizontalAlignment.Right, StringAlignment.Far, StringAlignment.Near))
                    sf.LineAlignment = If(st.VerticalAlignment = CellVerticalAlignment.Top, StringAlignment.Near, If(st.VerticalAlignment = CellVerticalAlignment.Bottom, StringAlignment.Far, StringAlignment.Center))
                    If eb Is Nothing OrElse Not eb.WordWrap Then sf.FormatFlags = StringFormatFlags.NoWrap
                    sf.Trimming = StringTrimming.None
                    Dim fore = If(Info.ShowColor AndAlso Not st.ForeColor.IsEmpty, st.ForeColor, Color.Black)
                    Using b As New SolidBrush(fore)
                        g.DrawString(text, WorldFont(If(st.Font, m_Owner.Font)), b, RectangleF.Inflate(rc, -2, 0), sf)
                    End Using
                End Using
            End Sub

            ''' <summary>The font at its screen size in sheet pixels, so that it scales with the page.</summary>
            Private Function WorldFont(ByVal f As Font) As Font
                Dim key = "w" & f.Name & "|" & f.SizeInPoints & "|" & CInt(f.Style)
                Dim wf As Font = Nothing
                If Not m_Fonts.TryGetValue(key, wf) Then
                    wf = New Font(f.FontFamily, f.SizeInPoints * 96.0F / 72.0F, f.Style, GraphicsUnit.World)
                    m_Fonts(key) = wf
                End If
                Return wf
            End Function

            Private Shared Function ColumnLetters(ByVal c As Integer) As String
                Dim s As String = ""
                c += 1
                While c > 0
                    s = ChrW(AscW("A"c) + (c - 1) Mod 26) & s
                    c = (c - 1) \ 26
                End While
                Return s
            End Function

            ''' <summary>Shapes are placed from the sheet's top-left cell, so they move with the page's
            ''' first row and column and are cut at the page's cell area.</summary>
            Private Sub DrawShapes(ByVal g As Graphics, ByVal p As Band, ByVal xs As Dictionary(Of Integer, Single), ByVal ys As Dictionary(Of Integer, Single), ByVal right As Single, ByVal bottom As Single)
                If p.Rows.Count = 0 OrElse p.Cols.Count = 0 Then Return
                Dim sheetX As Single = 0, sheetY As Single = 0
                For c = 0 To p.FirstCol - 1 : sheetX += SizeOf(c, False) : Next
                For r = 0 To p.FirstRow - 1 : sheetY += SizeOf(r, True) : Next
                Dim dx = xs(p.FirstCol) - sheetX, dy = ys(p.FirstRow) - sheetY
                Dim clip = RectangleF.FromLTRB(xs(p.FirstCol), ys(p.FirstRow), right, bottom)
                Dim old = g.Clip
                g.SetClip(clip, Drawing2D.CombineMode.Intersect)
                ' In this stub every shape prints as its background image, its picture and a
                ' one-pixel rectangular outline, whatever its form, whereas FarPoint Spread draws
                ' each shape in its own form and fill.
                For Each s In m_Sheet.Shapes
                    Dim rc As New RectangleF(s.Left + dx, s.Top + dy, s.Width, s.Height)
                    If Not rc.IntersectsWith(clip) Then Continue For
                    Dim bg = s.BackgroundImage
                    If bg IsNot Nothing AndAlso bg.Image IsNot Nothing Then
                        Select Case bg.Style
                            Case FarPoint.Win.RenderStyle.Stretch : g.DrawImage(bg.Image, rc)
                            Case FarPoint.Win.RenderStyle.Tile
                                Using tb As New TextureBrush(bg.Image)
                                    tb.TranslateTransform(rc.X, rc.Y)
                                    g.FillRectangle(tb, rc)
                                End Using
                            Case Else : g.DrawImage(bg.Image, rc.X, rc.Y, CSng(bg.Image.Width), CSng(bg.Image.Height))
                        End Select
                    End If
                    If s.Picture IsNot Nothing Then g.DrawImage(s.Picture, rc)
                    If s.ShapeOutlineColor.A > 0 Then
                        Using pen As New Pen(s.ShapeOutlineColor, 1) : g.DrawRectangle(pen, rc.X, rc.Y, rc.Width, rc.Height) : End Using
                    End If
                Next
                g.Clip = old
            End Sub
#End Region

#Region "Header and footer"
            Private Class Run
                Public Align As Char = "l"c
                Public Text As String = ""
                Public Font As Font
            End Class

            ''' <summary>The lines of a header or footer, each a list of runs with their alignment and font.</summary>
            Private Function ParseCodes(ByVal s As String, ByVal page As Integer) As List(Of List(Of Run))
                Dim lines As New List(Of List(Of Run)) From {New List(Of Run)}
                Dim name = m_Owner.Font.Name, size = m_Owner.Font.SizeInPoints, style = FontStyle.Regular
                Dim align = "l"c
                Dim add = Sub(t As String)
                              Dim f = PointFont(name, size, style)
                              Dim l = lines.Last
                              If l.Count > 0 AndAlso l.Last.Align = align AndAlso l.Last.Font Is f Then
                                  l.Last.Text &= t
                              Else
                                  l.Add(New Run With {.Align = align, .Text = t, .Font = f})
                              End If
                          End Sub
                Dim i As Integer = 0
                Dim arg = Function() As String
                              ' A quoted argument right after the code.
                              If i < s.Length AndAlso s(i) = """"c Then
                                  Dim e = s.IndexOf(""""c, i + 1)
                                  If e < 0 Then e = s.Length
                                  Dim a = s.Substring(i + 1, e - i - 1)
                                  i = Math.Min(e + 1, s.Length)
                                  Return a
                              End If
                              Return ""
                          End Function
                While i < s.Length
                    Dim ch = s(i)
                    If ch <> "/"c OrElse i + 1 >= s.Length Then
                        add(ch) : i += 1 : Continue While
                    End If
                    Dim rest = s.Substring(i + 1)
                    If rest.StartsWith("pc") Then
                        add(CStr(Pages.Count)) : i += 3
                    ElseIf rest.StartsWith("p") Then
                        add(CStr(page + Info.FirstPageNumber)) : i += 2
                    ElseIf rest.StartsWith("fn") Then
                        i += 3 : name = arg()
                    ElseIf rest.StartsWith("fz") Then
                        i += 3
                        Dim z As Single
                        If Single.TryParse(arg(), Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, z) AndAlso z > 0 Then size = z
                    ElseIf rest.Length >= 2 AndAlso Array.IndexOf({"fb", "fi", "fu", "fk"}, rest.Substring(0, 2)) >= 0 Then
                        ' /fb1 bold on, /fb0 off (likewise italic, underline, strikeout).
                        Dim fs = {FontStyle.Bold, FontStyle.Italic, FontStyle.Underline, FontStyle.Strikeout}(Array.IndexOf({"fb", "fi", "fu", "fk"}, rest.Substring(0, 2)))
                        Dim digit = rest.Length > 2 AndAlso Char.IsDigit(rest(2))
                        style = If(digit AndAlso rest(2) = "0"c, style And Not fs, style Or fs)
                        i += If(digit, 4, 3)
                    ElseIf rest.StartsWith("n") Then
                        lines.Add(New List(Of Run)) : i += 2
                    ElseIf rest.StartsWith("l") OrElse rest.StartsWith("c") OrElse rest.StartsWith("r") Then
                        align = rest(0) : i += 2
                    ElseIf rest.StartsWith("d") Then
                        add(Date.Now.ToShortDateString()) : i += 2
                    ElseIf rest.StartsWith("t") Then
                        add(Date.Now.ToShortTimeString()) : i += 2
                    ElseIf rest.StartsWith("/") Then
                        add("/") : i += 2
                    Else
                        add("/") : i += 1
                    End If
                End While
                Return lines
            End Function

            Private Function PointFont(ByVal name As String, ByVal size As Single, ByVal style As FontStyle) As Font
                Dim key = name & "|" & size & "|" & CInt(style)
                Dim f As Font = Nothing
                If Not m_Fonts.TryGetValue(key, f) Then
                    f = New Font(name, size, style, GraphicsUnit.Point)
                    m_Fonts(key) = f
                End If
                Return f
            End Function

            Private Function LineHeight(ByVal line As List(Of Run)) As Single
                Dim h = m_Owner.Font.GetHeight(100)
                If line.Count > 0 Then h = line.Max(Function(r) r.Font.GetHeight(100))
                Return h
            End Function

            Private Function TextHeight(ByVal s As String) As Single
                If String.IsNullOrEmpty(s) Then Return 0
                Dim lines = ParseCodes(s, 0)
                ' A closing /n leaves an empty last line: it still takes its height.
                Return lines.Sum(Function(l) LineHeight(l))
            End Function

            Private Sub DrawHeaderFooter(ByVal g As Graphics, ByVal s As String, ByVal page As Integer, ByVal x As Single, ByVal y As Single, ByVal width As Single)
                If String.IsNullOrEmpty(s) Then Return
                For Each line In ParseCodes(s, page)
                    Dim h = LineHeight(line)
                    For Each a In {"l"c, "c"c, "r"c}
                        Dim runs = line.Where(Function(r) r.Align = a).ToList()
                        If runs.Count = 0 Then Continue For
                        Dim widths = runs.Select(Function(r) g.MeasureString(r.Text, r.Font, PointF.Empty, StringFormat.GenericTypographic).Width).ToList()
                        Dim total = widths.Sum()
                        Dim xx = If(a = "l"c, x, If(a = "c"c, x + (width - total) / 2, x + width - total))
                        For k = 0 To runs.Count - 1
                            g.DrawString(runs(k).Text, runs(k).Font, Brushes.Black, xx, y + h - runs(k).Font.GetHeight(100), StringFormat.GenericTypographic)
                            xx += widths(k)
                        Next
                    Next
                    y += h
                Next
            End Sub
#End Region

            ''' <summary>Where no printer is installed the preview control cannot print the document
            ''' itself: the pages are drawn here (100 per inch) and given to it.</summary>
            Public Sub FillPreview(ByVal ctl As PrintPreviewControl)
                Dim f = GetType(PrintPreviewControl).GetField("page_infos", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
                If f Is Nothing OrElse ctl Is Nothing Then Return
                Dim pw = If(Landscape, m_Paper.Height, m_Paper.Width), ph = If(Landscape, m_Paper.Width, m_Paper.Height)
                Dim infos As New List(Of PreviewPageInfo)
                Images.Clear()
                For i = 0 To Pages.Count - 1
                    Dim bmp As New Bitmap(pw, ph, Imaging.PixelFormat.Format24bppRgb)
                    bmp.SetResolution(100, 100)
                    Using g = Graphics.FromImage(bmp)
                        g.Clear(Color.White)
                        g.PageUnit = GraphicsUnit.Pixel
                        g.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
                        Render(g, i)
                    End Using
                    infos.Add(New PreviewPageInfo(bmp, New Size(pw, ph)))
                    Images.Add(bmp)
                Next
                f.SetValue(ctl, infos.ToArray())
            End Sub
        End Class

    End Class

End Namespace
