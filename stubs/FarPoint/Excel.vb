' Stand-in for FarPoint Spread for Windows Forms: FpSpread.SaveExcel, written from the program's own
' call (B_PFP1). Each sheet becomes a worksheet of an .xls file written through NPOI (HSSF): the
' column header rows first when IncludeHeaders asks for them, then the cells with their values,
' spans as merged regions, column widths, row heights, fonts, colours, alignment and borders.
Imports NPOI.HSSF.UserModel
Imports NPOI.SS.UserModel
Imports NPOI.SS.Util
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model

Namespace FarPoint.Win.Spread

    Partial Public Class FpSpread

        Private Sub SaveExcelCore(ByVal fileName As String, ByVal headers As IncludeHeaders, ByRef done As Boolean)
            Dim wb As New HSSFWorkbook
            Dim styles As New Dictionary(Of String, ICellStyle)
            Dim names As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
            For Each sv In m_Sheets
                Dim name = ExcelSheetName(sv.SheetName, names)
                Dim ws = wb.CreateSheet(name)
                ' Header rows (columns) go along when asked for, shown, and holding text of their own.
                Dim withCols = (headers = IncludeHeaders.ColumnHeadersCustomOnly OrElse headers = IncludeHeaders.BothCustomOnly) AndAlso sv.ColumnHeader.Visible AndAlso sv.ColumnHeaderStore.NonEmptyRows() > 0
                Dim withRows = (headers = IncludeHeaders.RowHeadersCustomOnly OrElse headers = IncludeHeaders.BothCustomOnly) AndAlso sv.RowHeader.Visible AndAlso sv.RowHeaderStore.NonEmptyRows() > 0
                Dim r0 = If(withCols, sv.ColumnHeaderStore.RowCount, 0)
                Dim c0 = If(withRows, sv.RowHeaderStore.ColumnCount, 0)
                If withCols Then WriteArea(wb, ws, sv.ColumnHeaderStore, 0, c0, styles, False)
                If withRows Then WriteArea(wb, ws, sv.RowHeaderStore, r0, 0, styles, False)
                WriteArea(wb, ws, sv.Data, r0, c0, styles, r0 = 0 AndAlso c0 = 0)
                For c = 0 To sv.ColumnCount - 1
                    Dim ci = sv.Data.ColOf(c, False)
                    ws.SetColumnWidth(c0 + c, Math.Min(255 * 256, CInt(sv.Data.ColSize(c) * 256 / 7)))
                    If ci IsNot Nothing AndAlso Not ci.Visible Then ws.SetColumnHidden(c0 + c, True)
                Next
            Next
            ' A file that can't be written (open elsewhere, no such folder) gives False.
            Try
                Using fs As New IO.FileStream(fileName, IO.FileMode.Create, IO.FileAccess.Write)
                    wb.Write(fs)
                End Using
                done = True
            Catch ex As IO.IOException
            Catch ex As UnauthorizedAccessException
            End Try
        End Sub

        ''' <summary>Writes one area's cells from (r0, c0) of the worksheet; formulas stay formulas when
        ''' the cells keep their own addresses, else their results are written.</summary>
        Private Shared Sub WriteArea(ByVal wb As HSSFWorkbook, ByVal ws As ISheet, ByVal store As CellStore, ByVal r0 As Integer, ByVal c0 As Integer, ByVal styles As Dictionary(Of String, ICellStyle), ByVal keepFormulas As Boolean)
            For r = 0 To store.RowCount - 1
                Dim xr = If(ws.GetRow(r0 + r), ws.CreateRow(r0 + r))
                xr.HeightInPoints = store.RowSize(r) * 0.75F
                Dim ri = store.RowOf(r, False)
                If ri IsNot Nothing AndAlso Not ri.Visible Then xr.ZeroHeight = True
                For c = 0 To store.ColumnCount - 1
                    Dim st = store.StyleAt(r, c)
                    Dim d = store.CellOf(r, c, False)
                    If d Is Nothing AndAlso st.BackColor.IsEmpty AndAlso st.Border Is Nothing Then Continue For
                    Dim xc = xr.CreateCell(c0 + c)
                    xc.CellStyle = ExcelStyle(wb, st, styles)
                    Dim v = store.ValueAt(r, c)
                    If keepFormulas AndAlso d IsNot Nothing AndAlso Not String.IsNullOrEmpty(d.Formula) Then
                        xc.SetCellFormula(d.Formula.Trim().TrimStart("="c))
                        If IsNumeric(v) Then xc.SetCellValue(CDbl(v))
                    ElseIf v Is Nothing OrElse IsDBNull(v) Then
                    ElseIf TypeOf v Is Boolean Then
                        xc.SetCellValue(CBool(v))
                    ElseIf TypeOf v Is String AndAlso Not (TypeOf st.CellType Is NumberCellType AndAlso IsNumeric(v)) Then
                        xc.SetCellValue(store.TextAt(r, c))
                    ElseIf IsNumeric(v) Then
                        xc.SetCellValue(CDbl(v))
                    Else
                        xc.SetCellValue(store.TextAt(r, c))
                    End If
                Next
            Next
            For Each sp In store.Spans
                ws.AddMergedRegion(New CellRangeAddress(r0 + sp.Row, r0 + sp.Row + sp.RowCount - 1, c0 + sp.Column, c0 + sp.Column + sp.ColumnCount - 1))
            Next
        End Sub

        ''' <summary>One workbook style per distinct look (a workbook holds at most 4000).</summary>
        Private Shared Function ExcelStyle(ByVal wb As HSSFWorkbook, ByVal st As StyleInfo, ByVal styles As Dictionary(Of String, ICellStyle)) As ICellStyle
            Dim b = TryCast(st.Border, FarPoint.Win.ComplexBorder)
            Dim key = String.Join("|", If(st.Font Is Nothing, "", st.Font.OriginalFontName & st.Font.Name & st.Font.SizeInPoints & st.Font.Style.ToString()),
                st.ForeColor.ToArgb(), st.BackColor.ToArgb(), st.HorizontalAlignment, st.VerticalAlignment,
                b IsNot Nothing AndAlso b.Left IsNot Nothing, b IsNot Nothing AndAlso b.Top IsNot Nothing,
                b IsNot Nothing AndAlso b.Right IsNot Nothing, b IsNot Nothing AndAlso b.Bottom IsNot Nothing)
            Dim cs As ICellStyle = Nothing
            If styles.TryGetValue(key, cs) Then Return cs
            cs = wb.CreateCellStyle()
            Dim pal = wb.GetCustomPalette()
            Dim fnt = wb.CreateFont()
            If st.Font IsNot Nothing Then
                fnt.FontName = If(String.IsNullOrEmpty(st.Font.OriginalFontName), st.Font.Name, st.Font.OriginalFontName)
                fnt.FontHeightInPoints = st.Font.SizeInPoints
                fnt.IsBold = st.Font.Bold : fnt.IsItalic = st.Font.Italic
                If st.Font.Underline Then fnt.Underline = FontUnderlineType.Single
            End If
            If Not st.ForeColor.IsEmpty Then fnt.Color = pal.FindSimilarColor(st.ForeColor.R, st.ForeColor.G, st.ForeColor.B).Indexed
            cs.SetFont(fnt)
            If Not st.BackColor.IsEmpty AndAlso st.BackColor.A > 0 Then
                cs.FillForegroundColor = pal.FindSimilarColor(st.BackColor.R, st.BackColor.G, st.BackColor.B).Indexed
                cs.FillPattern = FillPattern.SolidForeground
            End If
            Select Case st.HorizontalAlignment
                Case CellHorizontalAlignment.Left : cs.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Left
                Case CellHorizontalAlignment.Center : cs.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Center
                Case CellHorizontalAlignment.Right : cs.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Right
            End Select
            Select Case st.VerticalAlignment
                Case CellVerticalAlignment.Top : cs.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Top
                Case CellVerticalAlignment.Bottom : cs.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Bottom
                Case Else : cs.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.Center
            End Select
            If b IsNot Nothing Then
                If b.Left IsNot Nothing Then cs.BorderLeft = NPOI.SS.UserModel.BorderStyle.Thin
                If b.Top IsNot Nothing Then cs.BorderTop = NPOI.SS.UserModel.BorderStyle.Thin
                If b.Right IsNot Nothing Then cs.BorderRight = NPOI.SS.UserModel.BorderStyle.Thin
                If b.Bottom IsNot Nothing Then cs.BorderBottom = NPOI.SS.UserModel.BorderStyle.Thin
            End If
            styles(key) = cs
            Return cs
        End Function

        ''' <summary>A worksheet name Excel accepts: no []:*?/\, at most 31 characters, unique.</summary>
        Private Shared Function ExcelSheetName(ByVal name As String, ByVal used As HashSet(Of String)) As String
            Dim n = If(String.IsNullOrEmpty(name), "Sheet", name)
            For Each ch In "[]:*?/\"
                n = n.Replace(ch, "_"c)
            Next
            If n.Length > 31 Then n = n.Substring(0, 31)
            Dim baseName = n, i = 1
            While used.Contains(n)
                i += 1
                n = Strings.Left(baseName, 31 - CStr(i).Length - 1) & "_" & i
            End While
            used.Add(n)
            Return n
        End Function

    End Class

End Namespace
