' Stand-in for FarPoint Spread for Windows Forms: painting of FpSpread. A plain first version
' (column header labels, row numbers, grid lines, cell text and back colours); the full painting
' (spans, merges, borders, cell types, shapes, tabs, scrolling) replaces this file (part 2).

Namespace FarPoint.Win.Spread

    Partial Public Class FpSpread

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g = e.Graphics
            Dim sv = ActiveSheet
            g.Clear(If(sv Is Nothing, BackColor, sv.GrayAreaBackColor))
            If sv Is Nothing Then Return

            Dim rh = sv.RowHeaderStore, ch = sv.ColumnHeaderStore, d = sv.Data
            Dim x0 As Integer = If(sv.RowHeader.Visible, CInt(rh.ColSize(0)), 0)
            Dim y0 As Integer = 0
            If sv.ColumnHeader.Visible Then
                For r = 0 To ch.RowCount - 1 : y0 += CInt(ch.RowSize(r)) : Next
            End If
            Dim headBack = If(ch.DefaultStyle.BackColor.IsEmpty, SystemColors.Control, ch.DefaultStyle.BackColor)
            Dim headFore = If(ch.DefaultStyle.ForeColor.IsEmpty, SystemColors.ControlText, ch.DefaultStyle.ForeColor)

            Using grid As New Pen(Color.LightGray), headPen As New Pen(SystemColors.ControlDark)
                ' Column header rows.
                Dim x As Integer = x0
                For c = ViewportLeftColumn To d.ColumnCount - 1
                    If Not New Column(d, c, c).Visible Then Continue For
                    Dim w = CInt(d.ColSize(c))
                    Dim y As Integer = 0
                    If sv.ColumnHeader.Visible Then
                        For r = 0 To ch.RowCount - 1
                            Dim h = CInt(ch.RowSize(r))
                            Dim rc As New Rectangle(x, y, w, h)
                            Using b As New SolidBrush(headBack) : g.FillRectangle(b, rc) : End Using
                            g.DrawRectangle(headPen, rc)
                            DrawText(g, ch.TextAt(r, c), ch.StyleAt(r, c), rc, headFore, CellHorizontalAlignment.Center)
                            y += h
                        Next
                    End If
                    x += w
                    If x > Width Then Exit For
                Next

                ' Rows: row header number, then the cells.
                Dim yy As Integer = y0
                For r = ViewportTopRow To d.RowCount - 1
                    If Not New Row(d, r).Visible Then Continue For
                    Dim h = CInt(d.RowSize(r))
                    If sv.RowHeader.Visible Then
                        Dim rc As New Rectangle(0, yy, x0, h)
                        Using b As New SolidBrush(headBack) : g.FillRectangle(b, rc) : End Using
                        g.DrawRectangle(headPen, rc)
                        DrawText(g, If(sv.RowHeader.AutoText = HeaderAutoText.Blank, "", CStr(r + 1)), rh.StyleAt(r, 0), rc, headFore, CellHorizontalAlignment.Center)
                    End If
                    Dim xx As Integer = x0
                    For c = ViewportLeftColumn To d.ColumnCount - 1
                        If Not New Column(d, c, c).Visible Then Continue For
                        Dim w = CInt(d.ColSize(c))
                        Dim rc As New Rectangle(xx, yy, w, h)
                        Dim st = d.StyleAt(r, c)
                        Using b As New SolidBrush(If(st.BackColor.IsEmpty, Color.White, st.BackColor)) : g.FillRectangle(b, rc) : End Using
                        g.DrawRectangle(grid, rc)
                        DrawText(g, d.TextAt(r, c), st, rc, If(st.ForeColor.IsEmpty, Color.Black, st.ForeColor), CellHorizontalAlignment.Left)
                        xx += w
                        If xx > Width Then Exit For
                    Next
                    yy += h
                    If yy > Height Then Exit For
                Next
            End Using
        End Sub

        Private Sub DrawText(ByVal g As Graphics, ByVal text As String, ByVal st As StyleInfo, ByVal rc As Rectangle, ByVal fore As Color, ByVal general As CellHorizontalAlignment)
            If String.IsNullOrEmpty(text) Then Return
            Dim h = If(st.HorizontalAlignment = CellHorizontalAlignment.General, general, st.HorizontalAlignment)
            Dim flags = TextFormatFlags.SingleLine Or TextFormatFlags.EndEllipsis Or TextFormatFlags.NoPrefix
            flags = flags Or If(h = CellHorizontalAlignment.Center, TextFormatFlags.HorizontalCenter, If(h = CellHorizontalAlignment.Right, TextFormatFlags.Right, TextFormatFlags.Left))
            flags = flags Or If(st.VerticalAlignment = CellVerticalAlignment.Top, TextFormatFlags.Top, If(st.VerticalAlignment = CellVerticalAlignment.Bottom, TextFormatFlags.Bottom, TextFormatFlags.VerticalCenter))
            TextRenderer.DrawText(g, text, If(st.Font, Font), Rectangle.Inflate(rc, -2, 0), fore, flags)
        End Sub

    End Class

End Namespace
