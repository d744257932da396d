' Fills the spreadsheet vS1 with a report built from the rows of one stored-procedure call. First
' it turns the form's filter controls into procedure parameters. Each returned row is then written
' to a sheet row cloned from the template row pROW. Numbers are coloured by sign. Subtotal and
' total rows are styled by their SEL code, and week separators are drawn as red borders. Column 0
' text is adjusted in blocks of mrow rows. PRC variants also get a COUNTA totals row and, except
' the COVER variants, two legend rows. The method relies on pROW, rHEIGHT and xSUB_GUBUN, which
' are set outside it. It calls HEADER_SETTING only after the sheet is filled, and it pairs
' SuspendLayout with ResumeLayout on the success path and in the Catch.
#Region "Imports"

Imports System
Imports System.Data
Imports System.Drawing
Imports System.Math
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.CalcEngine
Imports FarPoint.Win
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Imports System.Net               'IPHOSTENTRY를 사용하기 위해서는 네임스페이스 추가가 필요함
Imports System.Net.Sockets

#End Region

Partial Public Class P_RPT_PROCESSING_LIST_N_REMAINDER_DELI_2
    Inherits B_PFP1

    '=====================================================================================================
    ' 자료 SEARCH
    '=====================================================================================================
    Private Function DATA_SEARCH01() As Boolean
        ' Declared outside the loop so it still refers to the last returned row after the For Each
        ' ends; the week-separator check after the loop reads it.
        Dim row As DataRow = Nothing
        Dim i4RowCnt As Integer = 0

        ' Any exception in the body goes to the Catch, which restores the cursor, hides the
        ' progress panel, re-enables and shows vS1, resumes layout, logs the exception and returns
        ' False.
        Try
            ' The grid is disabled and the progress panel shown before the procedure call, so the
            ' user cannot edit while data loads.
            vS1.Enabled = False
            ProgressBar1.Visible = True
            PanelP11.Visible = True

            ' Running number written to column 0. It starts at 1 for the first row and grows by
            ' one each time the key column changes on a SEL "1" row.
            Dim l_cnt As Integer = 1
            ' Block size in rows. Every mrow sheet rows, column 0 text is reworked and PRC borders
            ' and labels are checked at the block boundary. DEPT variants use 49 instead of 50.
            Dim mrow As Integer = 50
            ' o is set to the row after one whose column 1 label got a trailing space; the PRC
            ' week border is skipped for that row. p holds the last row of the previous block.
            Dim o As Integer = 0
            Dim p As Integer = 0
            ' 1-based position of the current row inside its block of mrow rows. For PRC lists, a
            ' value of 1 marks a block start.
            Dim mauto As Integer = 0
            ' For PRC lists, the count kept in column 2 of each row. A week change resets it to 0
            ' and each key change adds 1, so it counts key groups inside the current week.
            Dim repeatrow As Integer = 1
            Dim repeatcol As Integer = 1
            ' Number of completed blocks. An even count makes the block's column 0 text get a
            ' trailing space, so equal texts on either side of a block boundary differ.
            Dim XNO As Integer = 0
            ' Used first as a row index while preparing the sheet, then as the first data column
            ' written in each row.
            Dim t_col As Integer = 0
            ' Index of the SEL column in the result table. Data for sheet column m is read from
            ' item m + k, so the value columns must follow SEL in the same order as the sheet.
            Dim k As Integer = 0
            Dim i As Integer = 0
            ' j is the sheet row being written. c_row is the first row of the block whose column 0
            ' text has not yet been reworked.
            Dim j As Integer = pROW
            Dim c_row As Integer = pROW
            ' Offset from SEL to the key column whose change advances l_cnt. It is chosen per
            ' report kind inside the loop.
            Dim n As Integer = 0
            ' y holds the previous row's trimmed WEEKEND and z its key value. Both start as
            ' Nothing, and every comparison with them is guarded by j > pROW.
            Dim y As String
            Dim z As String
            ' Each flag is sent to the procedure as "1" when its checkbox is ticked, else "0".
            Dim i_1YN As String = "0"
            Dim i_2YN As String = "0"
            Dim i_3YN As String = "0"
            ' Stays empty when both origin boxes or neither are checked; only one box alone gives
            ' "1" or "2".
            Dim i_origin As String = ""
            Dim L_DELI_STDATE As String = ""
            Dim L_DELI_EDDATE As String = ""
            Dim L_PERSON_DIVISION As String = ""
            Dim L_PERSON As String = ""
            Dim LPERSONCHK As String = ""


            ' Running sums of the last two sheet columns, written to the PRC totals row.
            Dim l_ygsum As Integer = 0
            Dim l_nsum As Integer = 0

            'Set Default Value

            Dim bord1 As ComplexBorderSide = New ComplexBorderSide(Color.Gray, 1, Drawing2D.DashStyle.Solid)
            Dim bord2 As ComplexBorderSide = New ComplexBorderSide(Color.Gray, 1, Drawing2D.DashStyle.Solid)
            Dim bord3 As ComplexBorderSide = New ComplexBorderSide(Color.Gray, 1, Drawing2D.DashStyle.Solid)
            Dim bord4 As ComplexBorderSide = New ComplexBorderSide(Color.Gray, 1, Drawing2D.DashStyle.Solid)
            Dim bord5 As ComplexBorderSide = New ComplexBorderSide(Color.Red, 2, Drawing2D.DashStyle.Solid)

            ' bordS41 uses the same gray sides; the pass after the loop applies it to column 1 at
            ' 50-row steps.
            Dim bordS4 As ComplexBorder = New ComplexBorder(bord2, bord1, bord3, bord4)
            Dim bordS41 As ComplexBorder = New ComplexBorder(bord2, bord1, bord3, bord4)

            ' These shared fields are reset here. ReDim without Preserve gives each array 18 fresh
            ' zeroed elements, indexes 0 to 17.
            tSCOL = 5
            tECOL = 14
            ReDim xQTY_1(3 * 6 - 1)
            ReDim xQTY_2(3 * 6 - 1)
            ReDim xQTY_3(3 * 6 - 1)
            ReDim xQTY_T(3 * 6 - 1)
            ReDim xQTY_KR(3 * 6 - 1)
            ReDim xQTY_VN(3 * 6 - 1)
            ReDim xQTY_GT(3 * 6 - 1)

            If OBJPSEL_CHK(0) = True Then i_1YN = "1"
            If OBJPSEL_CHK(1) = True Then i_2YN = "1"
            If OBJPSEL_CHK(2) = True Then i_3YN = "1"

            ' Left as Nothing when nothing is selected in objJSEL, and passed to the procedure
            ' that way.
            Dim PO_Type As String
            If objJSEL.SelectedIndex >= 0 Then
                PO_Type = objJSEL.SelectedValue.ToString
            End If

            ' Sets a top padding of 1 on every column of the active sheet.
            vS1.Sheets(vS1.ActiveSheetIndex).Columns(0, vS1.ActiveSheet.ColumnCount - 1).CellPadding.Top = 1

            ' The combo value must hold a start and an end joined by "~". A value without "~" has
            ' no second element, and the resulting exception is handled by the Catch.
            If OBJNDATE_CHK.Checked Then
                Dim field1 As String() = Split(OBJDELI_COMBO.cboText.SelectedValue, "~")
                L_DELI_STDATE = field1(0)
                L_DELI_EDDATE = field1(1)
            Else
                ' Without the delivery-date filter, a fixed wide range is sent so the date
                ' condition admits every row.
                L_DELI_STDATE = "2001-01-01"
                L_DELI_EDDATE = "2100-12-31"
            End If

            ' For every PRC variant, the week checkbox overrides the range chosen above. With
            ' neither week box ticked both dates are sent empty; with only the sub box ticked both
            ' are sent as "Y".
            If xSUB_GUBUN = "PRC" Or _
               xSUB_GUBUN = "PRC_COVER" Or _
               xSUB_GUBUN = "PRC_DEPT" Or _
               xSUB_GUBUN = "PRC_COVER_DEPT" Then
                If OBJWEEK_CHK.Checked = False Then
                    If OBJWEEK_CHK_SUB.Checked = False Then
                        L_DELI_STDATE = ""
                        L_DELI_EDDATE = ""
                    Else
                        L_DELI_STDATE = "Y"
                        L_DELI_EDDATE = "Y"
                    End If
                End If
            End If

            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

            ' Picks which person code goes to the procedure and tags it in LPERSONCHK: "1" for the
            ' OBJPROD_PERSON code, "2" for the objPERSON code. For PRC variants with another
            ' objPERSON_CHK index, both stay empty.
            If xSUB_GUBUN = "PROD_PERSON" Then
                L_PERSON_DIVISION = OBJPROD_PERSON.Code
            ElseIf xSUB_GUBUN = "PRC" Or xSUB_GUBUN = "PRC_COVER" Then
                If objPERSON_CHK.SelectIndex = 1 Then
                    L_PERSON_DIVISION = OBJPROD_PERSON.Code
                    LPERSONCHK = "1"
                ElseIf objPERSON_CHK.SelectIndex = 2 Then
                    L_PERSON_DIVISION = objPERSON.Code
                    LPERSONCHK = "2"
                End If
            ElseIf xSUB_GUBUN = "PRC_DEPT" Or xSUB_GUBUN = "PRC_COVER_DEPT" Then
                If objPERSON_CHK.SelectIndex = 1 Then
                    L_PERSON_DIVISION = OBJPROD_PERSON.Code
                    LPERSONCHK = "1"
                ElseIf objPERSON_CHK.SelectIndex = 2 Then
                    L_PERSON_DIVISION = objPERSON.Code
                    LPERSONCHK = "2"
                End If
            Else
                L_PERSON_DIVISION = objPERSON.Code
                LPERSONCHK = "2"
            End If

            ' DEPT variants use 49-row blocks instead of 50.
            If xSUB_GUBUN = "PRC_DEPT" Or xSUB_GUBUN = "PRC_COVER_DEPT" Then
                mrow = 49
            End If

            If OBJORIGIN(0) = True And OBJORIGIN(1) = False Then
                i_origin = "1"
            ElseIf OBJORIGIN(0) = False And OBJORIGIN(1) = True Then
                i_origin = "2"
            End If
            Dim L_AREA As String = ""
            ' Area codes "001" and "003" share one value. "002" gets another, and any other code
            ' sends an empty string.
            If objAREA.Code = "001" Or objAREA.Code = "003" Then
                L_AREA = "000000"
            ElseIf objAREA.Code = "002" Then
                L_AREA = "000010"
            Else
                L_AREA = ""

            End If
            ' Columns 1 and 2 of the template row get this wrapping, shrink-to-fit, read-only text
            ' type. Rows cloned from the template later inherit it.
            Dim gText As New TextCellType
            gText.ShrinkToFit = True
            gText.Static = True
            gText.ReadOnly = True
            gText.WordWrap = True


            vS1.ActiveSheet.Cells(pROW, 0, pROW, 0).CellType = M_CTR.TextCellType1
            vS1.ActiveSheet.Cells(pROW, 3, pROW, vS1.ActiveSheet.ColumnCount - 1).CellType = M_CTR.TextCellType1
            vS1.ActiveSheet.Cells(pROW, 1, pROW, 2).CellType = gText

                ' Arguments are positional, so their order must match the procedure's parameter
                ' list. Empty strings fill the unused positions. The company value has "---"
                ' removed before it is sent.
                M_L_VAR.DS01 = M_G_DB.PrcDS("[USP_RPT_PROCESSING_LIST_N_REMAINDER_DELI_1_VER8]", M_L_VAR.cn, _
                        xSUB_GUBUN, M_G_CONV.DATE2STR(objDATE.SDATE), M_G_CONV.DATE2STR(objDATE.SDATE), L_DELI_STDATE, L_DELI_EDDATE, _
                        i_1YN, i_2YN, i_3YN, OBJSHIP_WCHK.SelectIndex, OBJWCHK.SelectIndex, PO_Type, objBUYER.Code, objGCODE.Code, objPOTCD.Code, objTEAM.Code, L_PERSON_DIVISION, _
                        objFILENO.Code, "", "", "", "", "", objAREA.Code, Replace(objCO.cboText.SelectedValue, "---", ""), "", PRCCD, "", LPERSONCHK, L_AREA, i_origin, OBJ_OH.SelectedValue, _
                        OBJSALESDIVISION.Code)



            '자료 없으면 라인추가 SIZE조정후 CRYSTA로
            If M_L_VAR.DS01.Tables(0).Rows.Count = 0 Then
                ' With no rows, the sheet is cut to the template row plus one total row. The total
                ' row is labelled with no figures, the headers are rebuilt, and False is returned
                ' so the caller knows nothing was loaded.
                ProgressBar1.Visible = False
                PanelP11.Visible = False

                M_SPREAD.SPR_END(vS1)
                Me.Cursor = System.Windows.Forms.Cursors.Arrow
                t_col = pROW
                ' pROW + 2 rows leaves exactly the template row at pROW and the total row at pROW
                ' + 1.
                vS1.Sheets(vS1.ActiveSheetIndex).RowCount = pROW + 2
                vS1.ActiveSheet.SetRowHeight(t_col + 1, rHEIGHT)
                ' Copies the template row's formatting onto the total row before it is labelled.
                vS1.ActiveSheet.CopyRange(pROW, 0, t_col + 1, 0, 1, vS1.ActiveSheet.ColumnCount, False)

                ' For PRC variants the clear stops two columns short of the end, so the last two
                ' columns keep their contents.
                If InStr(xSUB_GUBUN, "PRC") > 0 Then
                    vS1.ActiveSheet.ClearRange(t_col, 0, 1, vS1.ActiveSheet.ColumnCount - 2, True)
                Else
                    vS1.ActiveSheet.ClearRange(t_col, 0, 1, vS1.ActiveSheet.ColumnCount, True)
                End If

                t_col = t_col + 1

                vS1.Sheets(vS1.ActiveSheetIndex).Cells(t_col - 1, 0, t_col - 1, vS1.ActiveSheet.ColumnCount - 1).Border = bordS4
                vS1.Sheets(vS1.ActiveSheetIndex).Cells(t_col, 0, t_col, vS1.ActiveSheet.ColumnCount - 1).Border = bordS4
                vS1.Sheets(vS1.ActiveSheetIndex).Cells(t_col, 0, t_col, vS1.ActiveSheet.ColumnCount - 1).BackColor = M_CTR.cRPTETOT3_TMS
                vS1.Sheets(vS1.ActiveSheetIndex).Cells(t_col, 1, t_col, 1).HorizontalAlignment = CellHorizontalAlignment.Center

                M_SPREAD.setData(vS1, 1, t_col, "합 계", "")
                M_SPREAD.setData(vS1, 0, t_col, "   ", "")

                HEADER_SETTING()
                Return False
            End If
            ' Dsu01 is one more than the number of returned rows.
            Dsu01 = M_L_VAR.DS01.Tables(0).Rows.Count + 1

            ' Hiding vS1 and suspending layout avoid repainting on every AddRows and setData call
            ' in the loop.
            vS1.Visible = False
            vS1.SuspendLayout()
            vS1.Enabled = True

            ' The extra progress display is only set up for results of more than 10000 rows.
            If Dsu01 > 10000 Then
                M_L_CTRL.PRG_SET(prg, Me, Dsu01)
            End If
            ProgressBar1.Maximum = M_L_VAR.DS01.Tables(0).Rows.Count + 1
            t_col = pROW
            j = pROW
            ' Result items are read relative to this index. If the result has no SEL column,
            ' IndexOf gives -1.
            k = M_L_VAR.DS01.Tables(0).Columns.IndexOf("SEL")

            If InStr(xSUB_GUBUN, "PRC") > 0 Then
                vS1.ActiveSheet.ClearRange(t_col, 0, 1, vS1.ActiveSheet.ColumnCount - 2, True)
            Else
                vS1.ActiveSheet.ClearRange(t_col, 0, 1, vS1.ActiveSheet.ColumnCount, True)
            End If


            ' Resets the template row to a white background before it receives the first data row.
            vS1.Sheets(vS1.ActiveSheetIndex).Cells(t_col, 0, t_col, vS1.ActiveSheet.ColumnCount - 1).BackColor = Color.FromArgb(255, 255, 255)

            ' REM merges columns 0 to 11. PRC lists merge column 1 always and column 2 restricted,
            ' and other kinds merge columns 0 to 2. With the Restricted policy, a column merges
            ' only where the column to its left is merged too.
            If xSUB_GUBUN = "REM" Then
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(0, FarPoint.Win.Spread.Model.MergePolicy.Always)
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(1, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(2, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(3, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(4, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(5, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(6, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(7, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(8, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(9, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(10, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(11, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
            Else
                If InStr(xSUB_GUBUN, "PRC") > 0 Then
                    vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(1, FarPoint.Win.Spread.Model.MergePolicy.Always)
                    vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(2, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
                Else
                    vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(0, FarPoint.Win.Spread.Model.MergePolicy.Always)
                    vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(1, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
                    vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(2, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
                End If
            End If

            vS1.Sheets(vS1.ActiveSheetIndex).Cells(pROW, 0, pROW, vS1.ActiveSheet.ColumnCount - 1).Border = bordS4
            With M_L_VAR.DS01
                ' Each result row becomes one sheet row. The first overwrites the template row
                ' itself, and each later one is inserted at j.
                For Each row In .Tables(0).Rows
                    ' The progress bar value is only set while it stays within the bar's Maximum.
                    M_L_CTRL.PRG_VALUE(prg, j + 1)

                    If ProgressBar1.Maximum > j Then
                        Me.ProgressBar1.Value = j + 1
                    End If

                    ' The first row needs its number and PRC week columns written here, because
                    ' the insert branch below skips j = pROW.
                    If j = pROW Then
                        M_SPREAD.setData(vS1, 0, j, l_cnt, "")    'NO
                        ' Stores the row's SEL value with column 0. The block handling reads it
                        ' back with getCell to decide which rows keep their number.
                        M_SPREAD.setCell(vS1, 0, j, row("sel"), "")    'NO
                        If InStr(xSUB_GUBUN, "PRC") > 0 Then
                            M_SPREAD.setData(vS1, 1, j, Trim(row.Item("WEEKEND")) + "주", "")
                            M_SPREAD.setData(vS1, 2, j, repeatrow, "")
                        End If
                    End If

                    ' n picks the key column: SEL + 1 for the person and PRC_COVER kinds, SEL + 4
                    ' for REM, SEL + 2 otherwise.
                    If xSUB_GUBUN = "PROD_PERSON" Or _
                       xSUB_GUBUN = "SALE_PERSON" Or _
                       xSUB_GUBUN = "PRC_COVER" Then
                        n = 1
                    ElseIf xSUB_GUBUN = "REM" Then
                        n = 4
                    Else
                        n = 2
                    End If


                    '공정에서 Weekend(주별)
                    If j > pROW And Trim(row.Item("WEEKEND")) <> y And row.Item("SEL") = "1" Then
                        repeatrow = 0
                    End If


                    ' Example: in week W1, keys A, A, B give counts 1, 1, 2 and numbers 1, 1, 2; a
                    ' following W2 row with key C gets count 1 and number 3.
                    If j > pROW And z <> Trim(row.Item(k + n)) And row.Item("SEL") = 1 Then
                        l_cnt = l_cnt + 1
                        repeatrow = repeatrow + 1
                    End If


                    If j > pROW Then
                        ' Each later row is inserted at j, given the standard height, and cloned
                        ' from the template row's formatting. Its contents are then cleared,
                        ' keeping the last two columns for PRC variants.
                        vS1.ActiveSheet.AddRows(j, 1)

                        vS1.ActiveSheet.SetRowHeight(j, rHEIGHT)
                        vS1.ActiveSheet.CopyRange(pROW, 0, j, 0, 1, vS1.ActiveSheet.ColumnCount, False)
                        If InStr(xSUB_GUBUN, "PRC") > 0 Then
                            vS1.ActiveSheet.ClearRange(j, 0, 1, vS1.ActiveSheet.ColumnCount - 2, True)
                        Else
                            vS1.ActiveSheet.ClearRange(j, 0, 1, vS1.ActiveSheet.ColumnCount, True)
                        End If
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(j, 0, j, vS1.ActiveSheet.ColumnCount - 1).Border = bordS4

                        M_SPREAD.setData(vS1, 0, j, l_cnt.ToString, "")    'NO
                        M_SPREAD.setCell(vS1, 0, j, row("sel"), "")    'NO

                        If InStr(xSUB_GUBUN, "PRC") > 0 Then
                            M_SPREAD.setData(vS1, 1, j, Trim(row.Item("WEEKEND")) + "주", "")
                            M_SPREAD.setData(vS1, 2, j, repeatrow, "")
                        End If
                    End If

                    vS1.Sheets(vS1.ActiveSheetIndex).Cells(j, 0, j, vS1.ActiveSheet.ColumnCount - 1).ForeColor = Color.Black

                    ' PRC lists start writing at column 3 and read with k lowered by 2, so column
                    ' m reads item m + k - 2. For example, with SEL at index 10, column 3 reads
                    ' item 11. k is raised again after the row is styled.
                    If InStr(xSUB_GUBUN, "PRC") > 0 Then
                        t_col = 3
                        k = k - 2
                    Else
                        t_col = 1
                    End If

                    ' Walks the data columns up to the second-to-last. The header row just above
                    ' pROW decides how each column is shown.
                    For m = t_col To vS1.ActiveSheet.ColumnCount - 2
                        ' Columns whose header starts with "미" show signed differences: a positive
                        ' 5 becomes "+5" in blue, 0 stays black and negatives are red. Empty
                        ' values leave the cell blank.
                        If Mid(M_SPREAD.getData(vS1, m, pROW - 1), 1, 1) = "미" Then
                            If Trim(row.Item(m + k)) <> "" Then
                                ' The comparisons rely on implicit conversion of the item to a
                                ' number, so a non-numeric, non-empty value in these columns is
                                ' handled by the Catch.
                                If row.Item(m + k) > 0 Then
                                    M_SPREAD.setData(vS1, m, j, "+" + Trim(row.Item(m + k)), "")
                                    vS1.Sheets(vS1.ActiveSheetIndex).Cells(j, m, j, m).ForeColor = Color.Blue
                                ElseIf row.Item(m + k) = 0 Then
                                    M_SPREAD.setData(vS1, m, j, Trim(row.Item(m + k)), "")
                                    vS1.Sheets(vS1.ActiveSheetIndex).Cells(j, m, j, m).ForeColor = Color.Black
                                ElseIf row.Item(m + k) < 0 Then
                                    M_SPREAD.setData(vS1, m, j, Trim(row.Item(m + k)), "")
                                    vS1.Sheets(vS1.ActiveSheetIndex).Cells(j, m, j, m).ForeColor = Color.Red
                                End If
                            End If
                        Else
                            ' Other columns: numbers are red when negative and black otherwise. In
                            ' REM, a row whose COLOR is gray overrides that with gray. Non-numeric
                            ' text is written unchanged.
                            If Trim(row.Item(m + k)) <> "" Then
                                If IsNumeric(row.Item(m + k)) Then
                                    If xSUB_GUBUN = "REM" Then
                                        If row("COLOR").ToUpper = "GRAY" Then
                                            M_SPREAD.setData(vS1, m, j, Trim(row.Item(m + k)), "")
                                            vS1.Sheets(vS1.ActiveSheetIndex).Cells(j, m, j, m).ForeColor = Color.Gray
                                        ElseIf row.Item(m + k) < 0 Then
                                            M_SPREAD.setData(vS1, m, j, Trim(row.Item(m + k)), "")
                                            vS1.Sheets(vS1.ActiveSheetIndex).Cells(j, m, j, m).ForeColor = Color.Red
                                        Else
                                            M_SPREAD.setData(vS1, m, j, Trim(row.Item(m + k)), "")
                                            vS1.Sheets(vS1.ActiveSheetIndex).Cells(j, m, j, m).ForeColor = Color.Black
                                        End If
                                    Else
                                        If row.Item(m + k) < 0 Then
                                            M_SPREAD.setData(vS1, m, j, Trim(row.Item(m + k)), "")
                                            vS1.Sheets(vS1.ActiveSheetIndex).Cells(j, m, j, m).ForeColor = Color.Red
                                        Else
                                            M_SPREAD.setData(vS1, m, j, Trim(row.Item(m + k)), "")
                                            vS1.Sheets(vS1.ActiveSheetIndex).Cells(j, m, j, m).ForeColor = Color.Black
                                        End If
                                    End If
                                Else
                                    M_SPREAD.setData(vS1, m, j, Trim(row.Item(m + k)), "")
                                End If
                            End If
                        End If

                        ' In REM, a gray row greys the whole sheet row. Otherwise the column
                        ' headed "처음납기" is shown in gray.
                        If xSUB_GUBUN = "REM" Then
                            If row("COLOR").ToUpper = "GRAY" Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(j, 0, j, vS1.ActiveSheet.ColumnCount - 1).ForeColor = Color.Gray
                            ElseIf M_SPREAD.getData(vS1, m, pROW - 1) = "처음납기" Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(j, m, j, m).ForeColor = Color.Gray
                            End If
                        End If
                    Next

                    If xSUB_GUBUN = "REM" Then
                        Dim bordt1 As ComplexBorder = New ComplexBorder(bord2, bord1, bord3, bord5)
                        ' When the week changes on a SEL "1" row, the row just before it gets the
                        ' red separator border.
                        If j > pROW And Trim(row.Item("WEEKEND")) <> y And row.Item("SEL") = "1" Then    '위주별구분자라인
                            vS1.Sheets(vS1.ActiveSheetIndex).Cells(j - 1, 0, j - 1, vS1.ActiveSheet.ColumnCount - 1).Border = bordt1
                        End If
                    Else
                        Dim bordt1 As ComplexBorder = New ComplexBorder(bord2, bord1, bord3, bord5)

                        If j > pROW And Trim(row.Item("WEEKEND")) <> y And row.Item("SEL") = "1" Then    '위주별구분자라인
                            vS1.Sheets(vS1.ActiveSheetIndex).Cells(j - 1, 0, j - 1, vS1.ActiveSheet.ColumnCount - 1).Border = bordt1

                            ' Walks back from j by the count in column 2 of the previous row and
                            ' borders column 1 there. For example, with j = 20 and a count of 3,
                            ' column 1 of row 17 is bordered. This is skipped when j equals o.
                            If InStr(xSUB_GUBUN, "PRC") > 0 And j <> o Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(j - M_SPREAD.getData(vS1, 2, j - 1), 1, j - M_SPREAD.getData(vS1, 2, j - 1), 1).Border = bordt1

                            End If

                        End If

                        ' Redraws the separator on column 1 at a block start, past the first
                        ' block, when a new week begins early in the block. For example, with pROW
                        ' = 3, mrow = 50, j = 54 and a previous count of 3, the position in the
                        ' block is 1, below 3, so column 1 of row 53 is bordered.
                        If InStr(xSUB_GUBUN, "PRC") > 0 And (j - pROW) Mod mrow < CInt(M_SPREAD.getData(vS1, 2, j - 1)) And M_SPREAD.getData(vS1, 2, j) = "1" And (j - pROW) + 1 > mrow Then
                            vS1.Sheets(vS1.ActiveSheetIndex).Cells(j - ((j - pROW) Mod mrow), 1, (j - ((j - pROW) Mod mrow)), 1).Border = bordt1

                        End If

                    End If

                    ' SEL "2" rows are week subtotals: "계" goes in column 2, the row repeats the
                    ' previous row's column 1 text so it merges with its week, and it takes a tint
                    ' from column 2 onward.
                    If Trim(row.Item("SEL")) = "2" Then

                        M_SPREAD.setData(vS1, 3, j, "", "")
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(j, 2, j, vS1.ActiveSheet.ColumnCount - 1).BackColor = M_CTR.cRPTETOT1_TMS
                        M_SPREAD.setData(vS1, 2, j, "계", "")
                        M_SPREAD.setData(vS1, 1, j, M_SPREAD.getData(vS1, 1, j - 1), "")
                    ElseIf Trim(row.Item("SEL")) = "3" Then
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(j, 0, j, vS1.ActiveSheet.ColumnCount - 1).BackColor = M_CTR.cRPTETOT2_TMS
                        M_SPREAD.setData(vS1, 3, j, "", "")
                        M_SPREAD.setData(vS1, 2, j, "", "")
                        M_SPREAD.setData(vS1, 1, j, "소 계", "")
                        M_SPREAD.setData(vS1, 0, j, "      ", "")
                    ElseIf Trim(row.Item("SEL")) = "4" Then
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(j, 0, j, vS1.ActiveSheet.ColumnCount - 1).BackColor = M_CTR.cRPTETOT3_TMS
                        M_SPREAD.setData(vS1, 3, j, "", "")
                        M_SPREAD.setData(vS1, 2, j, "", "")
                        M_SPREAD.setData(vS1, 1, j, "합 계", "")
                        M_SPREAD.setData(vS1, 0, j, "    ", "")
                    End If

                    ' Restores k and records this row's key and week for the comparisons on the
                    ' next row.
                    If InStr(xSUB_GUBUN, "PRC") > 0 Then
                        k = k + 2
                    End If
                    z = Trim(row.Item(k + n))
                    y = Trim(row.Item("WEEKEND"))

                    ' True on the last row of each block. For example, with pROW = 3 and mrow =
                    ' 50, j = 52 closes the first block, rows 3 to 52.
                    If j > pROW And (j - pROW + 1) Mod mrow = 0 Then
                        Dim xSpace As String = ""
                        ' Even-numbered blocks append a space to every column 0 text, so equal
                        ' numbers across a block boundary are not merged.
                        If XNO Mod 2 = 0 Then

                            xSpace = " "
                            For rowscnt As Integer = c_row To j
                                M_SPREAD.setData(vS1, 0, rowscnt, M_SPREAD.getData(vS1, 0, rowscnt) & xSpace, "")

                                ' Column 0 keeps its text only on rows whose stored SEL is "1".
                                ' Sheets before index 3 also keep it on SEL "2" rows.
                                If vS1.ActiveSheetIndex >= 3 Then
                                    If M_SPREAD.getCell(vS1, 0, rowscnt) <> "1" Then
                                        M_SPREAD.setData(vS1, 0, rowscnt, "", "")
                                    End If
                                Else
                                    If M_SPREAD.getCell(vS1, 0, rowscnt) <> "1" And M_SPREAD.getCell(vS1, 0, rowscnt) <> "2" Then
                                        M_SPREAD.setData(vS1, 0, rowscnt, "", "")
                                    End If
                                End If
                            Next
                        Else
                            For rowscnt As Integer = c_row To j
                                ' Odd blocks rewrite the text unchanged but still blank the same
                                ' rows as even blocks.
                                M_SPREAD.setData(vS1, 0, rowscnt, M_SPREAD.getData(vS1, 0, rowscnt), "")

                                If vS1.ActiveSheetIndex >= 3 Then
                                    If M_SPREAD.getCell(vS1, 0, rowscnt) <> "1" Then
                                        M_SPREAD.setData(vS1, 0, rowscnt, "", "")

                                    End If

                                Else
                                    If M_SPREAD.getCell(vS1, 0, rowscnt) <> "1" And M_SPREAD.getCell(vS1, 0, rowscnt) <> "2" Then
                                        M_SPREAD.setData(vS1, 0, rowscnt, "", "")

                                    End If
                                End If

                            Next

                        End If

                        ' The next block starts on the following row.
                        c_row = j + 1
                        XNO = XNO + 1
                    End If

                    If InStr(xSUB_GUBUN, "PRC") > 0 Then
                        ' At each block start past the first block, p becomes the last row of the
                        ' previous block. For example, with pROW = 3 and mrow = 50, j = 53 gives
                        ' mauto 1 and p = 52.
                        mauto = (j - pROW) Mod mrow + 1
                        If j > pROW And mauto Mod mrow = 1 And j > mrow Then
                            p = j - 1
                        End If

                        ' Rows in the new block whose week label matches row p get a trailing
                        ' space. Their column 1 then no longer merges with the previous block, and
                        ' o marks the row after for the border test.
                        If M_SPREAD.getData(vS1, 1, j) = M_SPREAD.getData(vS1, 1, p) And j > 0 Then
                            o = j + 1
                            ''2014_11_10 중첩되는 COMBO필드값 구분 -TMS형 PRC리스트-
                            M_SPREAD.setData(vS1, 1, j, M_SPREAD.getData(vS1, 1, j) & " ", "")

                        End If
                    End If

                    j = j + 1
                Next
            End With


            ' PRC lists get a totals row appended after the data, cloned from the template row and
            ' cleared of contents.
            If j > pROW And InStr(xSUB_GUBUN, "PRC") > 0 Then
                vS1.ActiveSheet.AddRows(j, 1)

                vS1.ActiveSheet.SetRowHeight(j, rHEIGHT)
                vS1.ActiveSheet.CopyRange(pROW, 0, j, 0, 1, vS1.ActiveSheet.ColumnCount, False)
                vS1.ActiveSheet.ClearRange(j, 0, 1, vS1.ActiveSheet.ColumnCount, True)
                vS1.Sheets(vS1.ActiveSheetIndex).Cells(j, 0, j, vS1.ActiveSheet.ColumnCount - 1).Border = bordS4

                ' The letters F to BP are fixed, but the target columns are counted back from
                ' ColumnCount. They line up only when the sheet has 70 columns, where F is column
                ' 5 = 70 - 65. The range covers rows pROW + 1 through j in 1-based A1 notation,
                ' which are all data rows. For example, with pROW = 3 it is F4:Fj.
                vS1.ActiveSheet.Cells(j, vS1.ActiveSheet.ColumnCount - 65).Formula = "COUNTA(F" + (pROW + 1).ToString + ":F" + j.ToString + ")"

                vS1.ActiveSheet.Cells(j, vS1.ActiveSheet.ColumnCount - 64).Formula = "COUNTA(G" + (pROW + 1).ToString + ":G" + j.ToString + ")"

                vS1.ActiveSheet.Cells(j, vS1.ActiveSheet.ColumnCount - 63).Formula = "COUNTA(H" + (pROW + 1).ToString + ":H" + j.ToString + ")"

                vS1.ActiveSheet.Cells(j, vS1.ActiveSheet.ColumnCount - 62).Formula = "COUNTA(I" + (pROW + 1).ToString + ":I" + j.ToString + ")"

                vS1.ActiveSheet.Cells(j, vS1.ActiveSheet.ColumnCount - 61).Formula = "COUNTA(J" + (pROW + 1).ToString + ":J" + j.ToString + ")"

                vS1.ActiveSheet.Cells(j, vS1.ActiveSheet.ColumnCount - 60).Formula = "COUNTA(K" + (pROW + 1).ToString + ":K" + j.ToString + ")"

                vS1.ActiveSheet.Cells(j, vS1.ActiveSheet.ColumnCount - 59).Formula = "COUNTA(L" + (pROW + 1).ToString + ":L" + j.ToString + ")"

                vS1.ActiveSheet.Cells(j, vS1.ActiveSheet.ColumnCount - 58).Formula = "COUNTA(M" + (pROW + 1).ToString + ":M" + j.ToString + ")"

                vS1.ActiveSheet.Cells(j, vS1.ActiveSheet.ColumnCount - 57).Formula = "COUNTA(N" + (pROW + 1).ToString + ":N" + j.ToString + ")"

                vS1.ActiveSheet.Cells(j, vS1.ActiveSheet.ColumnCount - 56).Formula = "COUNTA(O" + (pROW + 1).ToString + ":O" + j.ToString + ")"

                vS1.ActiveSheet.Cells(j, vS1.ActiveSheet.ColumnCount - 55).Formula = "COUNTA(P" + (pROW + 1).ToString + ":P" + j.ToString + ")"

                vS1.ActiveSheet.Cells(j, vS1.ActiveSheet.ColumnCount - 54).Formula = "COUNTA(Q" + (pROW + 1).ToString + ":Q" + j.ToString + ")"

                vS1.ActiveSheet.Cells(j, vS1.ActiveSheet.ColumnCount - 53).Formula = "COUNTA(R" + (pROW + 1).ToString + ":R" + j.ToString + ")"

                vS1.ActiveSheet.Cells(j, vS1.ActiveSheet.ColumnCount - 52).Formula = "COUNTA(S" + (pROW + 1).ToString + ":S" + j.ToString + ")"

                vS1.ActiveSheet.Cells(j, vS1.ActiveSheet.ColumnCount - 51).Formula = "COUNTA(T" + (pROW + 1).ToString + ":T" + j.ToString + ")"

                vS1.ActiveSheet.Cells(j, vS1.ActiveSheet.ColumnCount - 50).Formula = "COUNTA(U" + (pROW + 1).ToString + ":U" + j.ToString + ")"

                vS1.ActiveSheet.Cells(j, vS1.ActiveSheet.ColumnCount - 49).Formula = "COUNTA(V" + (pROW + 1).ToString + ":V" + j.ToString + ")"

                vS1.ActiveSheet.Cells(j, vS1.ActiveSheet.ColumnCount - 48).Formula = "COUNTA(W" + (pROW + 1).ToString + ":W" + j.ToString + ")"

                vS1.ActiveSheet.Cells(j, vS1.ActiveSheet.ColumnCount - 47).Formula = "COUNTA(X" + (pROW + 1).ToString + ":X" + j.ToString + ")"

                vS1.ActiveSheet.Cells(j, vS1.ActiveSheet.ColumnCount - 46).Formula = "COUNTA(Y" + (pROW + 1).ToString + ":Y" + j.ToString + ")"

                vS1.ActiveSheet.Cells(j, vS1.ActiveSheet.ColumnCount - 45).Formula = "COUNTA(Z" + (pROW + 1).ToString + ":Z" + j.ToString + ")"

                vS1.ActiveSheet.Cells(j, vS1.ActiveSheet.ColumnCount - 44).Formula = "COUNTA(AA" + (pROW + 1).ToString + ":AA" + j.ToString + ")"

                vS1.ActiveSheet.Cells(j, vS1.ActiveSheet.ColumnCount - 43).Formula = "COUNTA(AB" + (pROW + 1).ToString + ":AB" + j.ToString + ")"

                vS1.ActiveSheet.Cells(j, vS1.ActiveSheet.ColumnCount - 42).Formula = "COUNTA(AC" + (pROW + 1).ToString + ":AC" + j.ToString + ")"

                vS1.ActiveSheet.Cells(j, vS1.ActiveSheet.ColumnCount - 41).Formula = "COUNTA(AD" + (pROW + 1).ToString + ":AD" + j.ToString + ")"

                vS1.ActiveSheet.Cells(j, vS1.ActiveSheet.ColumnCount - 40).Formula = "COUNTA(AE" + (pROW + 1).ToString + ":AE" + j.ToString + ")"

                vS1.ActiveSheet.Cells(j, vS1.ActiveSheet.ColumnCount - 39).Formula = "COUNTA(AF" + (pROW + 1).ToString + ":AF" + j.ToString + ")"

                vS1.ActiveSheet.Cells(j, vS1.ActiveSheet.ColumnCount - 38).Formula = "COUNTA(AG" + (pROW + 1).ToString + ":AG" + j.ToString + ")"

                vS1.ActiveSheet.Cells(j, vS1.ActiveSheet.ColumnCount - 37).Formula = "COUNTA(AH" + (pROW + 1).ToString + ":AH" + j.ToString + ")"

                vS1.ActiveSheet.Cells(j, vS1.ActiveSheet.ColumnCount - 36).Formula = "COUNTA(AI" + (pROW + 1).ToString + ":AI" + j.ToString + ")"

                vS1.ActiveSheet.Cells(j, vS1.ActiveSheet.ColumnCount - 35).Formula = "COUNTA(AJ" + (pROW + 1).ToString + ":AJ" + j.ToString + ")"

                vS1.ActiveSheet.Cells(j, vS1.ActiveSheet.ColumnCount - 34).Formula = "COUNTA(AK" + (pROW + 1).ToString + ":AK" + j.ToString + ")"

                vS1.ActiveSheet.Cells(j, vS1.ActiveSheet.ColumnCount - 33).Formula = "COUNTA(AL" + (pROW + 1).ToString + ":AL" + j.ToString + ")"

                vS1.ActiveSheet.Cells(j, vS1.ActiveSheet.ColumnCount - 32).Formula = "COUNTA(AM" + (pROW + 1).ToString + ":AM" + j.ToString + ")"

                vS1.ActiveSheet.Cells(j, vS1.ActiveSheet.ColumnCount - 31).Formula = "COUNTA(AN" + (pROW + 1).ToString + ":AN" + j.ToString + ")"

                vS1.ActiveSheet.Cells(j, vS1.ActiveSheet.ColumnCount - 30).Formula = "COUNTA(AO" + (pROW + 1).ToString + ":AO" + j.ToString + ")"

                vS1.ActiveSheet.Cells(j, vS1.ActiveSheet.ColumnCount - 29).Formula = "COUNTA(AP" + (pROW + 1).ToString + ":AP" + j.ToString + ")"

                vS1.ActiveSheet.Cells(j, vS1.ActiveSheet.ColumnCount - 28).Formula = "COUNTA(AQ" + (pROW + 1).ToString + ":AQ" + j.ToString + ")"

                vS1.ActiveSheet.Cells(j, vS1.ActiveSheet.ColumnCount - 27).Formula = "COUNTA(AR" + (pROW + 1).ToString + ":AR" + j.ToString + ")"

                vS1.ActiveSheet.Cells(j, vS1.ActiveSheet.ColumnCount - 26).Formula = "COUNTA(AS" + (pROW + 1).ToString + ":AS" + j.ToString + ")"

                vS1.ActiveSheet.Cells(j, vS1.ActiveSheet.ColumnCount - 25).Formula = "COUNTA(AT" + (pROW + 1).ToString + ":AT" + j.ToString + ")"

                vS1.ActiveSheet.Cells(j, vS1.ActiveSheet.ColumnCount - 24).Formula = "COUNTA(AU" + (pROW + 1).ToString + ":AU" + j.ToString + ")"

                vS1.ActiveSheet.Cells(j, vS1.ActiveSheet.ColumnCount - 23).Formula = "COUNTA(AV" + (pROW + 1).ToString + ":AV" + j.ToString + ")"

                vS1.ActiveSheet.Cells(j, vS1.ActiveSheet.ColumnCount - 22).Formula = "COUNTA(AW" + (pROW + 1).ToString + ":AW" + j.ToString + ")"

                vS1.ActiveSheet.Cells(j, vS1.ActiveSheet.ColumnCount - 21).Formula = "COUNTA(AX" + (pROW + 1).ToString + ":AX" + j.ToString + ")"

                vS1.ActiveSheet.Cells(j, vS1.ActiveSheet.ColumnCount - 20).Formula = "COUNTA(AY" + (pROW + 1).ToString + ":AY" + j.ToString + ")"

                vS1.ActiveSheet.Cells(j, vS1.ActiveSheet.ColumnCount - 19).Formula = "COUNTA(AZ" + (pROW + 1).ToString + ":AZ" + j.ToString + ")"

                vS1.ActiveSheet.Cells(j, vS1.ActiveSheet.ColumnCount - 18).Formula = "COUNTA(BA" + (pROW + 1).ToString + ":BA" + j.ToString + ")"

                vS1.ActiveSheet.Cells(j, vS1.ActiveSheet.ColumnCount - 17).Formula = "COUNTA(BB" + (pROW + 1).ToString + ":BB" + j.ToString + ")"

                vS1.ActiveSheet.Cells(j, vS1.ActiveSheet.ColumnCount - 16).Formula = "COUNTA(BC" + (pROW + 1).ToString + ":BC" + j.ToString + ")"

                vS1.ActiveSheet.Cells(j, vS1.ActiveSheet.ColumnCount - 15).Formula = "COUNTA(BD" + (pROW + 1).ToString + ":BD" + j.ToString + ")"

                vS1.ActiveSheet.Cells(j, vS1.ActiveSheet.ColumnCount - 14).Formula = "COUNTA(BE" + (pROW + 1).ToString + ":BE" + j.ToString + ")"

                vS1.ActiveSheet.Cells(j, vS1.ActiveSheet.ColumnCount - 13).Formula = "COUNTA(BF" + (pROW + 1).ToString + ":BF" + j.ToString + ")"

                vS1.ActiveSheet.Cells(j, vS1.ActiveSheet.ColumnCount - 12).Formula = "COUNTA(BG" + (pROW + 1).ToString + ":BG" + j.ToString + ")"

                vS1.ActiveSheet.Cells(j, vS1.ActiveSheet.ColumnCount - 11).Formula = "COUNTA(BH" + (pROW + 1).ToString + ":BH" + j.ToString + ")"

                vS1.ActiveSheet.Cells(j, vS1.ActiveSheet.ColumnCount - 10).Formula = "COUNTA(BI" + (pROW + 1).ToString + ":BI" + j.ToString + ")"

                vS1.ActiveSheet.Cells(j, vS1.ActiveSheet.ColumnCount - 9).Formula = "COUNTA(BJ" + (pROW + 1).ToString + ":BJ" + j.ToString + ")"

                vS1.ActiveSheet.Cells(j, vS1.ActiveSheet.ColumnCount - 8).Formula = "COUNTA(BK" + (pROW + 1).ToString + ":BK" + j.ToString + ")"

                vS1.ActiveSheet.Cells(j, vS1.ActiveSheet.ColumnCount - 7).Formula = "COUNTA(BL" + (pROW + 1).ToString + ":BL" + j.ToString + ")"

                vS1.ActiveSheet.Cells(j, vS1.ActiveSheet.ColumnCount - 6).Formula = "COUNTA(BM" + (pROW + 1).ToString + ":BM" + j.ToString + ")"

                vS1.ActiveSheet.Cells(j, vS1.ActiveSheet.ColumnCount - 5).Formula = "COUNTA(BN" + (pROW + 1).ToString + ":BN" + j.ToString + ")"

                vS1.ActiveSheet.Cells(j, vS1.ActiveSheet.ColumnCount - 4).Formula = "COUNTA(BO" + (pROW + 1).ToString + ":BO" + j.ToString + ")"

                vS1.ActiveSheet.Cells(j, vS1.ActiveSheet.ColumnCount - 3).Formula = "COUNTA(BP" + (pROW + 1).ToString + ":BP" + j.ToString + ")"


                ' Adds up the last two columns over every data row, subtotal and total rows
                ' included, by implicit conversion of each cell's text to Integer. Text that does
                ' not convert is handled by the Catch.
                For d As Integer = pROW To j - 1
                    l_ygsum = l_ygsum + M_SPREAD.getData(vS1, vS1.ActiveSheet.ColumnCount - 2, d)
                    l_nsum = l_nsum + M_SPREAD.getData(vS1, vS1.ActiveSheet.ColumnCount - 1, d)
                Next

                M_SPREAD.setData(vS1, vS1.ActiveSheet.ColumnCount - 2, j, l_ygsum, "")
                M_SPREAD.setData(vS1, vS1.ActiveSheet.ColumnCount - 1, j, l_nsum, "")

                vS1.Sheets(vS1.ActiveSheetIndex).Cells(j, 0, j, vS1.ActiveSheet.ColumnCount - 1).BackColor = M_CTR.cRPTETOT3_TMS
                vS1.Sheets(vS1.ActiveSheetIndex).Cells(j, 1, j, 1).HorizontalAlignment = CellHorizontalAlignment.Center
                M_SPREAD.setData(vS1, 1, j, "합 계", "")
                M_SPREAD.setData(vS1, 0, j, "   ", "")

                ' j moves past the totals row. The COVER variants stop here; the others get two
                ' legend rows below it.
                j = j + 1

                If xSUB_GUBUN <> "PRC_COVER" And xSUB_GUBUN <> "PRC_COVER_DEPT" Then
                    vS1.ActiveSheet.AddRows(j, 2)
                    vS1.ActiveSheet.SetRowHeight(j, rHEIGHT)
                    vS1.ActiveSheet.SetRowHeight(j + 1, rHEIGHT)
                    ' Both legend rows copy the totals row's formatting and contents. Everything
                    ' is then cleared except what is written into the last two columns.
                    vS1.ActiveSheet.CopyRange(j - 1, 0, j, 0, 1, vS1.ActiveSheet.ColumnCount, False)
                    vS1.ActiveSheet.CopyRange(j - 1, 0, j + 1, 0, 1, vS1.ActiveSheet.ColumnCount, False)

                    vS1.ActiveSheet.ClearRange(j, 0, 2, vS1.ActiveSheet.ColumnCount - 2, False)
                    vS1.ActiveSheet.ClearRange(j, vS1.ActiveSheet.ColumnCount - 2, 2, 2, True)
                    vS1.Sheets(vS1.ActiveSheetIndex).Cells(j, 0, j, vS1.ActiveSheet.ColumnCount - 1).BackColor = Color.White
                    vS1.Sheets(vS1.ActiveSheetIndex).Cells(j + 1, 0, j + 1, vS1.ActiveSheet.ColumnCount - 1).BackColor = Color.White
                    M_SPREAD.setData(vS1, vS1.ActiveSheet.ColumnCount - 2, j, "○", "")
                    M_SPREAD.setData(vS1, vS1.ActiveSheet.ColumnCount - 1, j, "전체공정", "")
                    M_SPREAD.setData(vS1, vS1.ActiveSheet.ColumnCount - 2, j + 1, "◎", "")
                    M_SPREAD.setData(vS1, vS1.ActiveSheet.ColumnCount - 1, j + 1, "TNA공정", "")
                End If
            End If

            ' Column 1 text that differs from both the row above and the row below loses its first
            ' three characters; "합 계" is exempt. For example, "ABCDE" becomes "DE". The loop ends
            ' at NonEmptyRowCount - 2, so the row below always exists.
            Dim a1, a2, a3, a4, a5 As String
            Dim cnt_1 As Integer = 0

            For cnt_1 = 0 To vS1.ActiveSheet.NonEmptyRowCount - 2
                If cnt_1 > pROW - 1 Then
                    a1 = M_SPREAD.getData(vS1, 1, cnt_1 - 1)
                    a2 = M_SPREAD.getData(vS1, 1, cnt_1)
                    a3 = M_SPREAD.getData(vS1, 1, cnt_1 + 1)

                    If M_SPREAD.getData(vS1, 1, cnt_1) <> "합 계" Then
                        If a2 <> a1 And a2 <> a3 Then
                            M_SPREAD.setData(vS1, 1, cnt_1, Mid(M_SPREAD.getData(vS1, 1, cnt_1), 4), "")
                        End If
                    End If
                End If
            Next

            ' PRC lists only, since only they keep the row count in column 2. Uses a fixed step of
            ' 50 rows. Column 2 of the previous row gives the way back to the first row of that
            ' week, which gets a plain gray border.
            For cnt_1 = pROW + 1 To vS1.ActiveSheet.NonEmptyRowCount - 2
                If InStr(xSUB_GUBUN, "PRC") > 0 AndAlso (cnt_1 - pROW) Mod 50 = 0 Then
                    vS1.Sheets(vS1.ActiveSheetIndex).Cells(cnt_1 - M_SPREAD.getData(vS1, 2, cnt_1 - 1), 1, cnt_1 - M_SPREAD.getData(vS1, 2, cnt_1 - 1), 1).Border = bordS41
                End If
            Next

            ' This check reuses row and y as the last loop pass left them.
            If xSUB_GUBUN = "REM" Then
                Dim bordt1 As ComplexBorder = New ComplexBorder(bord2, bord1, bord3, bord5)
                If j > pROW And Trim(row.Item("WEEKEND")) <> y And row.Item("SEL") = "1" Then    '위주별구분자라인
                    vS1.Sheets(vS1.ActiveSheetIndex).Cells(j - 1, 0, j - 1, vS1.ActiveSheet.ColumnCount - 1).Border = bordt1
                End If
            Else
                Dim bordt1 As ComplexBorder = New ComplexBorder(bord2, bord1, bord3, bord5)
                If j > pROW And Trim(row.Item("WEEKEND")) <> y And row.Item("SEL") = "1" Then    '위주별구분자라인
                    vS1.Sheets(vS1.ActiveSheetIndex).Cells(j - 1, 0, j - 1, vS1.ActiveSheet.ColumnCount - 1).Border = bordt1

                End If
            End If

            ' Handles the last, incomplete block from c_row through j - 1 with the same parity
            ' rule and blanking as inside the loop.
            If j > pROW Then
                Dim xSpace As String = ""
                If XNO Mod 2 = 0 Then

                    xSpace = " "
                    For rowscnt As Integer = c_row To j - 1
                        M_SPREAD.setData(vS1, 0, rowscnt, M_SPREAD.getData(vS1, 0, rowscnt) & xSpace, "")

                        If vS1.ActiveSheetIndex >= 3 Then
                            If M_SPREAD.getCell(vS1, 0, rowscnt) <> "1" Then
                                M_SPREAD.setData(vS1, 0, rowscnt, "", "")
                            End If
                        Else
                            If M_SPREAD.getCell(vS1, 0, rowscnt) <> "1" And M_SPREAD.getCell(vS1, 0, rowscnt) <> "2" Then
                                M_SPREAD.setData(vS1, 0, rowscnt, "", "")
                            End If
                        End If
                    Next
                Else
                    For rowscnt As Integer = c_row To j - 1
                        M_SPREAD.setData(vS1, 0, rowscnt, M_SPREAD.getData(vS1, 0, rowscnt), "")

                        If vS1.ActiveSheetIndex >= 3 Then
                            If M_SPREAD.getCell(vS1, 0, rowscnt) <> "1" Then
                                M_SPREAD.setData(vS1, 0, rowscnt, "", "")
                            End If
                        Else
                            If M_SPREAD.getCell(vS1, 0, rowscnt) <> "1" And M_SPREAD.getCell(vS1, 0, rowscnt) <> "2" Then
                                M_SPREAD.setData(vS1, 0, rowscnt, "", "")
                            End If
                        End If
                    Next
                End If
            End If

            ' Gives every row from pROW to the last non-empty row the standard height, including
            ' the added totals and legend rows.
            For i = pROW To vS1.ActiveSheet.NonEmptyRowCount - 1
                vS1.ActiveSheet.SetRowHeight(i, rHEIGHT)
            Next

            Me.Cursor = System.Windows.Forms.Cursors.Arrow

            ' HEADER_SETTING runs only after all rows exist. Layout resumes only after vS1 is
            ' shown again.
            HEADER_SETTING()
            ProgressBar1.Visible = False
            PanelP11.Visible = False
            vS1.Enabled = True
            vS1.Visible = True

            vS1.ResumeLayout(True)
            M_SPREAD.SPR_END(vS1)
            Return True

        Catch ex As Exception
            ' The same restore steps as the normal exit run here, so the form is not left
            ' disabled, hidden or with suspended layout after a failure.
            Me.Cursor = System.Windows.Forms.Cursors.Arrow
            ProgressBar1.Visible = False
            PanelP11.Visible = False
            vS1.Enabled = True
            vS1.Visible = True
            vS1.ResumeLayout(True)
            M_CTR.MsgLogBox(ex)
            Return False
        End Try


    End Function

End Class
