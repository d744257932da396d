' Fills the active sheet of vS1 with the rows a stored procedure returns, one sheet row per
' record, starting at the template row pROW, and then lays out the blocks around them.
' DATA_SEARCH01 turns the filter controls into procedure arguments and copies the template row for
' each record. It colours numeric cells by sign, shades the subtotal rows marked by the SEL
' column, and groups rows into blocks of 59 so that column 1 merges stay inside one block. After
' the data it pads the last block with filler rows, can draw a 13-row panel from the third result
' table, adds a vertical caption in column 1 and resets all row heights. Layout is suspended for
' the whole run and resumed on the empty, success and exception exits, and ProgressBar1 and
' PanelP11 are visible only while the method runs.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread.CellType
Imports SpreadAction = FarPoint.Win.Spread.Action
Imports FarPoint.Win

Partial Public Class P_RPT_PROFIT_LOSS
    Inherits Calvenex.B_PFP1

    ''' <summary>
    ''' Returns True once the sheet is filled. Returns False when the first result table is empty or
    ''' an exception is caught. Every sheet row is addressed relative to pROW, the template row that
    ''' the first record overwrites and that each later record copies its formatting from. Header
    ''' rows above pROW are read and written at fixed positions: column labels in row 17 and a
    ''' caption cell at column 1, row 16.
    ''' </summary>
    Private Function DATA_SEARCH01() As Boolean

        Try
            Dim DR1 As DataRow = Nothing

            Dim I, I2, I3 As Integer

            I = 0

            ' SuspendLayout stops the control from redrawing while thousands of cells change. Each
            ' Return and the Catch block call ResumeLayout(True), so any new exit path must also
            ' call it, or the grid stays frozen.
            vS1.SuspendLayout()
            ProgressBar1.Visible = True
            PanelP11.Visible = True

            Dim J, K, ROW1, CNT As Integer
            Dim MM1 As String

            J = 0
            K = 0
            ' ROW1 is the first sheet row of the current 59-row block, and CNT counts the blocks
            ' already closed. Their parity decides whether column 1 text in a block gets a
            ' trailing space.
            ROW1 = pROW
            CNT = 0
            MM1 = ""

            ' The template row is set to the text cell type before anything is copied from it, so
            ' every copied record row holds setData values as text.
            vS1.ActiveSheet.Cells(pROW, 0, pROW, vS1.ActiveSheet.ColumnCount - 1).CellType = TextCellType1

            ' The ComplexBorder constructors below take their sides in left, top, right, bottom
            ' order, so the variable names do not describe the sides. For example, borderTop has a
            ' black 2-pixel left and bottom and a gray right. Only the gray 1-pixel side and the
            ' black 2-pixel side appear in borders that are applied.
            Dim borderSide As ComplexBorderSide = New ComplexBorderSide(Color.White, 1I, System.Drawing.Drawing2D.DashStyle.Solid)
            Dim borderSide2 As ComplexBorderSide = New ComplexBorderSide(Color.Gray, 1I, System.Drawing.Drawing2D.DashStyle.Solid)
            Dim borderSide3 As ComplexBorderSide = New ComplexBorderSide(Color.Black, 2I, System.Drawing.Drawing2D.DashStyle.Solid)
            Dim borderTop As ComplexBorder = New ComplexBorder(borderSide3, Nothing, borderSide2, borderSide3)
            Dim borderTopBottom As ComplexBorder = New ComplexBorder(Nothing, Nothing, borderSide3, borderSide3)
            Dim borderAll As ComplexBorder = New ComplexBorder(borderSide2, borderSide2, borderSide2, borderSide2)
            Dim borderThin As ComplexBorder = New ComplexBorder(borderSide2, borderSide2, Nothing, borderSide2)
            Dim borderLeft As ComplexBorder = New ComplexBorder(Nothing, Nothing, borderSide2, Nothing)
            Dim borderTopRight As ComplexBorder = New ComplexBorder(Nothing, Nothing, Nothing, borderSide2)
            Dim borderBottomRight As ComplexBorder = New ComplexBorder(borderSide2, Nothing, Nothing, borderSide2)
            Dim borderTopLeft As ComplexBorder = New ComplexBorder(Nothing, Nothing, borderSide2, borderSide2)
            Dim borderBottomLeft As ComplexBorder = New ComplexBorder(Nothing, borderSide2, borderSide2, Nothing)

            ' The sheet number is stored 1-based, so the first sheet gives 1 and the second gives
            ' 2.
            xSUB_GUBUN = vS1.ActiveSheetIndex + 1

            ' MM1 is passed to the procedure as a filter. It is "" when both check items are set,
            ' "1" when only item 0 is set, "2" when only item 1 is set, and it stays "" when
            ' neither is set, the same as when both are.
            If OBJPSEL_CHK(0) = True And OBJPSEL_CHK(1) = True Then
                MM1 = ""
            ElseIf OBJPSEL_CHK(0) = True Then
                MM1 = "1"
            ElseIf OBJPSEL_CHK(1) = True Then
                MM1 = "2"
            End If

            ' Writes the period-total caption into column 1, row 16 to match the period type
            ' chosen in objChk (month, quarter, half-year or year total, each followed by a year
            ' total on a second line). Any other SelectIndex leaves the caption as it was.
            If objChk.SelectIndex = 1 Then
                setData(vS1, 1, 16, "월계" & ControlChars.CrLf & "년계", "")
            ElseIf objChk.SelectIndex = 2 Then
                setData(vS1, 1, 16, "분기계" & ControlChars.CrLf & "년계", "")
            ElseIf objChk.SelectIndex = 3 Then
                setData(vS1, 1, 16, "반기계" & ControlChars.CrLf & "년계", "")
            ElseIf objChk.SelectIndex = 4 Then
                setData(vS1, 1, 16, "년계", "")
            End If

            ' Arguments in order: the period type, characters 1–4 and 6–7 of the objYEAR text
            ' (year and month from text of the form yyyy-mm), the MM1 filter, the objPOTCD code, a
            ' constant "1" and the objJSEL selection. The result set is read later as Tables(0),
            ' the record rows, and Tables(2), the panel values.
            DS01 = M_G_DB.PrcDS(XPROCEDURE, cn, objChk.SelectIndex, Mid(objYEAR.cboText.Text, 1, 4), Mid(objYEAR.cboText.Text, 6, 2), MM1, objPOTCD.Code _
                                    , "1", objJSEL.SelectedValue)

            ' With no records the method clears the busy indicators and resumes layout before the
            ' message box, so the grid is usable while the message shows. It still calls
            ' HEADER_SETTING and then returns False without touching the data rows.
            If DS01.Tables(0).Rows.Count = 0 Then
                ProgressBar1.Visible = False
                PanelP11.Visible = False
                vS1.ResumeLayout(True)

                MsgBoxEx("[조건]을 만족하는 [자료]가 없습니다.")
                HEADER_SETTING("")
                Return False
            End If

            ' The PRG_SET setup for prg runs only for more than 10000 records, counted with the
            ' extra 1. For example, 9999 records give 10000 and skip it.
            Dsu01 = DS01.Tables(0).Rows.Count + 1
            If Dsu01 > 10000 Then M_L_CTRL.PRG_SET(prg, Me, Dsu01)

            ProgressBar1.Maximum = DS01.Tables(0).Rows.Count + 1

            ' J is the sheet row being written. After the loop it equals pROW plus the record
            ' count, the first row below the data.
            J = pROW

            K = DS01.Tables(0).Columns.IndexOf("SEL")

            ' The template row is cleared of data (dataOnly True) but keeps its formatting, and
            ' its background is reset to white, so the first record starts from blank cells.
            Me.vS1.ActiveSheet.ClearRange(J, 0, 1, Me.vS1.ActiveSheet.ColumnCount, True)

            vS1.Sheets(vS1.ActiveSheetIndex).Cells(J, 0, J, vS1.ActiveSheet.ColumnCount - 1).BackColor = Color.FromArgb(255, 255, 255)

            ' Column 1 merges any run of equal adjacent values. Column 2 merges only inside ranges
            ' already merged in column 1, so column 2 groups never cross a column 1 group.
            vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(1, FarPoint.Win.Spread.Model.MergePolicy.Always)
            vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(2, FarPoint.Win.Spread.Model.MergePolicy.Restricted)

            For Each DR1 In DS01.Tables(0).Rows


                PRG_VALUE(prg, J - pROW + 1)
                ' Value may not exceed Maximum. Maximum is rows + 1 and J starts at pROW, so the
                ' record index J - pROW is used and the check keeps Value within Maximum.
                If Me.ProgressBar1.Maximum > J - pROW Then
                    Me.ProgressBar1.Value = J - pROW + 1
                End If

                ' Each record after the first gets a new row inserted at J. The template row is
                ' copied with formatting (dataOnly False) and then its data is cleared, so the new
                ' row takes the template's cell types, borders and colours but none of the first
                ' record's values.
                If J > pROW Then
                    vS1.ActiveSheet.AddRows(J, 1)
                    vS1.ActiveSheet.SetRowHeight(J, RHEIGHT)
                    vS1.ActiveSheet.CopyRange(pROW, 0, J, 0, 1, vS1.ActiveSheet.ColumnCount, False)
                    vS1.ActiveSheet.ClearRange(J, 0, 1, vS1.ActiveSheet.ColumnCount, True)
                End If


                ' Column 0 is never written from the data. Columns 1 to the last column are filled
                ' from the result row starting just after SEL.
                For I = 1 To Me.vS1.ActiveSheet.ColumnCount - 1

                    ' Cell rules: blank text becomes a single space. Negative numbers are red and
                    ' positive numbers blue. Columns whose row-17 header contains "%" keep the raw
                    ' trimmed value, and other columns are formatted "#,##0", so -1234.6 shows as
                    ' "-1,235". Zero is black. Non-numeric text is written trimmed in black.
                    If Trim(DR1(I + K)) = "" Then
                        setData(vS1, I, J, " ", "")
                    ElseIf IsNumeric(DR1(I + K)) Then
                        If DR1(I + K) < 0 Then
                            If InStr(getData(vS1, I, 17), "%") > 0 Then
                                setData(vS1, I, J, Trim(DR1(I + K)), "")
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(J, I, J, I).ForeColor = Color.Red
                            Else
                                setData(vS1, I, J, Format(CDbl(Trim(DR1(I + K))), "#,##0"), "")
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(J, I, J, I).ForeColor = Color.Red
                            End If
                        ElseIf DR1(I + K) > 0 Then
                            If InStr(getData(vS1, I, 17), "%") > 0 Then
                                setData(vS1, I, J, Trim(DR1(I + K)), "")
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(J, I, J, I).ForeColor = Color.Blue
                            Else
                                setData(vS1, I, J, Format(CDbl(Trim(DR1(I + K))), "#,##0"), "")
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(J, I, J, I).ForeColor = Color.Blue
                            End If
                        Else
                            ' A zero on a row whose SEL is 1 is not written, so that cell keeps
                            ' the blank left by the earlier clear. Zeros on other rows are written
                            ' as the trimmed value.
                            If Not (DR1(I + K) = 0 And DR1("SEL") = 1) Then
                                setData(vS1, I, J, Trim(DR1(I + K)), "")
                            End If
                            vS1.Sheets(vS1.ActiveSheetIndex).Cells(J, I, J, I).ForeColor = Color.Black
                        End If

                    Else
                        setData(vS1, I, J, Trim(DR1(I + K)), "")
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(J, I, J, I).ForeColor = Color.Black
                    End If

                Next

                ' The subtotal label column depends on the sheet. On sheet 0, SEL 4 labels column
                ' 2 and SEL 6 labels column 1. On other sheets, SEL 4 labels column 1 and SEL 6
                ' labels column 0.
                Dim COL_IDX1, COL_IDX2 As Integer

                COL_IDX1 = 0
                COL_IDX2 = 0

                If vS1.ActiveSheetIndex = 0 Then
                    COL_IDX1 = 2
                    COL_IDX2 = 1
                Else
                    COL_IDX1 = 1
                End If

                ' Rows with SEL 4 or 6 are subtotal rows. They are shaded from the label column to
                ' the last column, and the label cell is centered and set to column 1's text plus
                ' "계" (total). On sheet 0, a SEL 4 row whose column 1 reads "A" gets "A계" in
                ' column 2.
                If Trim(DR1("SEL")) = "4" Then

                    If vS1.ActiveSheetIndex = 0 Then
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(J, COL_IDX1, J, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT3_TMS
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(J, COL_IDX1, J, COL_IDX1).HorizontalAlignment = CellHorizontalAlignment.Center
                        setData(vS1, COL_IDX1, J, getData(vS1, 1, J) & "계", "")
                    Else
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(J, COL_IDX1, J, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT3_TMS
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(J, COL_IDX1, J, COL_IDX1).HorizontalAlignment = CellHorizontalAlignment.Center
                        setData(vS1, COL_IDX1, J, getData(vS1, 1, J) & "계", "")
                    End If

                ElseIf Trim(DR1("SEL")) = "6" Then

                    vS1.Sheets(vS1.ActiveSheetIndex).Cells(J, COL_IDX2, J, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT3_TMS
                    vS1.Sheets(vS1.ActiveSheetIndex).Cells(J, COL_IDX2, J, COL_IDX2).HorizontalAlignment = CellHorizontalAlignment.Center
                    setData(vS1, COL_IDX2, J, getData(vS1, 1, J) & "계", "")

                End If

                Trim(DR1(K + 1))

                ' A 59-row block closes on each 59th record (J - pROW = 58, 117, …). For blocks
                ' with even CNT, every column 1 value from ROW1 to J gets a trailing space, and
                ' odd blocks keep their text. Adjacent blocks then never hold equal column 1 text
                ' at the boundary, so the Always merge on column 1 cannot join rows across two
                ' blocks.
                If J > pROW And (J - pROW + 1) Mod 59 = 0 Then

                    Dim xSpace As String
                    xSpace = ""

                    If CNT Mod 2 = 0 Then
                        xSpace = " "
                        For I2 = ROW1 To J
                            setData(vS1, 1, I2, getData(vS1, 1, I2) & xSpace, "")
                        Next
                    Else
                        For I2 = ROW1 To J
                            setData(vS1, 1, I2, getData(vS1, 1, I2), "")
                        Next

                    End If
                    ' The next block starts on the row after this one. CNT advances so the next
                    ' block takes the other parity.
                    ROW1 = J + 1
                    CNT = CNT + 1

                End If
                J = J + 1
            Next

            Dim I4 As Integer
            Dim xSpace2 As String

            ' Applies the same space alternation to the last, partial block, rows ROW1 to J - 1.
            ' For 70 records, the first block (CNT 0) closes in the loop with spaces added, and
            ' rows 59 to 69 after pROW form the second block (CNT 1), whose text stays unchanged.
            If J > pROW Then

                xSpace2 = ""

                If CNT Mod 2 = 0 Then
                    xSpace2 = " "
                    For I4 = ROW1 To J - 1
                        setData(vS1, 1, I4, getData(vS1, 1, I4) & xSpace2, "")
                    Next
                Else
                    For I4 = ROW1 To J - 1
                        setData(vS1, 1, I4, getData(vS1, 1, I4), "")
                    Next
                End If
                ROW1 = J + 1
                CNT = CNT + 1
            End If

            ' These borders go on the sheet's current last row at columns 17, 18, 26, 27, 32 and
            ' 33. This runs before filler rows are inserted, so the row styled is the one that was
            ' last before padding.
            vS1.Sheets(vS1.ActiveSheetIndex).Cells(Me.vS1.ActiveSheet.RowCount - 1, 17, vS1.ActiveSheet.RowCount - 1, 17).Border = borderTop
            vS1.Sheets(vS1.ActiveSheetIndex).Cells(Me.vS1.ActiveSheet.RowCount - 1, 18, vS1.ActiveSheet.RowCount - 1, 18).Border = borderTopBottom
            vS1.Sheets(vS1.ActiveSheetIndex).Cells(Me.vS1.ActiveSheet.RowCount - 1, 26, vS1.ActiveSheet.RowCount - 1, 26).Border = borderTop
            vS1.Sheets(vS1.ActiveSheetIndex).Cells(Me.vS1.ActiveSheet.RowCount - 1, 27, vS1.ActiveSheet.RowCount - 1, 27).Border = borderTopBottom
            vS1.Sheets(vS1.ActiveSheetIndex).Cells(Me.vS1.ActiveSheet.RowCount - 1, 32, vS1.ActiveSheet.RowCount - 1, 32).Border = borderTop
            vS1.Sheets(vS1.ActiveSheetIndex).Cells(Me.vS1.ActiveSheet.RowCount - 1, 33, vS1.ActiveSheet.RowCount - 1, 33).Border = borderTopBottom

            ' The last block is padded with filler rows up to the end of its 59 rows. For example,
            ' 40 data rows get 19 filler rows, inserted at J.
            Me.vS1.ActiveSheet.AddRows(J, (59 - ((J - pROW) Mod 59)) Mod 59)

            Dim COL1 As Integer

            ' COL1 + 7 is column 33, the right edge of the layout, and the panel below uses
            ' columns COL1 + 4 to COL1 + 7, that is 30 to 33.
            COL1 = 26

            ' Draws the right-edge line on column 33 for the filler rows. The sheet's new last row
            ' gets borders from column 1 to 33 as the closing line, with separate corner borders
            ' on columns 2 and 33.
            vS1.Sheets(vS1.ActiveSheetIndex).Cells(J, COL1 + 7, Me.vS1.ActiveSheet.RowCount - 1, COL1 + 7).Border = borderLeft
            vS1.Sheets(vS1.ActiveSheetIndex).Cells(Me.vS1.ActiveSheet.RowCount - 1, 1, vS1.ActiveSheet.RowCount - 1, COL1 + 7).Border = borderTopRight

            vS1.Sheets(vS1.ActiveSheetIndex).Cells(Me.vS1.ActiveSheet.RowCount - 1, 2, vS1.ActiveSheet.RowCount - 1, 2).Border = borderBottomRight
            vS1.Sheets(vS1.ActiveSheetIndex).Cells(Me.vS1.ActiveSheet.RowCount - 1, COL1 + 7, vS1.ActiveSheet.RowCount - 1, COL1 + 7).Border = borderTopLeft

            ' The filler rows get a small font and left/center alignment from column 2 onward. The
            ' panel and caption written next use these rows.
            vS1.ActiveSheet.Cells(J, 2, Me.vS1.ActiveSheet.RowCount - 1, vS1.ActiveSheet.ColumnCount - 1).Font = New Font("굴림", 5.5)
            vS1.ActiveSheet.Cells(J, 2, Me.vS1.ActiveSheet.RowCount - 1, vS1.ActiveSheet.ColumnCount - 1).HorizontalAlignment = CellHorizontalAlignment.Left
            vS1.ActiveSheet.Cells(J, 2, Me.vS1.ActiveSheet.RowCount - 1, vS1.ActiveSheet.ColumnCount - 1).VerticalAlignment = CellVerticalAlignment.Center

            ' The extra panel appears only on the first sheet, when no objPOTCD code is set and
            ' both OBJPSEL_CHK items are checked, which is also the case that sends MM1 as "". The
            ' CopyRange copies the full width of row J + 1 onto row J + 13 with formatting.
            If vS1.ActiveSheetIndex = 0 And objPOTCD.Code = "" And (OBJPSEL_CHK(0) = True And OBJPSEL_CHK(1) = True) Then

                vS1.ActiveSheet.CopyRange(J + 1, 0, J + 13, 0, 1, vS1.ActiveSheet.ColumnCount, False)

                ' Tables(2) holds the panel values. Each of its rows writes the same 13 cells, so
                ' with several rows the last one wins.
                If DS01.Tables(2).Rows.Count <> 0 Then

                    ' With or without a selection in objJSEL, the panel lies in the filler rows,
                    ' J to J + 12.
                    If objJSEL.SelectedValue <> "" Then

                        For Each DR1 In DS01.Tables(2).Rows

                            ' Labels go into column 30 (spanned over 30–31) on rows J to J + 12.
                            ' The matching amounts go into column 32 on the same rows.
                            setData(vS1, COL1 + 4, (J - 1) + 1, "기계증설비", "")
                            setData(vS1, COL1 + 4, (J - 1) + 2, "설비증설비", "")
                            setData(vS1, COL1 + 4, (J - 1) + 3, "건축증설비", "")
                            setData(vS1, COL1 + 4, (J - 1) + 4, "토지증설비", "")
                            setData(vS1, COL1 + 4, (J - 1) + 5, "기타증설비", "")
                            setData(vS1, COL1 + 4, (J - 1) + 6, "계", "")
                            setData(vS1, COL1 + 4, (J - 1) + 7, "기잔액", "")
                            setData(vS1, COL1 + 4, (J - 1) + 8, "증감액", "")
                            setData(vS1, COL1 + 4, (J - 1) + 9, "기본사송금액", "")
                            setData(vS1, COL1 + 4, (J - 1) + 10, "정기.보통.시재잔액", "")
                            setData(vS1, COL1 + 4, (J - 1) + 11, "정기예금잔액", "")
                            setData(vS1, COL1 + 4, (J - 1) + 12, "보통예금잔액", "")
                            setData(vS1, COL1 + 4, (J - 1) + 13, "시재보관잔액", "")

                            ' Each amount uses the same sign rule as the data rows: positive is
                            ' blue and negative red, both formatted "#,##0" (1234567 gives
                            ' "1,234,567"). A zero amount is not written, so its cell stays empty.
                            If DR1("MACHINE_EXTENSION") > 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells((J - 1) + 1, (COL1 + 4 + 2), (J - 1) + 1, (COL1 + 4 + 2)).ForeColor = Color.Blue
                                setData(vS1, COL1 + 4 + 2, (J - 1) + 1, Format(DR1("MACHINE_EXTENSION"), "#,##0"), "")
                            ElseIf DR1("MACHINE_EXTENSION") < 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells((J - 1) + 1, (COL1 + 4 + 2), (J - 1) + 1, (COL1 + 4 + 2)).ForeColor = Color.Red
                                setData(vS1, COL1 + 4 + 2, (J - 1) + 1, Format(DR1("MACHINE_EXTENSION"), "#,##0"), "")
                            End If

                            If DR1("SULBI_EXTENSION") > 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells((J - 1) + 2, (COL1 + 4 + 2), (J - 1) + 2, (COL1 + 4 + 2)).ForeColor = Color.Blue
                                setData(vS1, COL1 + 4 + 2, (J - 1) + 2, Format(DR1("SULBI_EXTENSION"), "#,##0"), "")
                            ElseIf DR1("SULBI_EXTENSION") < 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells((J - 1) + 2, (COL1 + 4 + 2), (J - 1) + 2, (COL1 + 4 + 2)).ForeColor = Color.Red
                                setData(vS1, COL1 + 4 + 2, (J - 1) + 2, Format(DR1("SULBI_EXTENSION"), "#,##0"), "")
                            End If

                            If DR1("ARCHITECTURE_EXTENSION") > 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells((J - 1) + 3, (COL1 + 4 + 2), (J - 1) + 3, (COL1 + 4 + 2)).ForeColor = Color.Blue
                                setData(vS1, COL1 + 4 + 2, (J - 1) + 3, Format(DR1("ARCHITECTURE_EXTENSION"), "#,##0"), "")
                            ElseIf DR1("ARCHITECTURE_EXTENSION") < 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells((J - 1) + 3, (COL1 + 4 + 2), (J - 1) + 3, (COL1 + 4 + 2)).ForeColor = Color.Red
                                setData(vS1, COL1 + 4 + 2, (J - 1) + 3, Format(DR1("ARCHITECTURE_EXTENSION"), "#,##0"), "")
                            End If

                            If DR1("LAND_EXTENSION") > 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells((J - 1) + 4, (COL1 + 4 + 2), (J - 1) + 4, (COL1 + 4 + 2)).ForeColor = Color.Blue
                                setData(vS1, COL1 + 4 + 2, (J - 1) + 4, Format(DR1("LAND_EXTENSION"), "#,##0"), "")
                            ElseIf DR1("LAND_EXTENSION") < 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells((J - 1) + 4, (COL1 + 4 + 2), (J - 1) + 4, (COL1 + 4 + 2)).ForeColor = Color.Red
                                setData(vS1, COL1 + 4 + 2, (J - 1) + 4, Format(DR1("LAND_EXTENSION"), "#,##0"), "")
                            End If

                            If DR1("ETC_EXTENSION") > 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells((J - 1) + 5, (COL1 + 4 + 2), (J - 1) + 5, (COL1 + 4 + 2)).ForeColor = Color.Blue
                                setData(vS1, COL1 + 4 + 2, (J - 1) + 5, Format(DR1("ETC_EXTENSION"), "#,##0"), "")
                            ElseIf DR1("ETC_EXTENSION") < 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells((J - 1) + 5, (COL1 + 4 + 2), (J - 1) + 5, (COL1 + 4 + 2)).ForeColor = Color.Red
                                setData(vS1, COL1 + 4 + 2, (J - 1) + 5, Format(DR1("ETC_EXTENSION"), "#,##0"), "")
                            End If

                            If DR1("TOTAL_EXTENSION") > 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells((J - 1) + 6, (COL1 + 4 + 2), (J - 1) + 6, (COL1 + 4 + 2)).ForeColor = Color.Blue
                                setData(vS1, COL1 + 4 + 2, (J - 1) + 6, Format(DR1("TOTAL_EXTENSION"), "#,##0"), "")
                            ElseIf DR1("TOTAL_EXTENSION") < 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells((J - 1) + 6, (COL1 + 4 + 2), (J - 1) + 6, (COL1 + 4 + 2)).ForeColor = Color.Red
                                setData(vS1, COL1 + 4 + 2, (J - 1) + 6, Format(DR1("TOTAL_EXTENSION"), "#,##0"), "")
                            End If

                            If DR1("BALANCE_AMT") > 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells((J - 1) + 7, (COL1 + 4 + 2), (J - 1) + 7, (COL1 + 4 + 2)).ForeColor = Color.Blue
                                setData(vS1, COL1 + 4 + 2, (J - 1) + 7, Format(DR1("BALANCE_AMT"), "#,##0"), "")
                            ElseIf DR1("BALANCE_AMT") < 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells((J - 1) + 7, (COL1 + 4 + 2), (J - 1) + 7, (COL1 + 4 + 2)).ForeColor = Color.Red
                                setData(vS1, COL1 + 4 + 2, (J - 1) + 7, Format(DR1("BALANCE_AMT"), "#,##0"), "")
                            End If

                            If DR1("IN_DECREASE_AMT") > 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells((J - 1) + 8, (COL1 + 4 + 2), (J - 1) + 8, (COL1 + 4 + 2)).ForeColor = Color.Blue
                                setData(vS1, COL1 + 4 + 2, (J - 1) + 8, Format(DR1("IN_DECREASE_AMT"), "#,##0"), "")
                            ElseIf DR1("IN_DECREASE_AMT") < 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells((J - 1) + 8, (COL1 + 4 + 2), (J - 1) + 8, (COL1 + 4 + 2)).ForeColor = Color.Red
                                setData(vS1, COL1 + 4 + 2, (J - 1) + 8, Format(DR1("IN_DECREASE_AMT"), "#,##0"), "")
                            End If

                            If DR1("PURCHASE_AMT") > 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells((J - 1) + 9, (COL1 + 4 + 2), (J - 1) + 9, (COL1 + 4 + 2)).ForeColor = Color.Blue
                                setData(vS1, COL1 + 4 + 2, (J - 1) + 9, Format(DR1("PURCHASE_AMT"), "#,##0"), "")
                            ElseIf DR1("PURCHASE_AMT") < 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells((J - 1) + 9, (COL1 + 4 + 2), (J - 1) + 9, (COL1 + 4 + 2)).ForeColor = Color.Red
                                setData(vS1, COL1 + 4 + 2, (J - 1) + 9, Format(DR1("PURCHASE_AMT"), "#,##0"), "")
                            End If

                            If DR1("TOTAL_DEPOSIT_AMT") > 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells((J - 1) + 10, (COL1 + 4 + 2), (J - 1) + 10, (COL1 + 4 + 2)).ForeColor = Color.Blue
                                setData(vS1, COL1 + 4 + 2, (J - 1) + 10, Format(DR1("TOTAL_DEPOSIT_AMT"), "#,##0"), "")
                            ElseIf DR1("TOTAL_DEPOSIT_AMT") < 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells((J - 1) + 10, (COL1 + 4 + 2), (J - 1) + 10, (COL1 + 4 + 2)).ForeColor = Color.Red
                                setData(vS1, COL1 + 4 + 2, (J - 1) + 10, Format(DR1("TOTAL_DEPOSIT_AMT"), "#,##0"), "")
                            End If

                            If DR1("BALANCE_TIME_DEPOSIT_AMT") > 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells((J - 1) + 11, (COL1 + 4 + 2), (J - 1) + 11, (COL1 + 4 + 2)).ForeColor = Color.Blue
                                setData(vS1, COL1 + 4 + 2, (J - 1) + 11, Format(DR1("BALANCE_TIME_DEPOSIT_AMT"), "#,##0"), "")
                            ElseIf DR1("BALANCE_TIME_DEPOSIT_AMT") < 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells((J - 1) + 11, (COL1 + 4 + 2), (J - 1) + 11, (COL1 + 4 + 2)).ForeColor = Color.Red
                                setData(vS1, COL1 + 4 + 2, (J - 1) + 11, Format(DR1("BALANCE_TIME_DEPOSIT_AMT"), "#,##0"), "")
                            End If

                            If DR1("BALANCE_ORDINARY_DEPOSIT_AMT") > 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells((J - 1) + 12, (COL1 + 4 + 2), (J - 1) + 12, (COL1 + 4 + 2)).ForeColor = Color.Blue
                                setData(vS1, COL1 + 4 + 2, (J - 1) + 12, Format(DR1("BALANCE_ORDINARY_DEPOSIT_AMT"), "#,##0"), "")
                            ElseIf DR1("BALANCE_ORDINARY_DEPOSIT_AMT") < 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells((J - 1) + 12, (COL1 + 4 + 2), (J - 1) + 12, (COL1 + 4 + 2)).ForeColor = Color.Red
                                setData(vS1, COL1 + 4 + 2, (J - 1) + 12, Format(DR1("BALANCE_ORDINARY_DEPOSIT_AMT"), "#,##0"), "")
                            End If

                            If DR1("CASH_AMT") > 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells((J - 1) + 13, (COL1 + 4 + 2), (J - 1) + 13, (COL1 + 4 + 2)).ForeColor = Color.Blue
                                setData(vS1, COL1 + 4 + 2, (J - 1) + 13, Format(DR1("CASH_AMT"), "#,##0"), "")
                            ElseIf DR1("CASH_AMT") < 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells((J - 1) + 13, (COL1 + 4 + 2), (J - 1) + 13, (COL1 + 4 + 2)).ForeColor = Color.Red
                                setData(vS1, COL1 + 4 + 2, (J - 1) + 13, Format(DR1("CASH_AMT"), "#,##0"), "")
                            End If

                        Next

                        ' A gray grid surrounds the 13 panel rows over columns 30–33, and the row
                        ' just below gets a bottom-left border on column 33 to close the box.
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells((J - 1) + 1, (COL1 + 4), (J - 1) + 13, (COL1 + 4 + 3)).Border = borderAll
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells((J - 1) + 13 + 1, (COL1 + 4 + 3), (J - 1) + 13 + 1, (COL1 + 4 + 3)).Border = borderBottomLeft

                        ' Each label cell spans two columns so the longer labels fit beside the
                        ' amount in column 32.
                        vS1.ActiveSheet.Cells((J - 1) + 1, COL1 + 4).ColumnSpan = 2
                        vS1.ActiveSheet.Cells((J - 1) + 2, COL1 + 4).ColumnSpan = 2
                        vS1.ActiveSheet.Cells((J - 1) + 3, COL1 + 4).ColumnSpan = 2
                        vS1.ActiveSheet.Cells((J - 1) + 4, COL1 + 4).ColumnSpan = 2
                        vS1.ActiveSheet.Cells((J - 1) + 5, COL1 + 4).ColumnSpan = 2
                        vS1.ActiveSheet.Cells((J - 1) + 6, COL1 + 4).ColumnSpan = 2
                        vS1.ActiveSheet.Cells((J - 1) + 7, COL1 + 4).ColumnSpan = 2
                        vS1.ActiveSheet.Cells((J - 1) + 8, COL1 + 4).ColumnSpan = 2
                        vS1.ActiveSheet.Cells((J - 1) + 9, COL1 + 4).ColumnSpan = 2
                        vS1.ActiveSheet.Cells((J - 1) + 10, COL1 + 4).ColumnSpan = 2
                        vS1.ActiveSheet.Cells((J - 1) + 11, COL1 + 4).ColumnSpan = 2
                        vS1.ActiveSheet.Cells((J - 1) + 12, COL1 + 4).ColumnSpan = 2
                        vS1.ActiveSheet.Cells((J - 1) + 13, COL1 + 4).ColumnSpan = 2

                        ' The panel uses the same small font as the filler rows, centered labels
                        ' and right-aligned amounts in columns 32–33.
                        vS1.ActiveSheet.Cells((J - 1) + 1, COL1 + 4, (J - 1) + 13, (COL1 + 4 + 3)).CellPadding.Top = 0
                        vS1.ActiveSheet.Cells((J - 1) + 1, COL1 + 4, (J - 1) + 13, (COL1 + 4 + 3)).Font = New Font("굴림", 5.5)
                        vS1.ActiveSheet.Cells((J - 1) + 1, COL1 + 4, (J - 1) + 13, COL1 + 4).HorizontalAlignment = CellHorizontalAlignment.Center
                        vS1.ActiveSheet.Cells((J - 1) + 1, (COL1 + 4 + 2), (J - 1) + 13, (COL1 + 4 + 3)).HorizontalAlignment = CellHorizontalAlignment.Right
                        vS1.ActiveSheet.Cells((J - 1) + 1, COL1 + 4, (J - 1) + 13, (COL1 + 4 + 3)).VerticalAlignment = CellVerticalAlignment.Center

                        ' The sixth row (the "계" total) and the tenth row (the combined deposit
                        ' and cash balance) are shaded to stand out from the detail lines.
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells((J - 1) + 6, (COL1 + 4), (J - 1) + 6, (COL1 + 4 + 3)).BackColor = cRPTETOT7_TMS
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells((J - 1) + 10, (COL1 + 4), (J - 1) + 10, (COL1 + 4 + 3)).BackColor = cRPTETOT7_TMS

                        ' The panel cells are set to the same text cell type as the data rows so
                        ' the formatted amounts display as written.
                        vS1.ActiveSheet.Cells((J - 1) + 1, COL1 + 4, (J - 1) + 13, (COL1 + 4 + 3)).CellType = TextCellType1
                    Else

                        ' Same panel as the branch above, written with rows counted from J
                        ' directly: label i goes to row J + i - 1 for i from 1 to 13.
                        For Each DR1 In DS01.Tables(2).Rows

                            setData(vS1, COL1 + 4, J, "기계증설비", "")
                            setData(vS1, COL1 + 4, J + 1, "설비증설비", "")
                            setData(vS1, COL1 + 4, J + 2, "건축증설비", "")
                            setData(vS1, COL1 + 4, J + 3, "토지증설비", "")
                            setData(vS1, COL1 + 4, J + 4, "기타증설비", "")
                            setData(vS1, COL1 + 4, J + 5, "계", "")
                            setData(vS1, COL1 + 4, J + 6, "기잔액", "")
                            setData(vS1, COL1 + 4, J + 7, "증감액", "")
                            setData(vS1, COL1 + 4, J + 8, "기본사송금액", "")
                            setData(vS1, COL1 + 4, J + 9, "정기.보통.시재잔액", "")
                            setData(vS1, COL1 + 4, J + 10, "정기예금잔액", "")
                            setData(vS1, COL1 + 4, J + 11, "보통예금잔액", "")
                            setData(vS1, COL1 + 4, J + 12, "시재보관잔액", "")

                            If DR1("MACHINE_EXTENSION") > 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(J, (COL1 + 4 + 2), J, (COL1 + 4 + 2)).ForeColor = Color.Blue
                                setData(vS1, COL1 + 4 + 2, J, Format(DR1("MACHINE_EXTENSION"), "#,##0"), "")
                            ElseIf DR1("MACHINE_EXTENSION") < 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(J, (COL1 + 4 + 2), J, (COL1 + 4 + 2)).ForeColor = Color.Red
                                setData(vS1, COL1 + 4 + 2, J, Format(DR1("MACHINE_EXTENSION"), "#,##0"), "")
                            End If

                            If DR1("SULBI_EXTENSION") > 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(J + 1, (COL1 + 4 + 2), J + 1, (COL1 + 4 + 2)).ForeColor = Color.Blue
                                setData(vS1, COL1 + 4 + 2, J + 1, Format(DR1("SULBI_EXTENSION"), "#,##0"), "")
                            ElseIf DR1("SULBI_EXTENSION") < 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(J + 1, (COL1 + 4 + 2), J + 1, (COL1 + 4 + 2)).ForeColor = Color.Red
                                setData(vS1, COL1 + 4 + 2, J + 1, Format(DR1("SULBI_EXTENSION"), "#,##0"), "")
                            End If

                            If DR1("ARCHITECTURE_EXTENSION") > 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(J + 2, (COL1 + 4 + 2), J + 2, (COL1 + 4 + 2)).ForeColor = Color.Blue
                                setData(vS1, COL1 + 4 + 2, J + 2, Format(DR1("ARCHITECTURE_EXTENSION"), "#,##0"), "")
                            ElseIf DR1("ARCHITECTURE_EXTENSION") < 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(J + 2, (COL1 + 4 + 2), J + 2, (COL1 + 4 + 2)).ForeColor = Color.Red
                                setData(vS1, COL1 + 4 + 2, J + 2, Format(DR1("ARCHITECTURE_EXTENSION"), "#,##0"), "")
                            End If

                            If DR1("LAND_EXTENSION") > 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(J + 3, (COL1 + 4 + 2), J + 3, (COL1 + 4 + 2)).ForeColor = Color.Blue
                                setData(vS1, COL1 + 4 + 2, J + 3, Format(DR1("LAND_EXTENSION"), "#,##0"), "")
                            ElseIf DR1("LAND_EXTENSION") < 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(J + 3, (COL1 + 4 + 2), J + 3, (COL1 + 4 + 2)).ForeColor = Color.Red
                                setData(vS1, COL1 + 4 + 2, J + 3, Format(DR1("LAND_EXTENSION"), "#,##0"), "")
                            End If

                            If DR1("ETC_EXTENSION") > 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(J + 4, (COL1 + 4 + 2), J + 4, (COL1 + 4 + 2)).ForeColor = Color.Blue
                                setData(vS1, COL1 + 4 + 2, J + 4, Format(DR1("ETC_EXTENSION"), "#,##0"), "")
                            ElseIf DR1("ETC_EXTENSION") < 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(J + 4, (COL1 + 4 + 2), J + 4, (COL1 + 4 + 2)).ForeColor = Color.Red
                                setData(vS1, COL1 + 4 + 2, J + 4, Format(DR1("ETC_EXTENSION"), "#,##0"), "")
                            End If

                            If DR1("TOTAL_EXTENSION") > 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(J + 5, (COL1 + 4 + 2), J + 5, (COL1 + 4 + 2)).ForeColor = Color.Blue
                                setData(vS1, COL1 + 4 + 2, J + 5, Format(DR1("TOTAL_EXTENSION"), "#,##0"), "")
                            ElseIf DR1("TOTAL_EXTENSION") < 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(J + 5, (COL1 + 4 + 2), J + 5, (COL1 + 4 + 2)).ForeColor = Color.Red
                                setData(vS1, COL1 + 4 + 2, J + 5, Format(DR1("TOTAL_EXTENSION"), "#,##0"), "")
                            End If

                            If DR1("BALANCE_AMT") > 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(J + 6, (COL1 + 4 + 2), J + 6, (COL1 + 4 + 2)).ForeColor = Color.Blue
                                setData(vS1, COL1 + 4 + 2, J + 6, Format(DR1("BALANCE_AMT"), "#,##0"), "")
                            ElseIf DR1("BALANCE_AMT") < 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(J + 6, (COL1 + 4 + 2), J + 6, (COL1 + 4 + 2)).ForeColor = Color.Red
                                setData(vS1, COL1 + 4 + 2, J + 6, Format(DR1("BALANCE_AMT"), "#,##0"), "")
                            End If

                            If DR1("IN_DECREASE_AMT") > 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(J + 7, (COL1 + 4 + 2), J + 7, (COL1 + 4 + 2)).ForeColor = Color.Blue
                                setData(vS1, COL1 + 4 + 2, J + 7, Format(DR1("IN_DECREASE_AMT"), "#,##0"), "")
                            ElseIf DR1("IN_DECREASE_AMT") < 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(J + 7, (COL1 + 4 + 2), J + 7, (COL1 + 4 + 2)).ForeColor = Color.Red
                                setData(vS1, COL1 + 4 + 2, J + 7, Format(DR1("IN_DECREASE_AMT"), "#,##0"), "")
                            End If

                            If DR1("PURCHASE_AMT") > 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(J + 8, (COL1 + 4 + 2), J + 8, (COL1 + 4 + 2)).ForeColor = Color.Blue
                                setData(vS1, COL1 + 4 + 2, J + 8, Format(DR1("PURCHASE_AMT"), "#,##0"), "")
                            ElseIf DR1("PURCHASE_AMT") < 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(J + 8, (COL1 + 4 + 2), J + 8, (COL1 + 4 + 2)).ForeColor = Color.Red
                                setData(vS1, COL1 + 4 + 2, J + 8, Format(DR1("PURCHASE_AMT"), "#,##0"), "")
                            End If

                            If DR1("TOTAL_DEPOSIT_AMT") > 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(J + 9, (COL1 + 4 + 2), J + 9, (COL1 + 4 + 2)).ForeColor = Color.Blue
                                setData(vS1, COL1 + 4 + 2, J + 9, Format(DR1("TOTAL_DEPOSIT_AMT"), "#,##0"), "")
                            ElseIf DR1("TOTAL_DEPOSIT_AMT") < 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(J + 9, (COL1 + 4 + 2), J + 9, (COL1 + 4 + 2)).ForeColor = Color.Red
                                setData(vS1, COL1 + 4 + 2, J + 9, Format(DR1("TOTAL_DEPOSIT_AMT"), "#,##0"), "")
                            End If

                            If DR1("BALANCE_TIME_DEPOSIT_AMT") > 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(J + 10, (COL1 + 4 + 2), J + 10, (COL1 + 4 + 2)).ForeColor = Color.Blue
                                setData(vS1, COL1 + 4 + 2, J + 10, Format(DR1("BALANCE_TIME_DEPOSIT_AMT"), "#,##0"), "")
                            ElseIf DR1("BALANCE_TIME_DEPOSIT_AMT") < 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(J + 10, (COL1 + 4 + 2), J + 10, (COL1 + 4 + 2)).ForeColor = Color.Red
                                setData(vS1, COL1 + 4 + 2, J + 10, Format(DR1("BALANCE_TIME_DEPOSIT_AMT"), "#,##0"), "")
                            End If

                            If DR1("BALANCE_ORDINARY_DEPOSIT_AMT") > 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(J + 11, (COL1 + 4 + 2), J + 11, (COL1 + 4 + 2)).ForeColor = Color.Blue
                                setData(vS1, COL1 + 4 + 2, J + 11, Format(DR1("BALANCE_ORDINARY_DEPOSIT_AMT"), "#,##0"), "")
                            ElseIf DR1("BALANCE_ORDINARY_DEPOSIT_AMT") < 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(J + 11, (COL1 + 4 + 2), J + 11, (COL1 + 4 + 2)).ForeColor = Color.Red
                                setData(vS1, COL1 + 4 + 2, J + 11, Format(DR1("BALANCE_ORDINARY_DEPOSIT_AMT"), "#,##0"), "")
                            End If

                            If DR1("CASH_AMT") > 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(J + 12, (COL1 + 4 + 2), J + 12, (COL1 + 4 + 2)).ForeColor = Color.Blue
                                setData(vS1, COL1 + 4 + 2, J + 12, Format(DR1("CASH_AMT"), "#,##0"), "")
                            ElseIf DR1("CASH_AMT") < 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(J + 12, (COL1 + 4 + 2), J + 12, (COL1 + 4 + 2)).ForeColor = Color.Red
                                setData(vS1, COL1 + 4 + 2, J + 12, Format(DR1("CASH_AMT"), "#,##0"), "")
                            End If

                        Next

                        ' The same grid, closing border, spans, font, alignment, shading and cell
                        ' type as in the branch above, for rows J to J + 12.
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(J, (COL1 + 4), J + 12, (COL1 + 4 + 3)).Border = borderAll
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(J + 12 + 1, (COL1 + 4 + 3), J + 12 + 1, (COL1 + 4 + 3)).Border = borderBottomLeft

                        vS1.ActiveSheet.Cells(J, (COL1 + 4)).ColumnSpan = 2
                        vS1.ActiveSheet.Cells(J + 1, COL1 + 4).ColumnSpan = 2
                        vS1.ActiveSheet.Cells(J + 2, COL1 + 4).ColumnSpan = 2
                        vS1.ActiveSheet.Cells(J + 3, COL1 + 4).ColumnSpan = 2
                        vS1.ActiveSheet.Cells(J + 4, COL1 + 4).ColumnSpan = 2
                        vS1.ActiveSheet.Cells(J + 5, COL1 + 4).ColumnSpan = 2
                        vS1.ActiveSheet.Cells(J + 6, COL1 + 4).ColumnSpan = 2
                        vS1.ActiveSheet.Cells(J + 7, COL1 + 4).ColumnSpan = 2
                        vS1.ActiveSheet.Cells(J + 8, COL1 + 4).ColumnSpan = 2
                        vS1.ActiveSheet.Cells(J + 9, COL1 + 4).ColumnSpan = 2
                        vS1.ActiveSheet.Cells(J + 10, COL1 + 4).ColumnSpan = 2
                        vS1.ActiveSheet.Cells(J + 11, COL1 + 4).ColumnSpan = 2
                        vS1.ActiveSheet.Cells(J + 12, COL1 + 4).ColumnSpan = 2

                        vS1.ActiveSheet.Cells(J, COL1 + 4, J + 12, (COL1 + 4 + 3)).CellPadding.Top = 0
                        vS1.ActiveSheet.Cells(J, COL1 + 4, J + 12, (COL1 + 4 + 3)).Font = New Font("굴림", 5.5)
                        vS1.ActiveSheet.Cells(J, COL1 + 4, J + 12, COL1 + 4).HorizontalAlignment = CellHorizontalAlignment.Center
                        vS1.ActiveSheet.Cells(J, (COL1 + 4 + 2), J + 12, (COL1 + 4 + 3)).HorizontalAlignment = CellHorizontalAlignment.Right
                        vS1.ActiveSheet.Cells(J, (COL1 + 4), J + 12, (COL1 + 4 + 3)).VerticalAlignment = CellVerticalAlignment.Center

                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(J + 5, (COL1 + 4), J + 5, (COL1 + 4 + 3)).BackColor = cRPTETOT7_TMS
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(J + 9, (COL1 + 4), J + 9, (COL1 + 4 + 3)).BackColor = cRPTETOT7_TMS

                        vS1.ActiveSheet.Cells(J, (COL1 + 4), J + 12, (COL1 + 4 + 3)).CellType = TextCellType1
                    End If


                End If

            End If

            ' Column 1 of the first filler row gets a vertical caption: one character per line,
            ' separated by blank lines.
            setData(vS1, 1, J, "특" & ControlChars.CrLf & ControlChars.CrLf & ControlChars.CrLf & "이" & ControlChars.CrLf & ControlChars.CrLf & ControlChars.CrLf & "사" & ControlChars.CrLf & ControlChars.CrLf & ControlChars.CrLf & "항", "")

            vS1.ActiveSheet.Cells(J, 1, J, 1).Font = New Font("굴림", 7)
            vS1.ActiveSheet.Cells(J, 1, J, 1).HorizontalAlignment = CellHorizontalAlignment.Center
            vS1.ActiveSheet.Cells(J, 1, J, 1).VerticalAlignment = CellVerticalAlignment.Center
            ' The caption spans the filler rows. It uses the same count as the AddRows padding, so
            ' 40 data rows give a span of 19.
            vS1.ActiveSheet.Cells(J, 1).RowSpan = (59 - ((J - pROW) Mod 59)) Mod 59

            vS1.Sheets(vS1.ActiveSheetIndex).Cells(J, 1, J, 1).Border = borderAll

            ' J is reused as the loop variable here, so after this loop it no longer marks the end
            ' of the data. Every row from pROW to the end of the sheet, inserted, copied and
            ' filler rows alike, gets the height RHEIGHT.
            For J = pROW To Me.vS1.ActiveSheet.RowCount - 1
                vS1.ActiveSheet.SetRowHeight(J, RHEIGHT)
            Next

            ' The header is refreshed and the busy indicators hidden before layout resumes.
            ' SPR_END(vS1) is called last, once the sheet is complete.
            HEADER_SETTING("")
            ProgressBar1.Visible = False
            PanelP11.Visible = False
            vS1.ResumeLayout(True)
            SPR_END(vS1)

            Return True

        Catch ex As Exception
            ProgressBar1.Visible = False
            PanelP11.Visible = False
            vS1.ResumeLayout(True)
            MsgLogBox(ex)
            Return False
        End Try
    End Function


End Class
