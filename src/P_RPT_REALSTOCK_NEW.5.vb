' Loads a stock report from a stored procedure into the active sheet of the vS1 spreadsheet.
' DATA_SEARCH01 reads the form's filter controls, turns checkbox groups into comma-joined lists of
' quoted codes and combo choices into codes, and passes them to M_G_DB.PrcDS together with the
' active sheet index. Each returned row goes into a sheet row cloned from the template row at
' STARTROW, and its SEL value decides whether it is a detail, subtotal, total or grand-total line.
' Later passes tag column 0 or 1 in alternating blocks, fill a department title and, on sheet 1,
' span columns 13 to 15. The method shares pROW, H_FLAG, DS01, Dsu01, rHEIGHT, SPNAME and CPNAME
' with the rest of the class, and every exit path restores the grid's layout, visibility and
' enabled state.
Option Explicit On

Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model

Partial Public Class P_RPT_REALSTOCK_NEW
    Inherits Calvenex.B_PFP1

    ''' <summary>
    ''' STARTROW is the template row whose style each new row copies and into which the first result
    ''' row is written. Returns True once rows are loaded, and False when the query returns nothing
    ''' or any step throws.
    ''' </summary>
    Private Function DATA_SEARCH01(ByVal STARTROW As Integer) As Boolean
        Dim DR As DataRow = Nothing

        Dim ROWPOINT1 As Integer = 0
        Dim COLPOINT1 As Integer = 0
        Dim STOCK_NO As Integer = 0
        Dim STOCK_NO_COUNT As Integer = 0
        Dim COLPOINT11 As Integer = 0
        Dim COLPOINT2_V As Integer = 0 'SPREAD일반구분
        Dim TOTCOL As Integer = 0
        Dim SPANROW As Integer = 0
        Dim FSTOCK_NO As String = ""
        Dim SFSTOCK_NO As String = "  "
        Dim CFSTOCK_NO As String = "  "
        Dim FULL_SERIAL As String = ""
        Dim ERPCNT As Integer = 0
        Dim AA_011 As String = ""
        Dim ERP_CNT As Integer = 0
        Dim I As Integer = 0

        Dim OROW As Integer
        Dim TFLAG As Integer

        Dim SERIALNO As Integer
        Dim I_TC As Integer
        Dim DSGU As String
        Dim xSpace As String

        Dim DSEL As String
        Dim pgubun01 As String

        Dim Title_buse As String

        Dim tgubun As String
        Dim tteam As String
        Dim tsalesdivision As String

        Try
            OROW = pROW
            TFLAG = I

            ' The grid is disabled and the progress bar and panel are shown for the length of the
            ' load. Each exit path below turns these back.
            vS1.Enabled = False
            Me.ProgressBar1.Visible = True
            Me.PanelP11.Visible = True

            '////변수초기
            TextCellType1.ShrinkToFit = True
            '////
            If objLOC.cboText.SelectedValue = "001" Then
                ' Title_buse is chosen from the location code. When no branch matches it stays
                ' Nothing, and it is written only later, into the column headed by the process
                ' label.
                Title_buse = "구매"
            ElseIf objLOC.cboText.SelectedValue = "002" Or objLOC.cboText.SelectedValue = "003" Or objLOC.cboText.SelectedValue = "004" Or objLOC.cboText.SelectedValue = "005" Or objLOC.cboText.SelectedValue = "006" Then
                Title_buse = "편직"
            ElseIf objLOC.cboText.SelectedValue = "007" Or objLOC.cboText.SelectedValue = "008" Or objLOC.cboText.SelectedValue = "009" Then
                Title_buse = "염색"
            ElseIf objLOC.cboText.SelectedValue = "010" Or objLOC.cboText.SelectedValue = "011" Then
                Title_buse = "날염"
            ElseIf objLOC.cboText.SelectedValue = "012" Then
                Title_buse = "가공"
            ElseIf objLOC.cboText.SelectedValue = "013" Then
                Title_buse = "검사"
            ElseIf objLOC.cboText.SelectedValue = "014" Then
                Title_buse = "완성"
            End If

            ' Each checked box adds a code wrapped in doubled single quotes. ERP_CNT decides
            ' whether a separating comma comes first. With boxes 0 and 2 checked the result is "
            ' ''1'','''' ,  ''3'' ".
            ERP_CNT = 0
            If objBSEL(0) = True Then
                FSTOCK_NO = FSTOCK_NO & IIf(ERP_CNT > 0, ", ", "") & " ''1'',''''" & " "
                ERP_CNT = ERP_CNT + 1
            End If
            If objBSEL(1) = True Then
                FSTOCK_NO = FSTOCK_NO & IIf(ERP_CNT > 0, ", ", "") & " ''2''" & " "
                ERP_CNT = ERP_CNT + 1
            End If
            If objBSEL(2) = True Then
                FSTOCK_NO = FSTOCK_NO & IIf(ERP_CNT > 0, ", ", "") & " ''3''" & " "
                ERP_CNT = ERP_CNT + 1
            End If
            ' AA_011 carries the process code to the query, or an empty string when the control is
            ' blank.
            If Trim(objSTOCK_GONGJUNG.Code) <> "" Then
                AA_011 = objSTOCK_GONGJUNG.Code
            Else
                AA_011 = ""
            End If

            FULL_SERIAL = "USP_CALDANOR9000_RPT_SERACH_NEW_VER11"

            Dim ACODE As String
            Dim BCODE As String

            If objFCODE.Data <> "" Then
                ' ACODE is the text after the first "]" in objFCODE.Data. Data that is not empty
                ' but has no "]" makes Split return one element, so index 1 throws and the Catch
                ' block handles it.
                ACODE = Split(objFCODE.Data, "]")(1)
            Else
                ACODE = ""
            End If

            ' SPNAME and CPNAME are class-level. They are cleared here and rebuilt below as
            ' comma-joined names from every returned row.
            SPNAME = ""
            CPNAME = ""
            '////렉찾기ON OFF/////
            Dim RACK_CHK As String
            Dim ERD As Integer
            RACK_CHK = ""
            ERD = 0

            ' Rack choices build the same kind of list as FSTOCK_NO, using codes 001 to 004 and
            ' their own counter ERD.
            If objRACK_CHK(0) = True Then
                RACK_CHK = RACK_CHK & IIf(ERD > 0, ", ", "") & " ''001''" & " "
                ERD = ERD + 1
            End If
            If objRACK_CHK(1) = True Then
                RACK_CHK = RACK_CHK & IIf(ERD > 0, ", ", "") & " ''002''" & " "
                ERD = ERD + 1
            End If
            If objRACK_CHK(2) = True Then
                RACK_CHK = RACK_CHK & IIf(ERD > 0, ", ", "") & " ''003''" & " "
                ERD = ERD + 1
            End If
            If objRACK_CHK(3) = True Then
                RACK_CHK = RACK_CHK & IIf(ERD > 0, ", ", "") & " ''004''" & " "
                ERD = ERD + 1
            End If
            '////렉찾기ON OFF/////

            DSEL = ""
            ' DSEL is built only when at least one box is checked and otherwise goes to the query
            ' empty. Its items are joined with ", " and carry no padding. Boxes 1 and 3 give
            ' "''001'', ''003''".
            If objprccd.CheckedCount > 0 Then
                If objprccd(0) = True Then
                    DSEL = DSEL + IIf(ERPCNT > 0, ", ", "") + "''000''"
                    ERPCNT = ERPCNT + 1
                End If
                If objprccd(1) = True Then
                    DSEL = DSEL + IIf(ERPCNT > 0, ", ", "") + "''001''"
                    ERPCNT = ERPCNT + 1
                End If
                If objprccd(2) = True Then
                    DSEL = DSEL + IIf(ERPCNT > 0, ", ", "") + "''002''"
                    ERPCNT = ERPCNT + 1
                End If
                If objprccd(3) = True Then
                    DSEL = DSEL + IIf(ERPCNT > 0, ", ", "") + "''003''"
                    ERPCNT = ERPCNT + 1
                End If
                If objprccd(4) = True Then
                    DSEL = DSEL + IIf(ERPCNT > 0, ", ", "") + "''004''"
                    ERPCNT = ERPCNT + 1
                End If
                If objprccd(5) = True Then
                    DSEL = DSEL + IIf(ERPCNT > 0, ", ", "") + "''005''"
                    ERPCNT = ERPCNT + 1
                End If
            End If

            SERIALNO = 0
            I_TC = 0
            DSGU = ""
            xSpace = ""

            pgubun01 = ""

            ' The selected index maps 0 to "3", 1 to "1" and 2 to "2". Any other index leaves
            ' pgubun01 empty.
            Select Case objSJGU.SelectedIndex
                Case 0
                    pgubun01 = "3"
                Case 1
                    pgubun01 = "1"
                Case 2
                    pgubun01 = "2"
            End Select

            tgubun = ""
            ' The report mode comes from a suffix in the form's title. The first match wins, and
            ' tgubun stays empty when none matches. Only the value "GONGJUNG" is tested again
            ' later in this method.
            If InStr(Me.Text, "_바이어") <> 0 Then
                tgubun = "BUYER"
            ElseIf InStr(Me.Text, "_벤더") <> 0 Then
                tgubun = "VENDER"
            ElseIf InStr(Me.Text, "_공정") <> 0 Then
                tgubun = "GONGJUNG"
            ElseIf InStr(Me.Text, "_부서") <> 0 Then
                tgubun = "PART"
            ElseIf InStr(Me.Text, "_업체") <> 0 Then
                tgubun = "OUTBOUND"
            End If

            'TEAM검색
            tteam = ""

            ' Combo text other than the three listed items leaves tteam empty, the same as
            ' choosing the "all" item.
            If objTEAM_combo.SelectedItem = "전체" Then
                tteam = ""
            ElseIf objTEAM_combo.SelectedItem = "1팀" Then
                tteam = "001"
            ElseIf objTEAM_combo.SelectedItem = "2팀" Then
                tteam = "002"
            End If

            'tsalesdivision검색
            tsalesdivision = ""

            ' The sales-division combo maps its items the same way as the team combo.
            If OBJSALESDIVISION_COMBO.SelectedItem = "전체" Then
                tsalesdivision = ""
            ElseIf OBJSALESDIVISION_COMBO.SelectedItem = "1과" Then
                tsalesdivision = "001"
            ElseIf OBJSALESDIVISION_COMBO.SelectedItem = "2과" Then
                tsalesdivision = "002"
            End If

            ' The values are passed by position, so their order must match the parameters of the
            ' procedure named in FULL_SERIAL. The active sheet index is passed as well. The column
            ' layout read below also differs by sheet.
            DS01 = M_G_DB.PrcDS(FULL_SERIAL, cn,
                                   "", M_G_CONV.DATE2STR(objDATE.SDATE), objLOC.cboText.SelectedValue, RACK_CHK, objNO.Data,
                                   FSTOCK_NO, objSTNO.Data, objGCODE.Code, Trim(ACODE), objYCODE.Code,
                                   "실물재고조사표TIMEOUT(임시)", "", "", "", "", "", "", OBJBUSEO.Code, DSEL,
                                   pgubun01, tteam, AA_011, vS1.ActiveSheetIndex, tgubun, objPERSON.Code, objBu_combo.SelectedValue, objJBGU.SelectIndex, objWCHK.SelectIndex, objPsel.SelectIndex,
                                   tsalesdivision, "1")
            Me.Cursor = Cursors.Arrow

            ' For an empty result the sheet is still marked in H_FLAG, the user is told no data
            ' matched, and headers are reset. The method then returns False without touching any
            ' rows.
            If DS01.Tables(0).Rows.Count = 0 Then
                H_FLAG(vS1.ActiveSheetIndex) = 1
                Me.ProgressBar1.Visible = False
                Me.PanelP11.Visible = False

                MsgBoxEx("[조건]을 만족하는 [자료]가 없습니다.")

                Call HEADER_SETTING("")
                vS1.SuspendLayout()
                vS1.ResumeLayout(True)
                vS1.Enabled = True
                vS1.Visible = True
                SPR_END(vS1)

                Return False
            End If

            H_FLAG(vS1.ActiveSheetIndex) = 1

            ' Dsu01 is the row count plus one. The separate progress dialog from PRG_SET is used
            ' only for more than 10000 rows, while ProgressBar1 is sized for every load.
            Dsu01 = DS01.Tables(0).Rows.Count + 1
            vS1.Enabled = True
            ' The grid is hidden and its layout suspended so that it is not redrawn for each row
            ' added below.
            vS1.Visible = False
            vS1.SuspendLayout()

            If Dsu01 > 10000 Then Call PRG_SET(prg, Me, Dsu01)
            ProgressBar1.Maximum = DS01.Tables(0).Rows.Count + 1
            ROWPOINT1 = STARTROW

            ' FarPoint merges adjacent cells with equal text. With a Restricted policy, a column
            ' merges only where the column to its left also merges, so columns 2 to 9 group under
            ' column 0 on sheet 0 and under column 1 on the other sheets.
            If vS1.ActiveSheetIndex = 0 Then
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(0, MergePolicy.Always)
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(1, MergePolicy.Restricted)
            Else
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(1, MergePolicy.Always)
            End If

            vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(2, MergePolicy.Restricted)
            vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(3, MergePolicy.Restricted)
            vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(4, MergePolicy.Restricted)
            vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(5, MergePolicy.Restricted)
            vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(6, MergePolicy.Restricted)
            vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(7, MergePolicy.Restricted)
            vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(8, MergePolicy.Restricted)
            vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(9, MergePolicy.Restricted)

            If vS1.ActiveSheetIndex = 1 Then
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(10, MergePolicy.Restricted)
            End If
            ' COLPOINT2_V is the DataTable index of the column shown in sheet column 0, so sheet
            ' column c reads DR(c + COLPOINT2_V). If NUM sits at index 3, sheet column 2 shows
            ' table column 5. TOTCOL stays 0 on every path.
            If vS1.ActiveSheetIndex = 0 Or vS1.ActiveSheetIndex = 1 Then
                COLPOINT2_V = DS01.Tables(0).Columns.IndexOf("NUM")
                COLPOINT11 = 1
            Else
                COLPOINT2_V = DS01.Tables(0).Columns.IndexOf("BSEL_NAME")
                COLPOINT11 = 1
                TOTCOL = 0
            End If
            ROWPOINT1 = STARTROW
            SPANROW = STARTROW
            ' The template row is cleared of data and set to white so that the first result row
            ' starts from a blank, styled row.
            vS1.ActiveSheet.ClearRange(ROWPOINT1, 0, 1, vS1.ActiveSheet.ColumnCount, True)
            vS1.Sheets(vS1.ActiveSheetIndex).Cells(ROWPOINT1, 0, ROWPOINT1, vS1.ActiveSheet.ColumnCount - 1).BackColor = Color.FromArgb(255, 255, 255)

            For Each DR In DS01.Tables(0).Rows

                If ProgressBar1.Maximum > ROWPOINT1 Then
                    ProgressBar1.Value = ROWPOINT1 + 1
                    Call PRG_VALUE(prg, ROWPOINT1 + 1)
                End If

                ' From the second row on, a row is inserted and given a height of 22 on sheet 1 at
                ' or below pROW, or 13 otherwise. CopyRange with dataOnly False copies the
                ' template's data and style, and ClearRange with dataOnly True then removes the
                ' data and keeps the style.
                If ROWPOINT1 > STARTROW Then
                    If (vS1.ActiveSheetIndex = 1 And ROWPOINT1 >= pROW) Then
                        rHEIGHT = 22
                    Else
                        rHEIGHT = 13
                    End If

                    vS1.ActiveSheet.AddRows(ROWPOINT1, 1)
                    vS1.ActiveSheet.SetRowHeight(ROWPOINT1, rHEIGHT)

                    vS1.ActiveSheet.CopyRange(STARTROW, 0, ROWPOINT1, 0, 1, vS1.ActiveSheet.ColumnCount, False)
                    vS1.ActiveSheet.ClearRange(ROWPOINT1, 0, 1, vS1.ActiveSheet.ColumnCount, True)
                End If
                ' Non-blank SPNAME values are appended with a comma between them. SERIALNO stays 0
                ' in this method, so only the first branch runs.
                If Trim(DR("SPNAME")) <> "" Then
                    If SERIALNO = 0 Then
                        SPNAME += IIf(Trim(SPNAME) <> "", ",", "") + Trim(DR("SPNAME"))
                    Else
                        SPNAME += IIf(SPNAME <> "", ",", "") + Trim(DR("SPNAME"))
                    End If
                End If

                If Trim(DR("CPNAME")) <> "" Then
                    If SERIALNO = 0 Then
                        CPNAME += IIf(Trim(CPNAME) <> "", ",", "") + Trim(DR("CPNAME"))
                    Else
                        CPNAME += IIf(SPNAME <> "", ",", "") + Trim(DR("CPNAME"))
                    End If
                End If

                ' Every sheet column is filled from the row, so the table needs at least
                ' ColumnCount + COLPOINT2_V columns, or the DR indexer throws.
                For COLPOINT1 = 0 To vS1.ActiveSheet.ColumnCount - 1
                    vS1.Sheets(vS1.ActiveSheetIndex).Cells(ROWPOINT1, COLPOINT1).CellType = TextCellType1
                    Call setData(vS1, COLPOINT1, ROWPOINT1, DR(COLPOINT1 + COLPOINT2_V))

                    ' On detail rows (SEL "1"), a zero written as "0" or "0.00" is shown blank.
                    If (getData(vS1, COLPOINT1, ROWPOINT1) = "0" Or getData(vS1, COLPOINT1, ROWPOINT1) = "0.00") And Trim(DR("SEL")) = "1" Then
                        Call setData(vS1, COLPOINT1, ROWPOINT1, "")
                    End If
                    ' SEL is stored in column 0 and stno_sort in column 1 through setCell. The
                    ' getCell checks below read these back, separately from the displayed text.
                    Call setCell(vS1, 0, ROWPOINT1, DR("SEL"), "")
                    If objLOC.cboText.SelectedIndex <> "1" Then
                        Call setCell(vS1, 1, ROWPOINT1, DR("stno_sort"), "")
                    End If

                    ' Negative numbers turn red. Other numbers, and text starting with "^", turn
                    ' black. Any other empty value becomes a single space.
                    If IsNumeric(getData(vS1, COLPOINT1, ROWPOINT1)) Or Mid(getData(vS1, COLPOINT1, ROWPOINT1), 1, 1) = "^" Then
                        If IsNumeric(getData(vS1, COLPOINT1, ROWPOINT1)) AndAlso CDbl(getData(vS1, COLPOINT1, ROWPOINT1)) < 0 Then
                            vS1.ActiveSheet.Cells(ROWPOINT1, COLPOINT1).ForeColor = Color.Red
                        Else
                            vS1.ActiveSheet.Cells(ROWPOINT1, COLPOINT1).ForeColor = Color.Black
                        End If
                    Else
                        If getData(vS1, COLPOINT1, ROWPOINT1) = "" Then
                            Call setData(vS1, COLPOINT1, ROWPOINT1, " ")
                        End If
                    End If
                Next COLPOINT1

                ' On sheet 0, detail and subtotal rows are numbered in column 0. The count rises
                ' only on a detail row whose key differs from the previous row's key. The key is
                ' at offset +2 on process forms and +1 otherwise. Keys A, A, B give 1, 1, 2, and
                ' equal numbers then merge under the Always policy.
                If getCell(vS1, 0, ROWPOINT1) = "1" Or getCell(vS1, 0, ROWPOINT1) = "2" Then
                    If vS1.ActiveSheetIndex = 0 Then
                        If InStr(Me.Text, "공정") >= 1 Then
                            If SFSTOCK_NO <> DR(COLPOINT2_V + 2).ToString And DR("SEL") = 1 Then
                                STOCK_NO_COUNT = STOCK_NO_COUNT + 1
                                Call setData(vS1, 0, ROWPOINT1, STOCK_NO_COUNT)
                            Else
                                Call setData(vS1, 0, ROWPOINT1, STOCK_NO_COUNT)
                            End If
                            SFSTOCK_NO = DR(COLPOINT2_V + 2).ToString
                        Else
                            If SFSTOCK_NO <> DR(COLPOINT2_V + 1).ToString And DR("SEL") = 1 Then
                                STOCK_NO_COUNT = STOCK_NO_COUNT + 1
                                Call setData(vS1, 0, ROWPOINT1, STOCK_NO_COUNT)
                            Else
                                Call setData(vS1, 0, ROWPOINT1, STOCK_NO_COUNT)
                            End If
                            SFSTOCK_NO = DR(COLPOINT2_V + 1).ToString
                        End If
                    End If
                End If

                ' On process forms the subtotal and total labels go into column 2, with columns 0
                ' to 6 blanked or set to spaces. The other branch puts them in column 4. Labels
                ' pass through WORDCONV_LAN before display.
                If InStr(Me.Text, "공정") >= 1 Then
                    If DR("SEL") = "2" Then
                        Call setData(vS1, 0, ROWPOINT1, "")
                        Call setData(vS1, 1, ROWPOINT1, "")
                        Call setData(vS1, 2, ROWPOINT1, WORDCONV_LAN("소 계"))
                        Call setData(vS1, 3, ROWPOINT1, "")
                        Call setData(vS1, 4, ROWPOINT1, "")
                        Call setData(vS1, 5, ROWPOINT1, "")
                        Call setData(vS1, 6, ROWPOINT1, "")
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(ROWPOINT1, 0, ROWPOINT1, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT1_TMS
                    ElseIf DR("SEL") = "3" Then
                        Call setData(vS1, 0, ROWPOINT1, " ")
                        Call setData(vS1, 1, ROWPOINT1, " ")
                        Call setData(vS1, 2, ROWPOINT1, WORDCONV_LAN("합 계"))
                        Call setData(vS1, 3, ROWPOINT1, " ")
                        Call setData(vS1, 4, ROWPOINT1, " ")
                        Call setData(vS1, 5, ROWPOINT1, " ")
                        Call setData(vS1, 6, ROWPOINT1, " ")
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(ROWPOINT1, 0, ROWPOINT1, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT2_TMS
                    ElseIf DR("SEL") = "4" Then
                        ' On sheet 1 the grand-total label goes into column 1. Because COLPOINT11
                        ' is 1, the colour starts at column 0.
                        If vS1.ActiveSheetIndex = 1 Then
                            Call setData(vS1, 0, ROWPOINT1, "")
                            Call setData(vS1, 1, ROWPOINT1, WORDCONV_LAN("합 계"))
                            vS1.Sheets(vS1.ActiveSheetIndex).Cells(ROWPOINT1, COLPOINT11 - 1, ROWPOINT1, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT2_TMS
                        Else
                            Call setData(vS1, 0, ROWPOINT1, "   ")
                            Call setData(vS1, 1, ROWPOINT1, "   ")
                            Call setData(vS1, 2, ROWPOINT1, WORDCONV_LAN("전체합계"))
                            Call setData(vS1, 3, ROWPOINT1, "   ")
                            Call setData(vS1, 4, ROWPOINT1, "   ")
                            Call setData(vS1, 5, ROWPOINT1, "   ")
                            Call setData(vS1, 6, ROWPOINT1, "   ")
                            vS1.Sheets(vS1.ActiveSheetIndex).Cells(ROWPOINT1, 0, ROWPOINT1, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT7_TMS
                        End If
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(ROWPOINT1, COLPOINT11, ROWPOINT1, COLPOINT11).HorizontalAlignment = CellHorizontalAlignment.Center
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(ROWPOINT1, 2, ROWPOINT1, 2).VerticalAlignment = CellVerticalAlignment.Center
                    ElseIf DR("SEL") = "5" Then

                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(ROWPOINT1, TOTCOL, ROWPOINT1, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT7_TMS
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(ROWPOINT1, TOTCOL, ROWPOINT1, TOTCOL).HorizontalAlignment = CellHorizontalAlignment.Center
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(ROWPOINT1, TOTCOL, ROWPOINT1, TOTCOL).VerticalAlignment = CellVerticalAlignment.Center
                        Call setData(vS1, TOTCOL, ROWPOINT1, WORDCONV_LAN("전체합계"))

                        Call setData(vS1, 1, ROWPOINT1, "")
                    End If
                Else
                    ' Outside process forms the subtotal colour starts at column 2, so columns 0
                    ' and 1 keep the detail styling.
                    If DR("SEL") = "2" Then
                        Call setData(vS1, 2, ROWPOINT1, "")
                        Call setData(vS1, 3, ROWPOINT1, "")
                        Call setData(vS1, 4, ROWPOINT1, WORDCONV_LAN("소 계"))
                        Call setData(vS1, 5, ROWPOINT1, "")
                        Call setData(vS1, 6, ROWPOINT1, "")
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(ROWPOINT1, 2, ROWPOINT1, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT1_TMS
                    ElseIf DR("SEL") = "3" Then
                        Call setData(vS1, 0, ROWPOINT1, " ")
                        Call setData(vS1, 1, ROWPOINT1, " ")
                        Call setData(vS1, 2, ROWPOINT1, " ")
                        Call setData(vS1, 3, ROWPOINT1, " ")
                        Call setData(vS1, 4, ROWPOINT1, WORDCONV_LAN("합 계"))
                        Call setData(vS1, 5, ROWPOINT1, " ")
                        Call setData(vS1, 6, ROWPOINT1, " ")
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(ROWPOINT1, 0, ROWPOINT1, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT2_TMS
                    ElseIf DR("SEL") = "4" Then
                        If vS1.ActiveSheetIndex = 1 Then
                            Call setData(vS1, 0, ROWPOINT1, "")
                            Call setData(vS1, 1, ROWPOINT1, WORDCONV_LAN("합 계"))
                            vS1.Sheets(vS1.ActiveSheetIndex).Cells(ROWPOINT1, COLPOINT11 - 1, ROWPOINT1, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT2_TMS
                        Else
                            Call setData(vS1, 0, ROWPOINT1, "   ")
                            Call setData(vS1, 1, ROWPOINT1, "   ")
                            Call setData(vS1, 2, ROWPOINT1, "   ")
                            Call setData(vS1, 3, ROWPOINT1, "   ")
                            Call setData(vS1, 4, ROWPOINT1, WORDCONV_LAN("전체합계"))
                            Call setData(vS1, 5, ROWPOINT1, "   ")
                            Call setData(vS1, 6, ROWPOINT1, "   ")
                            vS1.Sheets(vS1.ActiveSheetIndex).Cells(ROWPOINT1, 0, ROWPOINT1, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT7_TMS
                        End If
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(ROWPOINT1, COLPOINT11, ROWPOINT1, COLPOINT11).HorizontalAlignment = CellHorizontalAlignment.Center
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(ROWPOINT1, 4, ROWPOINT1, 4).VerticalAlignment = CellVerticalAlignment.Center
                    ElseIf DR("SEL") = "5" Then

                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(ROWPOINT1, TOTCOL, ROWPOINT1, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT7_TMS
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(ROWPOINT1, TOTCOL, ROWPOINT1, TOTCOL).HorizontalAlignment = CellHorizontalAlignment.Center
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(ROWPOINT1, TOTCOL, ROWPOINT1, TOTCOL).VerticalAlignment = CellVerticalAlignment.Center
                        Call setData(vS1, TOTCOL, ROWPOINT1, WORDCONV_LAN("전체합계"))

                        Call setData(vS1, 1, ROWPOINT1, "")
                    End If
                End If
                ' On sheet 0, column 0 is handled in blocks of 50 rows counted from pROW, and the
                ' block ending at the result's last row is handled too. Blocks with an even TFLAG
                ' get a trailing space, so neighbouring blocks never hold equal text and the
                ' Always merge breaks at each boundary. With pROW 5, rows 5 to 54 get the space
                ' and rows 55 to 104 do not.
                If vS1.ActiveSheetIndex = 0 Then
                    If ROWPOINT1 > pROW And ((ROWPOINT1 - pROW + 1) Mod 50 = 0 Or (ROWPOINT1 - pROW + 1) = DS01.Tables(0).Rows.Count) Then
                        If TFLAG Mod 2 = 0 Then
                            xSpace = " "
                            For I_TC = OROW To ROWPOINT1
                                Call setData(vS1, 0, I_TC, getData(vS1, 0, I_TC) & xSpace)
                            Next
                        Else
                            For I_TC = OROW To ROWPOINT1
                                Call setData(vS1, 0, I_TC, getData(vS1, 0, I_TC))
                            Next

                        End If
                        OROW = ROWPOINT1 + 1
                        TFLAG = TFLAG + 1
                    End If
                End If
                ' ROWPOINT1 advances once per result row, so after the loop it is STARTROW plus
                ' the row count.
                ROWPOINT1 = ROWPOINT1 + 1
            Next DR

            ' The process title is filled only when the sheet has more than 9 non-empty rows. Each
            ' column whose header two rows above pROW reads the process label is checked. On
            ' process forms every detail or subtotal row gets Title_buse. Otherwise it is written
            ' only when the result has exactly two rows and columns 1, 4 and 5 of a detail row are
            ' blank.
            Dim R1 As Integer = 0, C1 As Integer = 0
            If vS1.ActiveSheet.NonEmptyRowCount > 9 Then
                For R1 = pROW To vS1.ActiveSheet.NonEmptyRowCount - 2
                    For C1 = 0 To vS1.ActiveSheet.NonEmptyColumnCount - 1
                        If getData(vS1, C1, pROW - 2) = "공정" Then
                            If tgubun = "GONGJUNG" Then
                                If getCell(vS1, 0, R1) = "1" Or getCell(vS1, 0, R1) = "2" Then
                                    Call setData(vS1, C1, R1, Title_buse)
                                End If
                            Else
                                If getCell(vS1, 0, R1) = "1" And DS01.Tables(0).Rows.Count = 2 And getData(vS1, 1, R1) = "" And getData(vS1, 4, R1) = "" And getData(vS1, 5, R1) = "" Then
                                    Call setData(vS1, C1, R1, Title_buse)
                                End If

                            End If
                        End If
                    Next
                Next
            End If

            SFSTOCK_NO = ""
            ' The rows left after the last full block on sheet 0 are closed here. If the loop
            ' already closed the block at the last row, OROW is past ROWPOINT1 - 1 and nothing
            ' changes.
            If vS1.ActiveSheetIndex = 0 Then
                If ROWPOINT1 > pROW Then
                    If TFLAG Mod 2 = 0 Then
                        xSpace = " "
                        For I_TC = OROW To ROWPOINT1 - 1
                            Call setData(vS1, 0, I_TC, getData(vS1, 0, I_TC) & xSpace)
                        Next
                    Else
                        For I_TC = OROW To ROWPOINT1 - 1
                            Call setData(vS1, 0, I_TC, getData(vS1, 0, I_TC))
                        Next
                    End If
                    OROW = ROWPOINT1 + 1
                    TFLAG = TFLAG + 1
                End If
            End If

            ' On sheet 1, COLPOINT1 is reused as a row index. Each row gets the last rHEIGHT, and
            ' column 1 is tagged in blocks of 26 rows with the same even/odd rule as sheet 0.
            If (vS1.ActiveSheetIndex = 1) Then
                For COLPOINT1 = STARTROW To ROWPOINT1 - 1
                    vS1.ActiveSheet.SetRowHeight(COLPOINT1, rHEIGHT)
                    If COLPOINT1 > pROW And (COLPOINT1 - pROW + 1) Mod 26 = 0 Then
                        If TFLAG Mod 2 = 0 Then
                            xSpace = " "
                            For I_TC = OROW To COLPOINT1
                                Call setData(vS1, 1, I_TC, getData(vS1, 1, I_TC) & xSpace)
                            Next
                        Else
                            For I_TC = OROW To COLPOINT1

                                Call setData(vS1, 1, I_TC, getData(vS1, 1, I_TC))
                            Next
                        End If
                        OROW = COLPOINT1 + 1
                        TFLAG = TFLAG + 1
                    End If
                Next

                ' After the For loop COLPOINT1 equals ROWPOINT1, so this closes the last block,
                ' from OROW to the final filled row.
                If TFLAG Mod 2 = 0 Then
                    xSpace = " "
                    For I_TC = OROW To COLPOINT1 - 1
                        Call setData(vS1, 1, I_TC, getData(vS1, 1, I_TC) & xSpace)
                    Next
                Else
                    For I_TC = OROW To COLPOINT1 - 1
                        Call setData(vS1, 1, I_TC, getData(vS1, 1, I_TC))
                    Next
                End If
                ' Columns 13 to 15 are spanned over each run of equal column-0 text, ending a run
                ' when the text changes. With STARTROW 5 and values X, X, Y, reaching row 7 spans
                ' rows 5 and 6 (a count of 2) and starts the next run at row 7.
                For I_TC = STARTROW To ROWPOINT1 - 1
                    If I_TC > STARTROW And DSGU <> getData(vS1, 0, I_TC).ToString Then
                        vS1.ActiveSheet.AddSpanCell(SPANROW, 13, I_TC - SPANROW, 1)
                        vS1.ActiveSheet.AddSpanCell(SPANROW, 14, I_TC - SPANROW, 1)
                        vS1.ActiveSheet.AddSpanCell(SPANROW, 15, I_TC - SPANROW, 1)
                        SPANROW = I_TC
                    End If
                    DSGU = getData(vS1, 0, I_TC).ToString
                Next
            End If
            ' Headers are rebuilt only after all rows are in place. The grid is then shown and
            ' re-enabled before returning True.
            Call HEADER_SETTING("")

            Me.ProgressBar1.Visible = False
            Me.PanelP11.Visible = False

            vS1.ResumeLayout(True)
            vS1.Enabled = True
            vS1.Visible = True
            SPR_END(vS1)

            Return True
        Catch ex As Exception
            Me.ProgressBar1.Visible = False
            Me.PanelP11.Visible = False
            vS1.ResumeLayout(True)
            vS1.Enabled = True
            vS1.Visible = True
            SPR_END(vS1)
            Call MsgLogBox(ex)
            Return False
        End Try
    End Function

End Class
