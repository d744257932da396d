' Runs the stored procedure named by XPROCEDURE and lays its result out on the active sheet of vS1
' as a report grouped into blocks of 59 rows. Tables(0) fills one sheet row per record, starting
' from the template row pROW. Signed numbers are coloured and subtotal rows are shaded. The sheet
' is then padded with empty rows to a whole block. When the check-box and sheet options call for
' them, Tables(1) and Tables(2) are drawn as labelled side blocks in columns 24 to 27 of the
' padding rows, and a vertical caption is spanned down column 1 of that padding. The run ends in
' HEADER_SETTING and M_SPREAD.SPR_END, and the Boolean result says whether data was shown.
#Region "IMPORTS"
Option Explicit On
Imports System
Imports System.Data
Imports System.Windows.Forms

Imports Calvenex.P_RPT_CTRL
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model
#End Region
Partial Public Class P_RPT_PROFIT_LOSS : Inherits B_PFP1

    ''' <summary>
    ''' Returns True once rows are drawn, and False when Tables(0) is empty or any exception is
    ''' caught. It relies on pROW pointing at a formatted template row in the active sheet. It also
    ''' relies on header row 17 holding the column captions, because a '%' there marks a column
    ''' whose values are written unformatted. Finally, the result's SEL column must sit just before
    ''' the columns that map onto sheet columns 1 and up.
    ''' </summary>
    Private Function DATA_SEARCH02() As Boolean
        Try
            Dim dr_Row As DataRow = Nothing
            ' iRow is the sheet row being written. It starts at pROW, ends one past the last data
            ' row, and is then reused to place the side blocks. iLine counts the 59-row blocks
            ' already closed, and its parity drives the column-1 spacing pass below.
            Dim iRow As Integer = 0
            Dim iLine As Integer = 0

            ' Layout stays suspended while rows are inserted and filled. The success path, the
            ' empty-result path and the error path all resume it.
            vS1.SuspendLayout()
            ' Both progress indicators are shown here and hidden again on each of the three exits:
            ' the empty result, success and the Catch block.
            ProgressBar1.Visible = True : PanelP11.Visible = True

            ' iROW1 marks the first row of the 59-row block still open. vG1_SEL will hold the
            ' index of the SEL column, which is the offset between sheet columns and result
            ' columns. AC_REMOVE_CODE stays empty when neither check box is set.
            Dim iCol As Integer = 0, iSCol As Integer = 0, iROW1 As Integer = pROW, vG1_SEL As Integer = 0, AC_REMOVE_CODE As String = ""

            ' The template row gets the text cell type first, so every row later copied from it in
            ' the fill loop inherits that type.
            vS1.ActiveSheet.Cells(pROW, 0, pROW, vS1.ActiveSheet.ColumnCount - 1).CellType = TextCellType1

            ' These are three border sides: thin white, thin gray and a 2-pixel black line. The
            ' ComplexBorder objects below combine them in left, top, right, bottom order. For
            ' example, BB4 is thick black on the left and bottom with a gray right edge, and BB5
            ' is thick black on the right and bottom.
            Dim BB1 As New ComplexBorderSide(Color.White, 1, System.Drawing.Drawing2D.DashStyle.Solid)
            Dim BB2 As New ComplexBorderSide(Color.Gray, 1, System.Drawing.Drawing2D.DashStyle.Solid)
            Dim BB3 As New ComplexBorderSide(Color.Black, 2, System.Drawing.Drawing2D.DashStyle.Solid)

            Dim BB4 As New ComplexBorder(BB3, Nothing, BB2, BB3)
            Dim BB5 As New ComplexBorder(Nothing, Nothing, BB3, BB3)

            ' These gray-only combinations outline the side blocks and the padding area. BB6 is
            ' gray on all four sides, BB8 right only, BB9 bottom only, BB10 left and bottom, BB11
            ' right and bottom, and BB12 top and right.
            Dim BB6 As New ComplexBorder(BB2, BB2, BB2, BB2)
            Dim BB7 As New ComplexBorder(BB2, BB2, Nothing, BB2)
            Dim BB8 As New ComplexBorder(Nothing, Nothing, BB2, Nothing)
            Dim BB9 As New ComplexBorder(Nothing, Nothing, Nothing, BB2)
            Dim BB10 As New ComplexBorder(BB2, Nothing, Nothing, BB2)
            Dim BB11 As New ComplexBorder(Nothing, Nothing, BB2, BB2)
            Dim BB12 As New ComplexBorder(Nothing, BB2, BB2, Nothing)

            ' Stores the active sheet as a 1-based number in the shared field xSUB_GUBUN before
            ' any data is read. Sheet index 0 also decides the subtotal column offsets and whether
            ' the extension block is drawn further down.
            xSUB_GUBUN = vS1.ActiveSheetIndex + 1

            ' Both boxes checked sends an empty code, and a single box sends "1" or "2". The value
            ' goes to the procedure as its fourth argument. The both-checked case is also the
            ' condition that enables the depreciation and extension blocks later.
            If OBJPSEL_CHK(0) = True And OBJPSEL_CHK(1) = True Then ' 조회 "사원손익" 혹은 "부원손익"
                AC_REMOVE_CODE = ""
            ElseIf OBJPSEL_CHK(0) = True Then
                AC_REMOVE_CODE = "1"
            ElseIf OBJPSEL_CHK(1) = True Then
                AC_REMOVE_CODE = "2"
            End If

            ' Writes the column-1 caption in header row 16 according to the period choice. The
            ' same SelectIndex is sent as the procedure's first argument. Indexes outside 1 to 4
            ' leave the caption untouched.
            If objChk.SelectIndex = 1 Then
                M_SPREAD.setData(vS1, 1, 16, "월계" & vbCrLf & "년계", "", False)
            ElseIf objChk.SelectIndex = 2 Then
                M_SPREAD.setData(vS1, 1, 16, "분기계" & vbCrLf & "년계", "", False)
            ElseIf objChk.SelectIndex = 3 Then
                M_SPREAD.setData(vS1, 1, 16, "반기계" & vbCrLf & "년계", "", False)
            ElseIf objChk.SelectIndex = 4 Then
                M_SPREAD.setData(vS1, 1, 16, "년계", "", False)
            End If

            '' (FLAG, YEAR, PROFIT_TYPE, PART_GUBUN, ATA_REMOVE_CODE, CA_ADMIN_GUBUN, Job_Type) 
            M_L_VAR.DS01 = M_G_DB.PrcDS(XPROCEDURE, M_L_VAR.cn,
                New Object() {objChk.SelectIndex, Mid$(objYEAR.cboText.Text, 1, 4), Mid$(objYEAR.cboText.Text, 6, 2), AC_REMOVE_CODE, objPOTCD.Code, "1", objJSEL.SelectedValue})

            ' The result is read as up to three tables: Tables(0) holds the report rows, Tables(1)
            ' the depreciation figures and Tables(2) the extension and balance figures. The last
            ' two are touched only inside their branches. With no report rows the method hides the
            ' progress UI, resumes layout, warns, rebuilds the header and returns False without
            ' touching the body.
            If M_L_VAR.DS01.Tables(0).Rows.Count = 0 Then
                ProgressBar1.Visible = False : PanelP11.Visible = False
                vS1.ResumeLayout(True)
                Call M_CTR.MsgBoxEx("[조건]을 만족하는 [자료]가 없습니다.", M_CTR._MSG_STYLE.vbExclamation)
                Call Me.HEADER_SETTING("")
                Return False
            Else
                ' Dsu01 is the record count plus one, and the separate progress control prg is set
                ' up only above 10,000. For example, 12,000 records give 12,001 and turn it on,
                ' while 500 records do not.
                Dsu01 = M_L_VAR.DS01.Tables(0).Rows.Count + 1
                If Dsu01 > 10000 Then Call M_L_CTRL.PRG_SET(prg, Me, Dsu01)
            End If

            ProgressBar1.Maximum = M_L_VAR.DS01.Tables(0).Rows.Count + 1
            ' The SEL index is looked up by name, so the column mapping follows however many
            ' columns precede SEL in the result. With SEL at index 3, sheet column 1 takes result
            ' column 4.
            iRow = pROW : vG1_SEL = M_L_VAR.DS01.Tables(0).Columns.IndexOf("SEL")

            ' Clears only the data of the template row and keeps its formatting for the copies
            ' made below. The back colour is reset to white so no shading left on the template
            ' carries into the copied rows.
            vS1.ActiveSheet.ClearRange(iRow, 0, 1, vS1.ActiveSheet.ColumnCount, True)
            vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow, 0, iRow, vS1.ActiveSheet.ColumnCount - 1).BackColor = Color.FromArgb(255, 255, 255)
            ' Column 1 merges any run of equal adjacent values. Column 2 uses Restricted, so it
            ' merges only inside spans already merged in column 1. The trailing-space pass further
            ' down depends on the Always policy of column 1.
            vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(1, FarPoint.Win.Spread.Model.MergePolicy.Always)
            vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(2, FarPoint.Win.Spread.Model.MergePolicy.Restricted)

            For Each dr_Row In M_L_VAR.DS01.Tables(0).Rows
                M_L_CTRL.PRG_VALUE(prg, iRow + 1)
                ' The value assigned is the sheet row index plus one, not the record count, so it
                ' starts at pROW + 1. The guard keeps it within Maximum, because a ProgressBar
                ' throws for values above Maximum. With pROW = 20 and 50 records, Maximum is 51
                ' and the bar stops updating once iRow reaches 51.
                If ProgressBar1.Maximum > iRow Then ProgressBar1.Value = iRow + 1

                ' The first record reuses the template row itself. Each later record inserts a row
                ' at iRow with height RHEIGHT and copies the template row into it with formatting
                ' (dataOnly False). Its data is then cleared, so it starts formatted but blank.
                If iRow > pROW Then
                    vS1.ActiveSheet.AddRows(iRow, 1) : vS1.ActiveSheet.SetRowHeight(iRow, RHEIGHT)
                    vS1.ActiveSheet.CopyRange(pROW, 0, iRow, 0, 1, vS1.ActiveSheet.ColumnCount, False)
                    vS1.ActiveSheet.ClearRange(iRow, 0, 1, vS1.ActiveSheet.ColumnCount, True)
                End If

                ' Sheet column iCol takes result column iCol + vG1_SEL, and column 0 is never
                ' written here. The result must therefore hold at least vG1_SEL + ColumnCount
                ' columns. Otherwise Item throws and the Catch block ends the method.
                For iCol = 1 To vS1.ActiveSheet.ColumnCount - 1
                    ' Blank or whitespace-only values are written as a single space rather than
                    ' left empty.
                    If Trim$(CType(dr_Row.Item(iCol + vG1_SEL), String)) = "" Then
                        M_SPREAD.setData(vS1, iCol, iRow, " ", "", False)
                    Else
                        ' Numeric values are coloured by sign: red below zero, blue above, black
                        ' at zero. Columns whose row-17 caption contains '%' keep the trimmed text
                        ' as returned. The others are reformatted with '#,##0', which adds
                        ' thousands separators and rounds to a whole number, so -1234.6 becomes
                        ' -1,235 in red.
                        If IsNumeric(dr_Row.Item(iCol + vG1_SEL)) Then  ' 숫자일 경우
                            If dr_Row.Item(iCol + vG1_SEL) < 0 Then
                                If InStr(M_SPREAD.getData(vS1, iCol, 17), "%") > 0 Then
                                    M_SPREAD.setData(vS1, iCol, iRow, Trim$(CType(dr_Row.Item(iCol + vG1_SEL), String)), "", False)
                                    vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow, iCol, iRow, iCol).ForeColor = Color.Red
                                Else
                                    M_SPREAD.setData(vS1, iCol, iRow, Format(CDbl(Trim$(CType(dr_Row.Item(iCol + vG1_SEL), String))), "#,##0"), "", False)
                                    vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow, iCol, iRow, iCol).ForeColor = Color.Red
                                End If
                            ElseIf dr_Row.Item(iCol + vG1_SEL) > 0 Then
                                If InStr(M_SPREAD.getData(vS1, iCol, 17), "%") > 0 Then
                                    M_SPREAD.setData(vS1, iCol, iRow, Trim$(CType(dr_Row.Item(iCol + vG1_SEL), String)), "", False)
                                    vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow, iCol, iRow, iCol).ForeColor = Color.Blue
                                Else
                                    M_SPREAD.setData(vS1, iCol, iRow, Format(CDbl(Trim$(CType(dr_Row.Item(iCol + vG1_SEL), String))), "#,##0"), "", False)
                                    vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow, iCol, iRow, iCol).ForeColor = Color.Blue
                                End If

                            Else
                                ' A zero in a row whose SEL is 1 is not written, so the cell keeps
                                ' the blank of its freshly cleared row. Any other zero is written
                                ' as returned. Non-numeric text goes to the last branch and is
                                ' written as is, in black.
                                If dr_Row.Item(iCol + vG1_SEL) = 0 And dr_Row.Item("SEL") = 1 Then ' 사원수 일경우 0명은 표시하지 않음
                                Else
                                    M_SPREAD.setData(vS1, iCol, iRow, Trim$(CType(dr_Row.Item(iCol + vG1_SEL), String)), "", False)
                                End If
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow, iCol, iRow, iCol).ForeColor = Color.Black
                            End If
                        Else
                            M_SPREAD.setData(vS1, iCol, iRow, Trim$(CType(dr_Row.Item(iCol + vG1_SEL), String)), "", False)
                            vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow, iCol, iRow, iCol).ForeColor = Color.Black
                        End If
                    End If
                Next iCol

                ' SC1 and SC2 are the first columns of the shaded band for subtotal rows. On sheet
                ' 0 they are 2 and 1. On any other sheet they are 1 and 0, because SC2 keeps its
                ' initial value there.
                Dim SC1 As Integer = 0 : Dim SC2 As Integer = 0
                If vS1.ActiveSheetIndex = 0 Then     ' 사원인 경우 3번째 Column 부터 합계를 표시한다. 
                    SC1 = 2 : SC2 = 1
                Else
                    SC1 = 1
                End If

                ' SEL "4" rows are shaded with cRPTETOT3_TMS from SC1 to the last column, and the
                ' SC1 cell becomes the column-1 text plus "계", so "A" gives "A계". Both sheet
                ' branches run the same statements. The label is read from column 1 after the
                ' column loop has filled it, so on other sheets (SC1 = 1) column 1 is overwritten
                ' with its own text plus the suffix.
                If Trim$(CType(dr_Row.Item("SEL"), String)) = "4" Then
                    If vS1.ActiveSheetIndex = 0 Then
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow, SC1, iRow, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT3_TMS
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow, SC1, iRow, SC1).HorizontalAlignment = CellHorizontalAlignment.Center
                        M_SPREAD.setData(vS1, SC1, iRow, M_SPREAD.getData(vS1, 1, iRow) & "계", "", False)
                    Else
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow, SC1, iRow, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT3_TMS
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow, SC1, iRow, SC1).HorizontalAlignment = CellHorizontalAlignment.Center
                        M_SPREAD.setData(vS1, SC1, iRow, M_SPREAD.getData(vS1, 1, iRow) & "계", "", False)
                    End If

                ElseIf Trim$(CType(dr_Row.Item("SEL"), String)) = "6" Then
                    ' SEL "6" rows follow the same pattern from SC2: shading and the "계" label
                    ' start at column 1 on sheet 0 and at column 0 on other sheets.
                    vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow, SC2, iRow, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT3_TMS
                    vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow, SC2, iRow, SC2).HorizontalAlignment = CellHorizontalAlignment.Center
                    M_SPREAD.setData(vS1, SC2, iRow, M_SPREAD.getData(vS1, 1, iRow) & "계", "", False)
                End If

                Dim vG1_SUB01 As String = Trim$(CType(dr_Row.Item(vG1_SEL + 1), String))
                ' A block closes after every 59 data rows. With pROW = 20, row 78 gives 78 - 20 +
                ' 1 = 59, so rows 20 to 78 form block 0 and iROW1 moves to 79. In even blocks
                ' every column-1 value gets a trailing space, so equal labels on either side of a
                ' block boundary differ and the Always merge on column 1 stops there. Odd blocks
                ' are rewritten unchanged.
                If iRow > pROW And (iRow - pROW + 1) Mod 59 = 0 Then
                    Dim xSpace As String = ""
                    If iLine Mod 2 = 0 Then
                        xSpace = " "
                        For ia As Integer = iROW1 To iRow : M_SPREAD.setData(vS1, 1, ia, M_SPREAD.getData(vS1, 1, ia) & xSpace, "", False) : Next
                    Else
                        For ia As Integer = iROW1 To iRow : M_SPREAD.setData(vS1, 1, ia, M_SPREAD.getData(vS1, 1, ia), "", False) : Next
                    End If
                    iROW1 = iRow + 1 : iLine += 1
                End If

                iRow += 1
            Next

            ' The last, usually partial, block gets the same parity treatment. Continuing the
            ' example, 100 records end with iRow = 120. Block 0 (rows 20 to 78) was spaced, so
            ' rows 79 to 119 stay as they are.
            If iRow > pROW Then
                Dim xSpace As String = ""
                If iLine Mod 2 = 0 Then
                    xSpace = " "
                    For ia As Integer = iROW1 To iRow - 1 : M_SPREAD.setData(vS1, 1, ia, M_SPREAD.getData(vS1, 1, ia) & xSpace, "", False) : Next
                Else
                    For ia As Integer = iROW1 To iRow - 1 : M_SPREAD.setData(vS1, 1, ia, M_SPREAD.getData(vS1, 1, ia), "", False) : Next
                End If
                iROW1 = iRow + 1 : iLine += 1
            End If

            ' Draws closing edges on the current last sheet row at columns 17–18 and 26–27. BB4
            ' supplies the thick left and bottom, and BB5 the thick right and bottom.
            vS1.Sheets(vS1.ActiveSheetIndex).Cells(vS1.ActiveSheet.RowCount - 1, 17, vS1.ActiveSheet.RowCount - 1, 17).Border = BB4
            vS1.Sheets(vS1.ActiveSheetIndex).Cells(vS1.ActiveSheet.RowCount - 1, 18, vS1.ActiveSheet.RowCount - 1, 18).Border = BB5

            vS1.Sheets(vS1.ActiveSheetIndex).Cells(vS1.ActiveSheet.RowCount - 1, 26, vS1.ActiveSheet.RowCount - 1, 26).Border = BB4
            vS1.Sheets(vS1.ActiveSheetIndex).Cells(vS1.ActiveSheet.RowCount - 1, 27, vS1.ActiveSheet.RowCount - 1, 27).Border = BB5

            ' Pads the sheet with empty rows up to the end of the current 59-row block. With 100
            ' records from pROW = 20, the last block holds (120 - 20) Mod 59 = 41 rows, so 18 rows
            ' are added. An exact multiple of 59 adds none, since the outer Mod turns 59 into 0.
            ' The padding rows start at iRow and host the side blocks and the column-1 caption.
            vS1.ActiveSheet.AddRows(iRow, (59 - ((iRow - pROW) Mod 59)) Mod 59)

            ''++*A 감가상각비 표시
            Dim G_iCol1 As Integer = 24
            ' G_iCol1 = 24 fixes the side-block columns: labels in 24 spanning into 25, amounts in
            ' 26 and percentages in 27. These borders outline the padding area: a gray right edge
            ' down column 27 and a gray bottom along the last row from column 1 to 27. Corner
            ' pieces go at columns 2 and 27.
            vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow, G_iCol1 + 3, vS1.ActiveSheet.RowCount - 1, G_iCol1 + 3).Border = BB8
            vS1.Sheets(vS1.ActiveSheetIndex).Cells(vS1.ActiveSheet.RowCount - 1, 1, vS1.ActiveSheet.RowCount - 1, G_iCol1 + 3).Border = BB9
            vS1.Sheets(vS1.ActiveSheetIndex).Cells(vS1.ActiveSheet.RowCount - 1, 2, vS1.ActiveSheet.RowCount - 1, 2).Border = BB10
            vS1.Sheets(vS1.ActiveSheetIndex).Cells(vS1.ActiveSheet.RowCount - 1, G_iCol1 + 3, vS1.ActiveSheet.RowCount - 1, G_iCol1 + 3).Border = BB11

            ''++*A 시트 포맷
            vS1.ActiveSheet.Cells(iRow, 2, vS1.ActiveSheet.RowCount - 1, vS1.ActiveSheet.ColumnCount - 1).Font = New Font("굴림", 5.5)
            ' The padding area from column 2 rightwards gets this font and alignment before any
            ' side block is written. The blocks set their own font and alignment afterwards, and
            ' those settings win for their cells.
            vS1.ActiveSheet.Cells(iRow, 2, vS1.ActiveSheet.RowCount - 1, vS1.ActiveSheet.ColumnCount - 1).HorizontalAlignment = CellHorizontalAlignment.Left
            vS1.ActiveSheet.Cells(iRow, 2, vS1.ActiveSheet.RowCount - 1, vS1.ActiveSheet.ColumnCount - 1).VerticalAlignment = CellVerticalAlignment.Center

            ''++*A 감가상각비 및 증설비 가져오기.

            ''+++*A 감가상각비

            If objJSEL.SelectedValue <> "" Then  '' 주간 합계 칼럼 선택 시
                '' 행에서 더하기 4줄을 더한다.
                iRow += 4    '' 감가상각 및 증설비 및 계정별 잔액 표시
            ElseIf OBJPSEL_CHK(0) = True And OBJPSEL_CHK(1) = True Then   ''사원 합계 
                ' iRow moves by 4 in every branch, with one exception: it moves 4 per row when
                ' Tables(1) has several rows, which stacks the blocks.
                If M_L_VAR.DS01.Tables(1).Rows.Count = 0 Then        ''감가상각 데이터가 없을 경우.
                    '' 다음에 나올 감가상각은 출력 하지 않는다.
                    iRow += 4
                Else
                    ' Copies row iRow, the first padding row, with its formatting to iRow + 4, the
                    ' row just under the depreciation block. Each record of Tables(1) then fills
                    ' four rows: captions in column 24, amounts in 26 and percentages in 27.
                    vS1.ActiveSheet.CopyRange(iRow, 0, iRow + 4, 0, 1, vS1.ActiveSheet.ColumnCount, False)
                    For Each dr_Row In M_L_VAR.DS01.Tables(1).Rows
                        M_SPREAD.setData(vS1, G_iCol1, iRow, "부서 감가상각비", "", False)
                        M_SPREAD.setData(vS1, G_iCol1, iRow + 1, "공용 감가상각비", "", False)
                        M_SPREAD.setData(vS1, G_iCol1, iRow + 2, "감가상각비 계", "", False)
                        M_SPREAD.setData(vS1, G_iCol1, iRow + 3, "감가상각비 적용손익", "", False)

                        ' Amounts use '#,##0' and are coloured blue when positive and red when
                        ' negative. A zero amount is left blank. The same rule repeats for the
                        ' public, total and profit rows.
                        If dr_Row.Item("POTCD_DEPRECIATION") > 0 Then
                            vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow, G_iCol1 + 2, iRow, G_iCol1 + 2).ForeColor = Color.Blue
                            M_SPREAD.setData(vS1, G_iCol1 + 2, iRow, Format(dr_Row.Item("POTCD_DEPRECIATION"), "#,##0"), "", False)
                        ElseIf dr_Row.Item("POTCD_DEPRECIATION") < 0 Then
                            vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow, G_iCol1 + 2, iRow, G_iCol1 + 2).ForeColor = Color.Red
                            M_SPREAD.setData(vS1, G_iCol1 + 2, iRow, Format(dr_Row.Item("POTCD_DEPRECIATION"), "#,##0"), "", False)
                        End If
                        ' Percentages use '#,##0.0'. A zero percentage is still shown as 0.0 when
                        ' its amount is nonzero, and it takes the amount's colour. So PER = 0 with
                        ' an amount of -500 prints 0.0 in red, while both being zero leaves the
                        ' cell blank.
                        If dr_Row.Item("PER_POTCD_DEPRECIATION") > 0 Then
                            vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow, G_iCol1 + 3, iRow, G_iCol1 + 3).ForeColor = Color.Blue
                            M_SPREAD.setData(vS1, G_iCol1 + 3, iRow, Format(dr_Row.Item("PER_POTCD_DEPRECIATION"), "#,##0.0"), "", False)
                        ElseIf dr_Row.Item("PER_POTCD_DEPRECIATION") < 0 Then
                            vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow, G_iCol1 + 3, iRow, G_iCol1 + 3).ForeColor = Color.Red
                            M_SPREAD.setData(vS1, G_iCol1 + 3, iRow, Format(dr_Row.Item("PER_POTCD_DEPRECIATION"), "#,##0.0"), "", False)
                        ElseIf dr_Row.Item("PER_POTCD_DEPRECIATION") = 0 And dr_Row.Item("POTCD_DEPRECIATION") > 0 Then
                            vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow, G_iCol1 + 3, iRow, G_iCol1 + 3).ForeColor = Color.Blue
                            M_SPREAD.setData(vS1, G_iCol1 + 3, iRow, Format(dr_Row.Item("PER_POTCD_DEPRECIATION"), "#,##0.0"), "", False)
                        ElseIf dr_Row.Item("PER_POTCD_DEPRECIATION") = 0 And dr_Row.Item("POTCD_DEPRECIATION") < 0 Then
                            vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow, G_iCol1 + 3, iRow, G_iCol1 + 3).ForeColor = Color.Red
                            M_SPREAD.setData(vS1, G_iCol1 + 3, iRow, Format(dr_Row.Item("PER_POTCD_DEPRECIATION"), "#,##0.0"), "", False)
                        End If


                        ' Row iRow + 1 carries the public figures under the same amount and
                        ' percentage rules as the row above.
                        If dr_Row.Item("PUBLIC_DEPRECIATION") > 0 Then
                            vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow + 1, G_iCol1 + 2, iRow + 1, G_iCol1 + 2).ForeColor = Color.Blue
                            M_SPREAD.setData(vS1, G_iCol1 + 2, iRow + 1, Format(dr_Row.Item("PUBLIC_DEPRECIATION"), "#,##0"), "", False)
                        ElseIf dr_Row.Item("PUBLIC_DEPRECIATION") < 0 Then
                            vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow + 1, G_iCol1 + 2, iRow + 1, G_iCol1 + 2).ForeColor = Color.Red
                            M_SPREAD.setData(vS1, G_iCol1 + 2, iRow + 1, Format(dr_Row.Item("PUBLIC_DEPRECIATION"), "#,##0"), "", False)
                        End If
                        If dr_Row.Item("PER_PUBLIC_DEPRECIATION") > 0 Then
                            vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow + 1, G_iCol1 + 3, iRow + 1, G_iCol1 + 3).ForeColor = Color.Blue
                            M_SPREAD.setData(vS1, G_iCol1 + 3, iRow + 1, Format(dr_Row.Item("PER_PUBLIC_DEPRECIATION"), "#,##0.0"), "", False)
                        ElseIf dr_Row.Item("PER_PUBLIC_DEPRECIATION") < 0 Then
                            vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow + 1, G_iCol1 + 3, iRow + 1, G_iCol1 + 3).ForeColor = Color.Red
                            M_SPREAD.setData(vS1, G_iCol1 + 3, iRow + 1, Format(dr_Row.Item("PER_PUBLIC_DEPRECIATION"), "#,##0.0"), "", False)
                        ElseIf dr_Row.Item("PER_PUBLIC_DEPRECIATION") = 0 And dr_Row.Item("PUBLIC_DEPRECIATION") > 0 Then
                            vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow + 1, G_iCol1 + 3, iRow + 1, G_iCol1 + 3).ForeColor = Color.Blue
                            M_SPREAD.setData(vS1, G_iCol1 + 3, iRow + 1, Format(dr_Row.Item("PER_PUBLIC_DEPRECIATION"), "#,##0.0"), "", False)
                        ElseIf dr_Row.Item("PER_PUBLIC_DEPRECIATION") = 0 And dr_Row.Item("PUBLIC_DEPRECIATION") < 0 Then
                            vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow + 1, G_iCol1 + 3, iRow + 1, G_iCol1 + 3).ForeColor = Color.Red
                            M_SPREAD.setData(vS1, G_iCol1 + 3, iRow + 1, Format(dr_Row.Item("PER_PUBLIC_DEPRECIATION"), "#,##0.0"), "", False)
                        End If

                        ' Row iRow + 2 carries the totals, again under the same amount and
                        ' percentage rules.
                        If dr_Row.Item("TOTAL_DEPRECIATION") > 0 Then
                            vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow + 2, G_iCol1 + 2, iRow + 2, G_iCol1 + 2).ForeColor = Color.Blue
                            M_SPREAD.setData(vS1, G_iCol1 + 2, iRow + 2, Format(dr_Row.Item("TOTAL_DEPRECIATION"), "#,##0"), "", False)
                        ElseIf dr_Row.Item("TOTAL_DEPRECIATION") < 0 Then
                            vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow + 2, G_iCol1 + 2, iRow + 2, G_iCol1 + 2).ForeColor = Color.Red
                            M_SPREAD.setData(vS1, G_iCol1 + 2, iRow + 2, Format(dr_Row.Item("TOTAL_DEPRECIATION"), "#,##0"), "", False)
                        End If
                        If dr_Row.Item("PER_TOTAL_DEPRECIATION") > 0 Then
                            vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow + 2, G_iCol1 + 3, iRow + 2, G_iCol1 + 3).ForeColor = Color.Blue
                            M_SPREAD.setData(vS1, G_iCol1 + 3, iRow + 2, Format(dr_Row.Item("PER_TOTAL_DEPRECIATION"), "#,##0.0"), "", False)
                        ElseIf dr_Row.Item("PER_TOTAL_DEPRECIATION") < 0 Then
                            vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow + 2, G_iCol1 + 3, iRow + 2, G_iCol1 + 3).ForeColor = Color.Red
                            M_SPREAD.setData(vS1, G_iCol1 + 3, iRow + 2, Format(dr_Row.Item("PER_TOTAL_DEPRECIATION"), "#,##0.0"), "", False)
                        ElseIf dr_Row.Item("PER_TOTAL_DEPRECIATION") = 0 And dr_Row.Item("TOTAL_DEPRECIATION") > 0 Then
                            vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow + 2, G_iCol1 + 3, iRow + 2, G_iCol1 + 3).ForeColor = Color.Blue
                            M_SPREAD.setData(vS1, G_iCol1 + 3, iRow + 2, Format(dr_Row.Item("PER_TOTAL_DEPRECIATION"), "#,##0.0"), "", False)
                        ElseIf dr_Row.Item("PER_TOTAL_DEPRECIATION") = 0 And dr_Row.Item("TOTAL_DEPRECIATION") < 0 Then
                            vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow + 2, G_iCol1 + 3, iRow + 2, G_iCol1 + 3).ForeColor = Color.Red
                            M_SPREAD.setData(vS1, G_iCol1 + 3, iRow + 2, Format(dr_Row.Item("PER_TOTAL_DEPRECIATION"), "#,##0.0"), "", False)
                        End If

                        ' Row iRow + 3 carries the profit figures. Unlike the three rows above, a
                        ' zero percentage here stays blank even when the profit amount is nonzero.
                        If dr_Row.Item("TOTAL_PROFITLOSS") > 0 Then
                            vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow + 3, G_iCol1 + 2, iRow + 3, G_iCol1 + 2).ForeColor = Color.Blue
                            M_SPREAD.setData(vS1, G_iCol1 + 2, iRow + 3, Format(dr_Row.Item("TOTAL_PROFITLOSS"), "#,##0"), "", False)
                        ElseIf dr_Row.Item("TOTAL_PROFITLOSS") < 0 Then
                            vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow + 3, G_iCol1 + 2, iRow + 3, G_iCol1 + 2).ForeColor = Color.Red
                            M_SPREAD.setData(vS1, G_iCol1 + 2, iRow + 3, Format(dr_Row.Item("TOTAL_PROFITLOSS"), "#,##0"), "", False)
                        End If
                        If dr_Row.Item("PER_TOTAL_PROFITLOSS") > 0 Then
                            vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow + 3, G_iCol1 + 3, iRow + 3, G_iCol1 + 3).ForeColor = Color.Blue
                            M_SPREAD.setData(vS1, G_iCol1 + 3, iRow + 3, Format(dr_Row.Item("PER_TOTAL_PROFITLOSS"), "#,##0.0"), "", False)
                        ElseIf dr_Row.Item("PER_TOTAL_PROFITLOSS") < 0 Then
                            vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow + 3, G_iCol1 + 3, iRow + 3, G_iCol1 + 3).ForeColor = Color.Red
                            M_SPREAD.setData(vS1, G_iCol1 + 3, iRow + 3, Format(dr_Row.Item("PER_TOTAL_PROFITLOSS"), "#,##0.0"), "", False)
                        End If

                        ' Each caption cell spans columns 24 and 25, so the captions sit next to
                        ' the two value columns.
                        vS1.ActiveSheet.Cells(iRow, G_iCol1).ColumnSpan = 2
                        vS1.ActiveSheet.Cells(iRow + 1, G_iCol1).ColumnSpan = 2
                        vS1.ActiveSheet.Cells(iRow + 2, G_iCol1).ColumnSpan = 2
                        vS1.ActiveSheet.Cells(iRow + 3, G_iCol1).ColumnSpan = 2

                        ' Formats the 4 by 4 block: zero top padding, 5.5-point font, centred
                        ' captions, right-aligned figures and text cell type. The total row gets
                        ' cRPTETOT3_TMS, the profit row gets cRPTETOT7_TMS, and all cells get gray
                        ' borders. BB12 on column 27 of the next row closes the block's lower
                        ' edge.
                        vS1.ActiveSheet.Cells(iRow, G_iCol1, iRow + 3, G_iCol1 + 3).CellPadding.Top = 0
                        vS1.ActiveSheet.Cells(iRow, G_iCol1, iRow + 3, G_iCol1 + 3).Font = New Font("굴림", 5.5)
                        vS1.ActiveSheet.Cells(iRow, G_iCol1, iRow + 3, G_iCol1).HorizontalAlignment = CellHorizontalAlignment.Center
                        vS1.ActiveSheet.Cells(iRow, G_iCol1 + 2, iRow + 3, G_iCol1 + 3).HorizontalAlignment = CellHorizontalAlignment.Right
                        vS1.ActiveSheet.Cells(iRow, G_iCol1, iRow + 3, G_iCol1 + 3).VerticalAlignment = CellVerticalAlignment.Center
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow + 2, G_iCol1, iRow + 2, G_iCol1 + 3).BackColor = cRPTETOT3_TMS
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow + 3, G_iCol1, iRow + 3, G_iCol1 + 3).BackColor = cRPTETOT7_TMS
                        vS1.ActiveSheet.Cells(iRow, G_iCol1, iRow + 3, G_iCol1 + 3).CellType = M_CTR.TextCellType1
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow, G_iCol1, iRow + 3, G_iCol1 + 3).Border = BB6

                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow + 4, G_iCol1 + 3, iRow + 4, G_iCol1 + 3).Border = BB12
                        ' Moves past the block. With one record, iRow ends four rows below the
                        ' first padding row, the same position the other branches reach.
                        iRow += 4
                    Next
                End If
            Else
                '' 부서별 
                iRow += 4    '' 감가상각 및 증설비 및 계정별 잔액 표시
            End If

            ''+**A 증설자금
            If vS1.ActiveSheetIndex = 0 And objPOTCD.Code = "" And OBJPSEL_CHK(0) = True And OBJPSEL_CHK(1) = True Then
                ' The extension block is drawn only on sheet 0 with no POTCD code and both check
                ' boxes set. Row iRow + 1 is first copied, with formatting, to iRow + 13. This
                ' copy runs before the Tables(2) check, so it happens even when there is no
                ' extension data.
                vS1.ActiveSheet.CopyRange(iRow + 1, 0, iRow + 13, 0, 1, vS1.ActiveSheet.ColumnCount, False)
                ' With no Tables(2) rows this branch writes nothing, so only the copied row above
                ' remains.
                If M_L_VAR.DS01.Tables(2).Rows.Count = 0 Then        ''증설비 데이터가 없을 경우.
                    '' 다음에 나올 증설비는 출력 하지 않는다.
                Else
                    ' In weekly mode the depreciation block was not drawn. The extension block
                    ' therefore starts at iRow - 4, the first padding row, and fills rows iRow - 4
                    ' to iRow + 8. Otherwise it goes below the depreciation block, starting at
                    ' iRow + 1.
                    If objJSEL.SelectedValue <> "" Then   ''주간 당월 계일 경우.
                        ' Every record of Tables(2) writes to the same 13 rows, so a later nonzero
                        ' figure replaces an earlier one and a zero leaves the cell as it was. The
                        ' captions go in column 24. Figures go in column 26, formatted '#,##0',
                        ' blue when positive and red when negative.
                        For Each dr_Row In M_L_VAR.DS01.Tables(2).Rows
                            M_SPREAD.setData(vS1, G_iCol1, iRow - 5 + 1, "기계증설비", "", False)
                            M_SPREAD.setData(vS1, G_iCol1, iRow - 5 + 2, "설비증설비", "", False)
                            M_SPREAD.setData(vS1, G_iCol1, iRow - 5 + 3, "건축증설비", "", False)
                            M_SPREAD.setData(vS1, G_iCol1, iRow - 5 + 4, "토지증설비", "", False)
                            M_SPREAD.setData(vS1, G_iCol1, iRow - 5 + 5, "기타증설비", "", False)
                            M_SPREAD.setData(vS1, G_iCol1, iRow - 5 + 6, "계", "", False)
                            M_SPREAD.setData(vS1, G_iCol1, iRow - 5 + 7, "기잔액", "", False)
                            M_SPREAD.setData(vS1, G_iCol1, iRow - 5 + 8, "증감액", "", False)
                            M_SPREAD.setData(vS1, G_iCol1, iRow - 5 + 9, "기본사송금액", "", False)
                            M_SPREAD.setData(vS1, G_iCol1, iRow - 5 + 10, "정기.보통.시재잔액", "", False)
                            M_SPREAD.setData(vS1, G_iCol1, iRow - 5 + 11, "정기예금잔액", "", False)
                            M_SPREAD.setData(vS1, G_iCol1, iRow - 5 + 12, "보통예금잔액", "", False)
                            M_SPREAD.setData(vS1, G_iCol1, iRow - 5 + 13, "시재보관잔액", "", False)

                            If dr_Row.Item("MACHINE_EXTENSION") > 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow - 5 + 1, G_iCol1 + 2, iRow - 5 + 1, G_iCol1 + 2).ForeColor = Color.Blue
                                M_SPREAD.setData(vS1, G_iCol1 + 2, iRow - 5 + 1, Format(dr_Row.Item("MACHINE_EXTENSION"), "#,##0"), "", False)
                            ElseIf dr_Row.Item("MACHINE_EXTENSION") < 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow - 5 + 1, G_iCol1 + 2, iRow - 5 + 1, G_iCol1 + 2).ForeColor = Color.Red
                                M_SPREAD.setData(vS1, G_iCol1 + 2, iRow - 5 + 1, Format(dr_Row.Item("MACHINE_EXTENSION"), "#,##0"), "", False)
                            End If
                            If dr_Row.Item("SULBI_EXTENSION") > 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow - 5 + 2, G_iCol1 + 2, iRow - 5 + 2, G_iCol1 + 2).ForeColor = Color.Blue
                                M_SPREAD.setData(vS1, G_iCol1 + 2, iRow - 5 + 2, Format(dr_Row.Item("SULBI_EXTENSION"), "#,##0"), "", False)
                            ElseIf dr_Row.Item("SULBI_EXTENSION") < 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow - 5 + 2, G_iCol1 + 2, iRow - 5 + 2, G_iCol1 + 2).ForeColor = Color.Red
                                M_SPREAD.setData(vS1, G_iCol1 + 2, iRow - 5 + 2, Format(dr_Row.Item("SULBI_EXTENSION"), "#,##0"), "", False)
                            End If

                            If dr_Row.Item("ARCHITECTURE_EXTENSION") > 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow - 5 + 3, G_iCol1 + 2, iRow - 5 + 3, G_iCol1 + 2).ForeColor = Color.Blue
                                M_SPREAD.setData(vS1, G_iCol1 + 2, iRow - 5 + 3, Format(dr_Row.Item("ARCHITECTURE_EXTENSION"), "#,##0"), "", False)
                            ElseIf dr_Row.Item("ARCHITECTURE_EXTENSION") < 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow - 5 + 3, G_iCol1 + 2, iRow - 5 + 3, G_iCol1 + 2).ForeColor = Color.Red
                                M_SPREAD.setData(vS1, G_iCol1 + 2, iRow - 5 + 3, Format(dr_Row.Item("ARCHITECTURE_EXTENSION"), "#,##0"), "", False)
                            End If
                            If dr_Row.Item("LAND_EXTENSION") > 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow - 5 + 4, G_iCol1 + 2, iRow - 5 + 4, G_iCol1 + 2).ForeColor = Color.Blue
                                M_SPREAD.setData(vS1, G_iCol1 + 2, iRow - 5 + 4, Format(dr_Row.Item("LAND_EXTENSION"), "#,##0"), "", False)
                            ElseIf dr_Row.Item("LAND_EXTENSION") < 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow - 5 + 4, G_iCol1 + 2, iRow - 5 + 4, G_iCol1 + 2).ForeColor = Color.Red
                                M_SPREAD.setData(vS1, G_iCol1 + 2, iRow - 5 + 4, Format(dr_Row.Item("LAND_EXTENSION"), "#,##0"), "", False)
                            End If

                            If dr_Row.Item("ETC_EXTENSION") > 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow - 5 + 5, G_iCol1 + 2, iRow - 5 + 5, G_iCol1 + 2).ForeColor = Color.Blue
                                M_SPREAD.setData(vS1, G_iCol1 + 2, iRow - 5 + 5, Format(dr_Row.Item("ETC_EXTENSION"), "#,##0"), "", False)
                            ElseIf dr_Row.Item("ETC_EXTENSION") < 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow - 5 + 5, G_iCol1 + 2, iRow - 5 + 5, G_iCol1 + 2).ForeColor = Color.Red
                                M_SPREAD.setData(vS1, G_iCol1 + 2, iRow - 5 + 5, Format(dr_Row.Item("ETC_EXTENSION"), "#,##0"), "", False)
                            End If

                            If dr_Row.Item("TOTAL_EXTENSION") > 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow - 5 + 6, G_iCol1 + 2, iRow - 5 + 6, G_iCol1 + 2).ForeColor = Color.Blue
                                M_SPREAD.setData(vS1, G_iCol1 + 2, iRow - 5 + 6, Format(dr_Row.Item("TOTAL_EXTENSION"), "#,##0"), "", False)
                            ElseIf dr_Row.Item("TOTAL_EXTENSION") < 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow - 5 + 6, G_iCol1 + 2, iRow - 5 + 6, G_iCol1 + 2).ForeColor = Color.Red
                                M_SPREAD.setData(vS1, G_iCol1 + 2, iRow - 5 + 6, Format(dr_Row.Item("TOTAL_EXTENSION"), "#,##0"), "", False)
                            End If
                            If dr_Row.Item("BALANCE_AMT") > 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow - 5 + 7, G_iCol1 + 2, iRow - 5 + 7, G_iCol1 + 2).ForeColor = Color.Blue
                                M_SPREAD.setData(vS1, G_iCol1 + 2, iRow - 5 + 7, Format(dr_Row.Item("BALANCE_AMT"), "#,##0"), "", False)
                            ElseIf dr_Row.Item("BALANCE_AMT") < 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow - 5 + 7, G_iCol1 + 2, iRow - 5 + 7, G_iCol1 + 2).ForeColor = Color.Red
                                M_SPREAD.setData(vS1, G_iCol1 + 2, iRow - 5 + 7, Format(dr_Row.Item("BALANCE_AMT"), "#,##0"), "", False)
                            End If

                            If dr_Row.Item("IN_DECREASE_AMT") > 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow - 5 + 8, G_iCol1 + 2, iRow - 5 + 8, G_iCol1 + 2).ForeColor = Color.Blue
                                M_SPREAD.setData(vS1, G_iCol1 + 2, iRow - 5 + 8, Format(dr_Row.Item("IN_DECREASE_AMT"), "#,##0"), "", False)
                            ElseIf dr_Row.Item("IN_DECREASE_AMT") < 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow - 5 + 8, G_iCol1 + 2, iRow - 5 + 8, G_iCol1 + 2).ForeColor = Color.Red
                                M_SPREAD.setData(vS1, G_iCol1 + 2, iRow - 5 + 8, Format(dr_Row.Item("IN_DECREASE_AMT"), "#,##0"), "", False)
                            End If

                            If dr_Row.Item("PURCHASE_AMT") > 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow - 5 + 9, G_iCol1 + 2, iRow - 5 + 9, G_iCol1 + 2).ForeColor = Color.Blue
                                M_SPREAD.setData(vS1, G_iCol1 + 2, iRow - 5 + 9, Format(dr_Row.Item("PURCHASE_AMT"), "#,##0"), "", False)
                            ElseIf dr_Row.Item("PURCHASE_AMT") < 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow - 5 + 9, G_iCol1 + 2, iRow - 5 + 9, G_iCol1 + 2).ForeColor = Color.Red
                                M_SPREAD.setData(vS1, G_iCol1 + 2, iRow - 5 + 9, Format(dr_Row.Item("PURCHASE_AMT"), "#,##0"), "", False)
                            End If


                            If dr_Row.Item("TOTAL_DEPOSIT_AMT") > 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow - 5 + 10, G_iCol1 + 2, iRow - 5 + 10, G_iCol1 + 2).ForeColor = Color.Blue
                                M_SPREAD.setData(vS1, G_iCol1 + 2, iRow - 5 + 10, Format(dr_Row.Item("TOTAL_DEPOSIT_AMT"), "#,##0"), "", False)
                            ElseIf dr_Row.Item("TOTAL_DEPOSIT_AMT") < 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow - 5 + 10, G_iCol1 + 2, iRow - 5 + 10, G_iCol1 + 2).ForeColor = Color.Red
                                M_SPREAD.setData(vS1, G_iCol1 + 2, iRow - 5 + 10, Format(dr_Row.Item("TOTAL_DEPOSIT_AMT"), "#,##0"), "", False)
                            End If
                            If dr_Row.Item("BALANCE_TIME_DEPOSIT_AMT") > 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow - 5 + 11, G_iCol1 + 2, iRow - 5 + 11, G_iCol1 + 2).ForeColor = Color.Blue
                                M_SPREAD.setData(vS1, G_iCol1 + 2, iRow - 5 + 11, Format(dr_Row.Item("BALANCE_TIME_DEPOSIT_AMT"), "#,##0"), "", False)
                            ElseIf dr_Row.Item("BALANCE_TIME_DEPOSIT_AMT") < 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow - 5 + 11, G_iCol1 + 2, iRow - 5 + 11, G_iCol1 + 2).ForeColor = Color.Red
                                M_SPREAD.setData(vS1, G_iCol1 + 2, iRow - 5 + 11, Format(dr_Row.Item("BALANCE_TIME_DEPOSIT_AMT"), "#,##0"), "", False)
                            End If

                            If dr_Row.Item("BALANCE_ORDINARY_DEPOSIT_AMT") > 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow - 5 + 12, G_iCol1 + 2, iRow - 5 + 12, G_iCol1 + 2).ForeColor = Color.Blue
                                M_SPREAD.setData(vS1, G_iCol1 + 2, iRow - 5 + 12, Format(dr_Row.Item("BALANCE_ORDINARY_DEPOSIT_AMT"), "#,##0"), "", False)
                            ElseIf dr_Row.Item("BALANCE_ORDINARY_DEPOSIT_AMT") < 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow - 5 + 12, G_iCol1 + 2, iRow - 5 + 12, G_iCol1 + 2).ForeColor = Color.Red
                                M_SPREAD.setData(vS1, G_iCol1 + 2, iRow - 5 + 12, Format(dr_Row.Item("BALANCE_ORDINARY_DEPOSIT_AMT"), "#,##0"), "", False)
                            End If
                            If dr_Row.Item("CASH_AMT") > 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow - 5 + 13, G_iCol1 + 2, iRow - 5 + 13, G_iCol1 + 2).ForeColor = Color.Blue
                                M_SPREAD.setData(vS1, G_iCol1 + 2, iRow - 5 + 13, Format(dr_Row.Item("CASH_AMT"), "#,##0"), "", False)
                            ElseIf dr_Row.Item("CASH_AMT") < 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow - 5 + 13, G_iCol1 + 2, iRow - 5 + 13, G_iCol1 + 2).ForeColor = Color.Red
                                M_SPREAD.setData(vS1, G_iCol1 + 2, iRow - 5 + 13, Format(dr_Row.Item("CASH_AMT"), "#,##0"), "", False)
                            End If
                        Next
                        ' Styling runs once, after all records. It sets gray box borders, the BB12
                        ' closing edge one row below, two-column captions and the 5.5-point font.
                        ' The total row (6th) and the deposit sum row (10th) are shaded with
                        ' cRPTETOT7_TMS.
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow - 5 + 1, G_iCol1, iRow - 5 + 13, G_iCol1 + 3).Border = BB6
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow - 5 + 14, G_iCol1 + 3, iRow - 5 + 14, G_iCol1 + 3).Border = BB12

                        vS1.ActiveSheet.Cells(iRow - 5 + 1, G_iCol1).ColumnSpan = 2
                        vS1.ActiveSheet.Cells(iRow - 5 + 2, G_iCol1).ColumnSpan = 2
                        vS1.ActiveSheet.Cells(iRow - 5 + 3, G_iCol1).ColumnSpan = 2
                        vS1.ActiveSheet.Cells(iRow - 5 + 4, G_iCol1).ColumnSpan = 2
                        vS1.ActiveSheet.Cells(iRow - 5 + 5, G_iCol1).ColumnSpan = 2
                        vS1.ActiveSheet.Cells(iRow - 5 + 6, G_iCol1).ColumnSpan = 2
                        vS1.ActiveSheet.Cells(iRow - 5 + 7, G_iCol1).ColumnSpan = 2
                        vS1.ActiveSheet.Cells(iRow - 5 + 8, G_iCol1).ColumnSpan = 2
                        vS1.ActiveSheet.Cells(iRow - 5 + 9, G_iCol1).ColumnSpan = 2
                        vS1.ActiveSheet.Cells(iRow - 5 + 10, G_iCol1).ColumnSpan = 2
                        vS1.ActiveSheet.Cells(iRow - 5 + 11, G_iCol1).ColumnSpan = 2
                        vS1.ActiveSheet.Cells(iRow - 5 + 12, G_iCol1).ColumnSpan = 2
                        vS1.ActiveSheet.Cells(iRow - 5 + 13, G_iCol1).ColumnSpan = 2

                        vS1.ActiveSheet.Cells(iRow - 5 + 1, G_iCol1, iRow - 5 + 13, G_iCol1 + 3).CellPadding.Top = 0
                        vS1.ActiveSheet.Cells(iRow - 5 + 1, G_iCol1, iRow - 5 + 13, G_iCol1 + 3).Font = New Font("굴림", 5.5)
                        vS1.ActiveSheet.Cells(iRow - 5 + 1, G_iCol1, iRow - 5 + 13, G_iCol1).HorizontalAlignment = CellHorizontalAlignment.Center
                        vS1.ActiveSheet.Cells(iRow - 5 + 1, G_iCol1 + 2, iRow - 5 + 13, G_iCol1 + 3).HorizontalAlignment = CellHorizontalAlignment.Right
                        vS1.ActiveSheet.Cells(iRow - 5 + 1, G_iCol1, iRow - 5 + 13, G_iCol1 + 3).VerticalAlignment = CellVerticalAlignment.Center
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow - 5 + 6, G_iCol1, iRow - 5 + 6, G_iCol1 + 3).BackColor = cRPTETOT7_TMS
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow - 5 + 10, G_iCol1, iRow - 5 + 10, G_iCol1 + 3).BackColor = cRPTETOT7_TMS
                        vS1.ActiveSheet.Cells(iRow - 5 + 1, G_iCol1, iRow - 5 + 13, G_iCol1 + 3).CellType = M_CTR.TextCellType1
                    Else
                        ' This is the same 13-row layout as the weekly case, shifted to start at
                        ' iRow + 1. With one depreciation record, row iRow sits between the two
                        ' blocks and carries the depreciation block's closing edge.
                        For Each dr_Row In M_L_VAR.DS01.Tables(2).Rows
                            M_SPREAD.setData(vS1, G_iCol1, iRow + 1, "기계증설비", "", False)
                            M_SPREAD.setData(vS1, G_iCol1, iRow + 2, "설비증설비", "", False)
                            M_SPREAD.setData(vS1, G_iCol1, iRow + 3, "건축증설비", "", False)
                            M_SPREAD.setData(vS1, G_iCol1, iRow + 4, "토지증설비", "", False)
                            M_SPREAD.setData(vS1, G_iCol1, iRow + 5, "기타증설비", "", False)
                            M_SPREAD.setData(vS1, G_iCol1, iRow + 6, "계", "", False)
                            M_SPREAD.setData(vS1, G_iCol1, iRow + 7, "기잔액", "", False)
                            M_SPREAD.setData(vS1, G_iCol1, iRow + 8, "증감액", "", False)
                            M_SPREAD.setData(vS1, G_iCol1, iRow + 9, "기본사송금액", "", False)
                            M_SPREAD.setData(vS1, G_iCol1, iRow + 10, "정기.보통.시재잔액", "", False)
                            M_SPREAD.setData(vS1, G_iCol1, iRow + 11, "정기예금잔액", "", False)
                            M_SPREAD.setData(vS1, G_iCol1, iRow + 12, "보통예금잔액", "", False)
                            M_SPREAD.setData(vS1, G_iCol1, iRow + 13, "시재보관잔액", "", False)

                            If dr_Row.Item("MACHINE_EXTENSION") > 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow + 1, G_iCol1 + 2, iRow + 1, G_iCol1 + 2).ForeColor = Color.Blue
                                M_SPREAD.setData(vS1, G_iCol1 + 2, iRow + 1, Format(dr_Row.Item("MACHINE_EXTENSION"), "#,##0"), "", False)
                            ElseIf dr_Row.Item("MACHINE_EXTENSION") < 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow + 1, G_iCol1 + 2, iRow + 1, G_iCol1 + 2).ForeColor = Color.Red
                                M_SPREAD.setData(vS1, G_iCol1 + 2, iRow + 1, Format(dr_Row.Item("MACHINE_EXTENSION"), "#,##0"), "", False)
                            End If
                            If dr_Row.Item("SULBI_EXTENSION") > 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow + 2, G_iCol1 + 2, iRow + 2, G_iCol1 + 2).ForeColor = Color.Blue
                                M_SPREAD.setData(vS1, G_iCol1 + 2, iRow + 2, Format(dr_Row.Item("SULBI_EXTENSION"), "#,##0"), "", False)
                            ElseIf dr_Row.Item("SULBI_EXTENSION") < 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow + 2, G_iCol1 + 2, iRow + 2, G_iCol1 + 2).ForeColor = Color.Red
                                M_SPREAD.setData(vS1, G_iCol1 + 2, iRow + 2, Format(dr_Row.Item("SULBI_EXTENSION"), "#,##0"), "", False)
                            End If

                            If dr_Row.Item("ARCHITECTURE_EXTENSION") > 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow + 3, G_iCol1 + 2, iRow + 3, G_iCol1 + 2).ForeColor = Color.Blue
                                M_SPREAD.setData(vS1, G_iCol1 + 2, iRow + 3, Format(dr_Row.Item("ARCHITECTURE_EXTENSION"), "#,##0"), "", False)
                            ElseIf dr_Row.Item("ARCHITECTURE_EXTENSION") < 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow + 3, G_iCol1 + 2, iRow + 3, G_iCol1 + 2).ForeColor = Color.Red
                                M_SPREAD.setData(vS1, G_iCol1 + 2, iRow + 3, Format(dr_Row.Item("ARCHITECTURE_EXTENSION"), "#,##0"), "", False)
                            End If
                            If dr_Row.Item("LAND_EXTENSION") > 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow + 4, G_iCol1 + 2, iRow + 4, G_iCol1 + 2).ForeColor = Color.Blue
                                M_SPREAD.setData(vS1, G_iCol1 + 2, iRow + 4, Format(dr_Row.Item("LAND_EXTENSION"), "#,##0"), "", False)
                            ElseIf dr_Row.Item("LAND_EXTENSION") < 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow + 4, G_iCol1 + 2, iRow + 4, G_iCol1 + 2).ForeColor = Color.Red
                                M_SPREAD.setData(vS1, G_iCol1 + 2, iRow + 4, Format(dr_Row.Item("LAND_EXTENSION"), "#,##0"), "", False)
                            End If

                            If dr_Row.Item("ETC_EXTENSION") > 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow + 5, G_iCol1 + 2, iRow + 5, G_iCol1 + 2).ForeColor = Color.Blue
                                M_SPREAD.setData(vS1, G_iCol1 + 2, iRow + 5, Format(dr_Row.Item("ETC_EXTENSION"), "#,##0"), "", False)
                            ElseIf dr_Row.Item("ETC_EXTENSION") < 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow + 5, G_iCol1 + 2, iRow + 5, G_iCol1 + 2).ForeColor = Color.Red
                                M_SPREAD.setData(vS1, G_iCol1 + 2, iRow + 5, Format(dr_Row.Item("ETC_EXTENSION"), "#,##0"), "", False)
                            End If

                            If dr_Row.Item("TOTAL_EXTENSION") > 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow + 6, G_iCol1 + 2, iRow + 6, G_iCol1 + 2).ForeColor = Color.Blue
                                M_SPREAD.setData(vS1, G_iCol1 + 2, iRow + 6, Format(dr_Row.Item("TOTAL_EXTENSION"), "#,##0"), "", False)
                            ElseIf dr_Row.Item("TOTAL_EXTENSION") < 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow + 6, G_iCol1 + 2, iRow + 6, G_iCol1 + 2).ForeColor = Color.Red
                                M_SPREAD.setData(vS1, G_iCol1 + 2, iRow + 6, Format(dr_Row.Item("TOTAL_EXTENSION"), "#,##0"), "", False)
                            End If
                            If dr_Row.Item("BALANCE_AMT") > 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow + 7, G_iCol1 + 2, iRow + 7, G_iCol1 + 2).ForeColor = Color.Blue
                                M_SPREAD.setData(vS1, G_iCol1 + 2, iRow + 7, Format(dr_Row.Item("BALANCE_AMT"), "#,##0"), "", False)
                            ElseIf dr_Row.Item("BALANCE_AMT") < 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow + 7, G_iCol1 + 2, iRow + 7, G_iCol1 + 2).ForeColor = Color.Red
                                M_SPREAD.setData(vS1, G_iCol1 + 2, iRow + 7, Format(dr_Row.Item("BALANCE_AMT"), "#,##0"), "", False)
                            End If

                            If dr_Row.Item("IN_DECREASE_AMT") > 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow + 8, G_iCol1 + 2, iRow + 8, G_iCol1 + 2).ForeColor = Color.Blue
                                M_SPREAD.setData(vS1, G_iCol1 + 2, iRow + 8, Format(dr_Row.Item("IN_DECREASE_AMT"), "#,##0"), "", False)
                            ElseIf dr_Row.Item("IN_DECREASE_AMT") < 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow + 8, G_iCol1 + 2, iRow + 8, G_iCol1 + 2).ForeColor = Color.Red
                                M_SPREAD.setData(vS1, G_iCol1 + 2, iRow + 8, Format(dr_Row.Item("IN_DECREASE_AMT"), "#,##0"), "", False)
                            End If

                            If dr_Row.Item("PURCHASE_AMT") > 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow + 9, G_iCol1 + 2, iRow + 9, G_iCol1 + 2).ForeColor = Color.Blue
                                M_SPREAD.setData(vS1, G_iCol1 + 2, iRow + 9, Format(dr_Row.Item("PURCHASE_AMT"), "#,##0"), "", False)
                            ElseIf dr_Row.Item("PURCHASE_AMT") < 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow + 9, G_iCol1 + 2, iRow + 9, G_iCol1 + 2).ForeColor = Color.Red
                                M_SPREAD.setData(vS1, G_iCol1 + 2, iRow + 9, Format(dr_Row.Item("PURCHASE_AMT"), "#,##0"), "", False)
                            End If


                            If dr_Row.Item("TOTAL_DEPOSIT_AMT") > 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow + 10, G_iCol1 + 2, iRow + 10, G_iCol1 + 2).ForeColor = Color.Blue
                                M_SPREAD.setData(vS1, G_iCol1 + 2, iRow + 10, Format(dr_Row.Item("TOTAL_DEPOSIT_AMT"), "#,##0"), "", False)
                            ElseIf dr_Row.Item("TOTAL_DEPOSIT_AMT") < 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow + 10, G_iCol1 + 2, iRow + 10, G_iCol1 + 2).ForeColor = Color.Red
                                M_SPREAD.setData(vS1, G_iCol1 + 2, iRow + 10, Format(dr_Row.Item("TOTAL_DEPOSIT_AMT"), "#,##0"), "", False)
                            End If
                            If dr_Row.Item("BALANCE_TIME_DEPOSIT_AMT") > 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow + 11, G_iCol1 + 2, iRow + 11, G_iCol1 + 2).ForeColor = Color.Blue
                                M_SPREAD.setData(vS1, G_iCol1 + 2, iRow + 11, Format(dr_Row.Item("BALANCE_TIME_DEPOSIT_AMT"), "#,##0"), "", False)
                            ElseIf dr_Row.Item("BALANCE_TIME_DEPOSIT_AMT") < 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow + 11, G_iCol1 + 2, iRow + 11, G_iCol1 + 2).ForeColor = Color.Red
                                M_SPREAD.setData(vS1, G_iCol1 + 2, iRow + 11, Format(dr_Row.Item("BALANCE_TIME_DEPOSIT_AMT"), "#,##0"), "", False)
                            End If

                            If dr_Row.Item("BALANCE_ORDINARY_DEPOSIT_AMT") > 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow + 12, G_iCol1 + 2, iRow + 12, G_iCol1 + 2).ForeColor = Color.Blue
                                M_SPREAD.setData(vS1, G_iCol1 + 2, iRow + 12, Format(dr_Row.Item("BALANCE_ORDINARY_DEPOSIT_AMT"), "#,##0"), "", False)
                            ElseIf dr_Row.Item("BALANCE_ORDINARY_DEPOSIT_AMT") < 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow + 12, G_iCol1 + 2, iRow + 12, G_iCol1 + 2).ForeColor = Color.Red
                                M_SPREAD.setData(vS1, G_iCol1 + 2, iRow + 12, Format(dr_Row.Item("BALANCE_ORDINARY_DEPOSIT_AMT"), "#,##0"), "", False)
                            End If
                            If dr_Row.Item("CASH_AMT") > 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow + 13, G_iCol1 + 2, iRow + 13, G_iCol1 + 2).ForeColor = Color.Blue
                                M_SPREAD.setData(vS1, G_iCol1 + 2, iRow + 13, Format(dr_Row.Item("CASH_AMT"), "#,##0"), "", False)
                            ElseIf dr_Row.Item("CASH_AMT") < 0 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow + 13, G_iCol1 + 2, iRow + 13, G_iCol1 + 2).ForeColor = Color.Red
                                M_SPREAD.setData(vS1, G_iCol1 + 2, iRow + 13, Format(dr_Row.Item("CASH_AMT"), "#,##0"), "", False)
                            End If
                        Next
                        ' This is the same one-time styling as the weekly layout, anchored at iRow
                        ' + 1 instead of iRow - 4.
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow + 1, G_iCol1, iRow + 13, G_iCol1 + 3).Border = BB6
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow + 14, G_iCol1 + 3, iRow + 14, G_iCol1 + 3).Border = BB12

                        vS1.ActiveSheet.Cells(iRow + 1, G_iCol1).ColumnSpan = 2
                        vS1.ActiveSheet.Cells(iRow + 2, G_iCol1).ColumnSpan = 2
                        vS1.ActiveSheet.Cells(iRow + 3, G_iCol1).ColumnSpan = 2
                        vS1.ActiveSheet.Cells(iRow + 4, G_iCol1).ColumnSpan = 2
                        vS1.ActiveSheet.Cells(iRow + 5, G_iCol1).ColumnSpan = 2
                        vS1.ActiveSheet.Cells(iRow + 6, G_iCol1).ColumnSpan = 2
                        vS1.ActiveSheet.Cells(iRow + 7, G_iCol1).ColumnSpan = 2
                        vS1.ActiveSheet.Cells(iRow + 8, G_iCol1).ColumnSpan = 2
                        vS1.ActiveSheet.Cells(iRow + 9, G_iCol1).ColumnSpan = 2
                        vS1.ActiveSheet.Cells(iRow + 10, G_iCol1).ColumnSpan = 2
                        vS1.ActiveSheet.Cells(iRow + 11, G_iCol1).ColumnSpan = 2
                        vS1.ActiveSheet.Cells(iRow + 12, G_iCol1).ColumnSpan = 2
                        vS1.ActiveSheet.Cells(iRow + 13, G_iCol1).ColumnSpan = 2

                        vS1.ActiveSheet.Cells(iRow + 1, G_iCol1, iRow + 13, G_iCol1 + 3).CellPadding.Top = 0
                        vS1.ActiveSheet.Cells(iRow + 1, G_iCol1, iRow + 13, G_iCol1 + 3).Font = New Font("굴림", 5.5)
                        vS1.ActiveSheet.Cells(iRow + 1, G_iCol1, iRow + 13, G_iCol1).HorizontalAlignment = CellHorizontalAlignment.Center
                        vS1.ActiveSheet.Cells(iRow + 1, G_iCol1 + 2, iRow + 13, G_iCol1 + 3).HorizontalAlignment = CellHorizontalAlignment.Right
                        vS1.ActiveSheet.Cells(iRow + 1, G_iCol1, iRow + 13, G_iCol1 + 3).VerticalAlignment = CellVerticalAlignment.Center
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow + 6, G_iCol1, iRow + 6, G_iCol1 + 3).BackColor = cRPTETOT7_TMS
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow + 10, G_iCol1, iRow + 10, G_iCol1 + 3).BackColor = cRPTETOT7_TMS
                        vS1.ActiveSheet.Cells(iRow + 1, G_iCol1, iRow + 13, G_iCol1 + 3).CellType = M_CTR.TextCellType1
                    End If
                End If
            End If

            ' Writes a vertical caption, one character every three line breaks, in column 1 of row
            ' iRow - 4. That row is the first padding row whenever iRow moved by exactly four
            ' above. Its RowSpan reaches the end of the 59-row block. With the first padding row
            ' at 120 and pROW = 20, (120 - 20) Mod 59 = 41 gives a span of 18, the same count the
            ' padding step added.
            M_SPREAD.setData(vS1, 1, iRow - 4, "특" & vbCrLf & vbCrLf & vbCrLf & "이" & vbCrLf & vbCrLf & vbCrLf & "사" & vbCrLf & vbCrLf & vbCrLf & "항", "", False)
            vS1.ActiveSheet.Cells(iRow - 4, 1, iRow - 4, 1).Font = New Font("굴림", 7)
            vS1.ActiveSheet.Cells(iRow - 4, 1, iRow - 4, 1).HorizontalAlignment = CellHorizontalAlignment.Center
            vS1.ActiveSheet.Cells(iRow - 4, 1, iRow - 4, 1).VerticalAlignment = CellVerticalAlignment.Center
            vS1.ActiveSheet.Cells(iRow - 4, 1).RowSpan = (59 - (((iRow - 4) - pROW) Mod 59)) Mod 59
            vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow - 4, 1, iRow - 4, 1).Border = BB6

            ' Resets every row from the template down to the uniform RHEIGHT, including the
            ' padding and side-block rows. iRow is reused as the loop counter, so its block
            ' position is lost from here on.
            For iRow = pROW To vS1.ActiveSheet.RowCount - 1
                vS1.ActiveSheet.SetRowHeight(iRow, RHEIGHT)
            Next

            ' The header is rebuilt only after the body is complete. The progress UI is then
            ' hidden, layout resumes, and M_SPREAD.SPR_END runs as the last step before True is
            ' returned.
            Call Me.HEADER_SETTING("")

            ProgressBar1.Visible = False : PanelP11.Visible = False
            vS1.ResumeLayout(True)
            M_SPREAD.SPR_END(vS1)
            Return True
        Catch ex As Exception
            ' Any exception lands here: a missing result column, a failing conversion or the query
            ' itself. The progress UI is hidden and layout is resumed so the control repaints. The
            ' exception goes to M_CTR.MsgLogBox and the method returns False, leaving whatever
            ' rows were already drawn.
            ProgressBar1.Visible = False : PanelP11.Visible = False
            vS1.ResumeLayout(True)
            Call M_CTR.MsgLogBox(ex)
            Return False
        End Try
    End Function

End Class
