' Writes the report's title line and the block of selection criteria on its left side onto the
' active sheet of vS1. HEADER_SETTING finds the title cell as the first non-blank cell in the
' sheet body. It then builds a title from the form's filter and option controls, writes and styles
' that title, and finally calls LEFT_HEADER_SET. LEFT_HEADER_SET turns further option controls and
' values held in M_L_VAR into labelled lines in rows 0 to 14 of column 0, then merges those rows
' across columns. Both methods read the controls at the moment they are called, so the options
' must be chosen and the sheet must already hold its title cell before HEADER_SETTING runs.
Imports Calvenex.Core
Imports FarPoint.Win.Spread.ScrollingSetting
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports FarPoint.Win.Spread.SheetView


Partial Public Class P_RPT_SALES_BUYING
    Inherits Calvenex.B_PFP1

    ''' <summary>
    ''' The title is built from many small pieces. Each piece gets a leading space only when it is
    ''' non-empty, so joining them keeps single spaces between words and drops empty pieces without
    ''' leaving gaps.
    ''' </summary>
    Private Sub HEADER_SETTING(Optional ByVal xTITLE As String = "", Optional ByVal FLAG As Integer = 0, Optional ByVal H_FLAG() As Integer = Nothing)
        Dim SJ1, SJ2 As String
        Dim VJ1, VJ2, VJ3, VJ4, VJ5, VJ6, VJ8, VJ9 As String
        Dim EE1, EE2, EE3, EE4 As String
        Dim ee, gee As String
        Dim mEndRow2, mExcelRow As Integer
        Dim i, J As Integer
        SJ1 = ""
        SJ2 = ""
        VJ1 = ""
        VJ2 = ""
        VJ3 = ""
        VJ4 = ""
        VJ5 = ""
        VJ6 = ""
        VJ8 = ""
        VJ9 = ""
        EE1 = ""
        EE2 = ""
        EE3 = ""
        EE4 = ""

        ' Finds the title cell by scanning rows 8 to pROW - 4, and in each row columns 1 to
        ' ColumnCount - 2, stopping at the first cell with non-blank text. getData takes the
        ' column before the row, so mEndRow2 holds the column and mExcelRow holds the row. If
        ' nothing is found, both stay 0 and the title goes to row 0, column 0.
        For J = 8 To pROW - 4
            For i = 1 To vS1.ActiveSheet.ColumnCount - 2
                If Trim(M_SPREAD.getData(vS1, i, J)) <> "" Then
                    mEndRow2 = i
                    mExcelRow = J
                    Exit For
                End If
            Next
            ' Scanning starts at row 8, so mExcelRow is non-zero exactly when a cell was found,
            ' and that ends the outer loop.
            If mExcelRow <> 0 Then Exit For
        Next
        ' ee starts as Nothing, which VB compares equal to "", so the first label gets no leading
        ' dot. With both flags set, the result is cPSEL_DTAIL2.cPSEL_DTAIL1, and index 1 always
        ' comes first.
        If objPSEL(1) = True Then
            If ee = "" Then
                ee = ee & M_L_VAR.cPSEL_DTAIL2
            Else
                ee = ee & "." & M_L_VAR.cPSEL_DTAIL2
            End If
        End If
        If objPSEL(0) = True Then
            If ee = "" Then
                ee = ee & M_L_VAR.cPSEL_DTAIL1

            Else
                ee = ee & "." & M_L_VAR.cPSEL_DTAIL1
            End If
        End If
        ' objGUBUN4 picks the department label and objGUBUN6 picks the team label. A team is set
        ' only for matching pairs: for example, objGUBUN4 = 4 with objGUBUN6 = 5 gives a
        ' department but no team, and index 7 never sets a team.
        If objGUBUN4.SelectIndex = 1 Then
            gee = "편직부"
            If objGUBUN6.SelectIndex = 1 Then
                SJ2 = "원사팀"
            ElseIf objGUBUN6.SelectIndex = 2 And objGUBUN1.SelectIndex <> 3 Then
                SJ2 = "제직팀"
            ElseIf objGUBUN6.SelectIndex = 3 Then
                SJ2 = "검단출고팀"
            End If
        ElseIf objGUBUN4.SelectIndex = 2 Then
            gee = "염색부"
            If objGUBUN6.SelectIndex = 4 Then
                SJ2 = "생산팀"
            ElseIf objGUBUN6.SelectIndex = 5 Then
                SJ2 = "준비팀"
            End If
        ElseIf objGUBUN4.SelectIndex = 3 Then
            gee = "날염부"
            If objGUBUN6.SelectIndex = 4 Then
                SJ2 = "생산팀"
            ElseIf objGUBUN6.SelectIndex = 5 Then
                SJ2 = "준비팀"
            End If
        ElseIf objGUBUN4.SelectIndex = 4 Then
            gee = "가공부"
            If objGUBUN6.SelectIndex = 4 Then
                SJ2 = "생산팀"
            End If
        ElseIf objGUBUN4.SelectIndex = 5 Then
            gee = "검사부"
            If objGUBUN6.SelectIndex = 6 Then
                SJ2 = "검사팀"
            End If
        ElseIf objGUBUN4.SelectIndex = 6 Then
            gee = "완성부"
            If objGUBUN6.SelectIndex = 7 Then
                SJ2 = "완성팀"
            End If
        ElseIf objGUBUN4.SelectIndex = 7 Then
            gee = "생산부"
        End If

        ' The report-type label comes from objGUBUN5 when objGUBUN1 is 1 or 3, and from
        ' objGUBUN5_1 when it is 2. Any index without a branch leaves VJ1 empty.
        If objGUBUN1.SelectIndex = 1 Then
            If objGUBUN5.SelectIndex = 1 Then
                VJ1 = "오더수주"
            ElseIf objGUBUN5.SelectIndex = 2 Then
                VJ1 = "필요"
            ElseIf objGUBUN5.SelectIndex = 3 Then
                VJ1 = "입고"
            ElseIf objGUBUN5.SelectIndex = 4 Then
                VJ1 = "생산"
            ElseIf objGUBUN5.SelectIndex = 5 Then
                VJ1 = "출고"
            ElseIf objGUBUN5.SelectIndex = 6 Then
                VJ1 = "미출고"
            ElseIf objGUBUN5.SelectIndex = 7 Then
                VJ1 = "재고"
            ElseIf objGUBUN5.SelectIndex = 8 Then
                VJ1 = "입금청구"
            ElseIf objGUBUN5.SelectIndex = 9 Then
                VJ1 = "입금미청구"
            ElseIf objGUBUN5.SelectIndex = 10 Then
                VJ1 = "입금결제"
            ElseIf objGUBUN5.SelectIndex = 11 Then
                VJ1 = "입금미입금"
            ElseIf objGUBUN5.SelectIndex = 12 Then
                VJ1 = "처리종합"
            ElseIf objGUBUN5.SelectIndex = 13 Then
                VJ1 = "미처리종합"
            End If
        ElseIf objGUBUN1.SelectIndex = 2 Then
            If objGUBUN5_1.SelectIndex = 1 Then
                VJ1 = "작업지시서"
            ElseIf objGUBUN5_1.SelectIndex = 2 Then
                VJ1 = "필요"
            ElseIf objGUBUN5_1.SelectIndex = 3 Then
                VJ1 = "입고"
            ElseIf objGUBUN5_1.SelectIndex = 4 Then
                VJ1 = "생산"
            ElseIf objGUBUN5_1.SelectIndex = 5 Then
                VJ1 = "출고"
            ElseIf objGUBUN5_1.SelectIndex = 6 Then
                VJ1 = "미출고"
            ElseIf objGUBUN5_1.SelectIndex = 7 Then
                VJ1 = "재고"
            ElseIf objGUBUN5_1.SelectIndex = 8 Then
                VJ1 = "지급청구"
            ElseIf objGUBUN5_1.SelectIndex = 9 Then
                VJ1 = "지급미청구"
            ElseIf objGUBUN5_1.SelectIndex = 10 Then
                VJ1 = "지급결제"
            ElseIf objGUBUN5_1.SelectIndex = 11 Then
                VJ1 = "지급미지급"
            ElseIf objGUBUN5_1.SelectIndex = 12 Then
                VJ1 = "처리종합"
            ElseIf objGUBUN5_1.SelectIndex = 13 Then
                VJ1 = "미처리종합"
            End If
        ElseIf objGUBUN1.SelectIndex = 3 Then
            ' Comparison mode joins the two sides' labels with a dot. Indexes 6, 9, 11, 12 and 13
            ' have no pair here.
            If objGUBUN5.SelectIndex = 1 Then
                VJ1 = "오더수주.작업지시서"
            ElseIf objGUBUN5.SelectIndex = 2 Then
                VJ1 = "필요.필요"
            ElseIf objGUBUN5.SelectIndex = 3 Then
                VJ1 = "입고.입고"
            ElseIf objGUBUN5.SelectIndex = 4 Then
                VJ1 = "생산.생산"
            ElseIf objGUBUN5.SelectIndex = 5 Then
                VJ1 = "출고.출고"
            ElseIf objGUBUN5.SelectIndex = 7 Then
                VJ1 = "매출재고.매입재고"
            ElseIf objGUBUN5.SelectIndex = 8 Then
                VJ1 = "입금청구.지급청구"
            ElseIf objGUBUN5.SelectIndex = 10 Then
                VJ1 = "입금결제.지급결제"
            End If
            ' The suffix is added even when no pair matched, so objGUBUN5 = 6 gives VJ1 = " 차이".
            VJ1 = VJ1 & " 차이"
        End If

        If objGUBUN3.SelectIndex = 1 Then
            EE1 = "현황"
        Else
            EE1 = "내역"
        End If

        If objGUBUN2.SelectIndex = 1 Then
            EE2 = " 부서별"
        ElseIf objGUBUN2.SelectIndex = 2 Then
            ' When grouping by buyer, the chosen buyer's name is placed before the suffix, but
            ' only when a buyer code is set.
            If objBUYER.Code <> "" Then VJ8 = " " & objBUYER.Data
            EE2 = VJ8 & " 바이어별"
        ElseIf objGUBUN2.SelectIndex = 3 Then
            EE2 = VJ9 & " 벤더별"
        ElseIf objGUBUN2.SelectIndex = 4 Then
            EE2 = " 매입업체별"
        ElseIf objGUBUN2.SelectIndex = 5 Then
            EE2 = " 매출업체별"
        End If

        ' When no company code is chosen, a default all-companies label takes the company's place.
        SJ1 = IIf(objGCODE.Code <> "", objGCODE.Data, "전업체")
        VJ6 = IIf(objOUTGCODE.Code <> "", objOUTGCODE.Data, "")

        If Trim(objDEPT.cboText.SelectedValue) <> "" Then
            EE3 = "사업부"
        End If

        ' The part name and the team name are read from the PART_NAME and TEAM_NAME fields of the
        ' selected combo item.
        If objPART.cboText.SelectedValue <> "" Then
            EE4 = IIf(Trim(objPART.cboText.SelectedItem("PART_NAME")) <> "", Trim(objPART.cboText.SelectedItem("PART_NAME")), "")
        End If

        If objTEAM.cboText.SelectedValue <> "" Then
            VJ2 = IIf(Trim(objTEAM.cboText.SelectedItem("TEAM_NAME")) <> "", Trim(objTEAM.cboText.SelectedItem("TEAM_NAME")), "")
        End If

        VJ3 = IIf(objPERSON.Data <> "", objPERSON.Data, "")
        VJ4 = IIf(STNO <> "", "S/#" & STNO, "")

        If gee <> "" Then
            gee = " " & gee
        End If
        If SJ2 <> "" Then
            SJ2 = " " & SJ2
        End If
        If SJ1 <> "" Then
            SJ1 = " " & SJ1
        End If
        ' The division label is kept only when there is no part name; a part name replaces it.
        If EE3 <> "" And EE4 = "" Then
            EE3 = " " & EE3
        Else
            EE3 = ""
        End If
        If EE4 <> "" Then
            EE4 = " " & EE4
        End If
        If VJ2 <> "" Then
            VJ2 = " " & VJ2
        End If
        ' InStr returns a 1-based position or 0, so VJ5 is set when the sheet name contains any of
        ' the three substrings.
        If InStr(vS1.ActiveSheet.SheetName, "과") >= 1 Or InStr(vS1.ActiveSheet.SheetName, "담당") >= 1 Or InStr(vS1.ActiveSheet.SheetName, "스타일") >= 1 Then
            VJ5 = " 1과"
        End If
        If VJ3 <> "" Then
            VJ3 = " " & VJ3
        End If
        ' A style number overrides the organisation and person labels. The division, part, team,
        ' sheet and person labels are cleared, so the title names the style instead.
        If VJ4 <> "" Then
            VJ4 = " " & VJ4
            EE3 = ""
            EE4 = ""
            VJ2 = ""
            VJ5 = ""
            VJ3 = ""
        End If
        If VJ6 <> "" Then
            VJ6 = " " & VJ6
        End If
        ' EE4 is reused to hold the full title. Example: objGUBUN4 = 2, objGUBUN6 = 4, no company,
        ' objGUBUN1 = 1, objGUBUN5 = 3, objGUBUN2 = 1, objGUBUN3 = 1, with every other filter
        ' empty, gives " 염색부 생산팀 전업체 부서별 입고 현황".
        EE4 = ee & gee & SJ2 & SJ1 & EE3 & EE4 & VJ2 & VJ5 & VJ3 & VJ4 & EE2 & VJ6 & " " & VJ1 & " " & EE1

        M_SPREAD.setData(vS1, mEndRow2, mExcelRow, EE4, "", False)
        With vS1.Sheets(vS1.ActiveSheetIndex).Cells(mExcelRow, mEndRow2)
            .HorizontalAlignment = CellHorizontalAlignment.Center
            .VerticalAlignment = CellVerticalAlignment.Bottom
            ' The font size comes from REPORT_HEADER_FONT_SIZE, based on the title's length as
            ' read back from the cell. ShrinkToFit with wrapping turned off keeps the title on one
            ' line.
            .Font = New Font("굴림", M_L_CTRL.REPORT_HEADER_FONT_SIZE(Len(M_SPREAD.getData(vS1, mEndRow2, mExcelRow))), FontStyle.Bold Or FontStyle.Underline)
            TextCellType1.ShrinkToFit = True
            TextCellType1.WordWrap = False
            vS1.Sheets(vS1.ActiveSheetIndex).Cells(mExcelRow, mEndRow2).CellType = TextCellType1
        End With

        ' This runs after the title is written, so the left-hand block is always filled in on the
        ' same call.
        LEFT_HEADER_SET()
    End Sub

    ''' <summary>
    ''' Writes fifteen labelled lines into column 0, rows 0 to 14. Each label is passed through
    ''' WORDCONV_LAN and followed by " : " and its value.
    ''' </summary>
    Private Sub LEFT_HEADER_SET()

        Dim NU, QTYAMT, SALES, SEL, WSEL, WCHK, OCCUR, DTL, sVAT As String
        NU = "" : QTYAMT = "" : SALES = "" : SEL = "" : WSEL = "" : WCHK = "" : OCCUR = "" : DTL = "" : sVAT = ""

        ' The note after the date range appears only for modes 12 and 13 of either report-type
        ' control. The string "1" is compared through VB's implicit conversion.
        If objGUBUN5.SelectIndex = 12 Or objGUBUN5.SelectIndex = 13 Or objGUBUN5_1.SelectIndex = 12 Or objGUBUN5_1.SelectIndex = 13 Then
            If objNU.SelectIndex = "1" Then
                NU = " " & "(" & M_L_VAR.cNU1 & ")"
            Else
                NU = " " & "(" & M_L_VAR.cNU2 & ")"
            End If
        End If

        ''수량단위
        If OBJQTYAMT_CHK.SelectIndex = 1 Then
            QTYAMT = " " & M_L_VAR.cQTYAMT1
        ElseIf OBJQTYAMT_CHK.SelectIndex = 2 Then
            QTYAMT = " " & M_L_VAR.cQTYAMT2
        ElseIf OBJQTYAMT_CHK.SelectIndex = 3 Then
            QTYAMT = " " & M_L_VAR.cQTYAMT3
        End If

        '매출
        If objGUBUN1.SelectIndex = 1 Then
            SALES = " " & M_L_VAR.cSALES1
        ElseIf objGUBUN1.SelectIndex = 2 Then
            SALES = " " & M_L_VAR.cSALES2
        ElseIf objGUBUN1.SelectIndex = 3 Then
            SALES = " " & M_L_VAR.cSALES5
        End If

        ' SEL is still empty at this point, so whenever either PSEL flag is set it becomes cPsel1
        ' with no dot.
        If objPSEL(0) = True Or objPSEL(1) = True Then
            If SEL = "" Then
                SEL = SEL & M_L_VAR.cPsel1
            Else
                SEL = SEL & "." & M_L_VAR.cPsel1
            End If
        End If

        If objJBGU.SelectIndex = 1 Then
            WSEL = M_L_VAR.cWSEL1
        ElseIf objJBGU.SelectIndex = 2 Then
            WSEL = M_L_VAR.cWSEL2
        ElseIf objJBGU.SelectIndex = 3 Then
            WSEL = M_L_VAR.cWSEL3
        End If

        If objWCHK.SelectIndex = 1 Then
            WCHK = M_L_VAR.cWCHK1
        ElseIf objWCHK.SelectIndex = 2 Then
            WCHK = M_L_VAR.cWCHK2
        ElseIf objWCHK.SelectIndex = 3 Then
            WCHK = M_L_VAR.cWCHK3
        End If

        ' Index 2 maps to cOCCUR3 here and to cDTL3 below; any other index leaves that line's
        ' value empty.
        If objOccur.SelectIndex = 1 Then
            OCCUR = M_L_VAR.cOCCUR1
        ElseIf objOccur.SelectIndex = 2 Then
            OCCUR = M_L_VAR.cOCCUR3
        End If

        If objPRI.SelectIndex = 1 Then
            DTL = M_L_VAR.cDTL1
        ElseIf objPRI.SelectIndex = 2 Then
            DTL = M_L_VAR.cDTL3
        End If
        ' Copies PRGTAG into shared module state before checking whether row 0 should show the tag
        ' in parentheses.
        M_L_VAR.cPRGTAG = PRGTAG
        ' VAT wording is added only when quantity/amount option 2 is combined with modes 8 to 11
        ' of either report-type control. OBJVAT index 1 selects cVAT1, and any other index selects
        ' cVAT2.
        If OBJQTYAMT_CHK.SelectIndex = "2" And (objGUBUN5.SelectIndex = "8" Or objGUBUN5.SelectIndex = "9" Or objGUBUN5.SelectIndex = "10" Or objGUBUN5.SelectIndex = "11" Or objGUBUN5_1.SelectIndex = "8" Or objGUBUN5_1.SelectIndex = "9" Or objGUBUN5_1.SelectIndex = "10" Or objGUBUN5_1.SelectIndex = "11") Then    ''부가세포함 처리경우
            If OBJVAT.SelectIndex = 1 Then
                sVAT = " " & M_L_VAR.cVAT1
            Else
                sVAT = " " & M_L_VAR.cVAT2
            End If
        End If
        If M_L_VAR.cPRGTAG <> "" Then
            M_SPREAD.setData(vS1, 0, 0, M_G_FILE.WORDCONV_LAN("사업장") & " : " & M_L_VAR.cLeftHeader1 & " (" & M_L_VAR.cPRGTAG & ")", "", False)
        Else
            M_SPREAD.setData(vS1, 0, 0, M_G_FILE.WORDCONV_LAN("사업장") & " : " & M_L_VAR.cLeftHeader1, "", False)
        End If
        ' Both dates are formatted by DATE2STRINGDATE2, and the NU note follows them when it was
        ' set.
        M_SPREAD.setData(vS1, 0, 1, M_G_FILE.WORDCONV_LAN("조회일") & " : " & M_G_CONV.DATE2STRINGDATE2(objDATE.SDATE, "") & " ~ " & M_G_CONV.DATE2STRINGDATE2(objDATE.EDATE, "") & NU, "", False)
        M_SPREAD.setData(vS1, 0, 2, M_G_FILE.WORDCONV_LAN("작성일") & " : " & M_G_FILE.WORDCONV_LAN(M_G_DB.SQLServer_Now_Word), "", False)
        ' The author line shows cADMIN instead of the user's name when Pub.SAN equals cPEACESAN.
        M_SPREAD.setData(vS1, 0, 3, M_G_FILE.WORDCONV_LAN("작성자") & " : " & IIf(M_L_VAR.Pub.SAN = M_L_VAR.cPEACESAN, M_L_VAR.cADMIN, M_L_VAR.Pub.NAM), "", False)
        M_SPREAD.setData(vS1, 0, 4, M_G_FILE.WORDCONV_LAN("기준①") & " : " & SALES & QTYAMT & sVAT, "", False)
        ' Rows 5, 6, 7, 11 and 14 print fixed module values or fixed text, not selections from the
        ' form's controls.
        M_SPREAD.setData(vS1, 0, 5, M_G_FILE.WORDCONV_LAN("기준②") & " : " & M_L_VAR.cNATION3, "", False)
        M_SPREAD.setData(vS1, 0, 6, M_G_FILE.WORDCONV_LAN("기준③") & " : " & M_L_VAR.cJSEL4, "", False)
        M_SPREAD.setData(vS1, 0, 7, M_G_FILE.WORDCONV_LAN("기준④") & " : " & M_L_VAR.cOSEL3, "", False)
        M_SPREAD.setData(vS1, 0, 8, M_G_FILE.WORDCONV_LAN("구분①") & " : " & SEL, "", False)
        M_SPREAD.setData(vS1, 0, 9, M_G_FILE.WORDCONV_LAN("구분②") & " : " & WSEL, "", False)
        M_SPREAD.setData(vS1, 0, 10, M_G_FILE.WORDCONV_LAN("구분③") & " : " & WCHK, "", False)
        M_SPREAD.setData(vS1, 0, 11, M_G_FILE.WORDCONV_LAN("구분④") & " : " & M_L_VAR.cSCHK2, "", False)
        M_SPREAD.setData(vS1, 0, 12, M_G_FILE.WORDCONV_LAN("세부①") & " : " & OCCUR, "", False)
        M_SPREAD.setData(vS1, 0, 13, M_G_FILE.WORDCONV_LAN("세부②") & " : " & DTL, "", False)
        M_SPREAD.setData(vS1, 0, 14, M_G_FILE.WORDCONV_LAN("원산지") & " : " & "전체", "", False)

        ' Rows 5, 7, 11 and 14 are printed in light gray; row 6 keeps the default color.
        vS1.Sheets(vS1.ActiveSheetIndex).Cells(5, 0).ForeColor = Color.LightGray
        vS1.Sheets(vS1.ActiveSheetIndex).Cells(7, 0).ForeColor = Color.LightGray
        vS1.Sheets(vS1.ActiveSheetIndex).Cells(11, 0).ForeColor = Color.LightGray
        vS1.Sheets(vS1.ActiveSheetIndex).Cells(14, 0).ForeColor = Color.LightGray

        ' The whole block uses a 4-point font, no top padding and left alignment.
        vS1.ActiveSheet.Cells(0, 0, 14, 0).CellPadding.Top = 0
        vS1.ActiveSheet.Cells(0, 0, 14, 0).Font = New Font("굴림", 4)
        vS1.ActiveSheet.Cells(0, 0, 14, 0).HorizontalAlignment = CellHorizontalAlignment.Left

        ' Rows 0 to 7 are merged across five columns, so longer criteria text can run past column
        ' 0.
        vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(0, 0, 1, 5)
        vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(1, 0, 1, 5)
        vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(2, 0, 1, 5)
        vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(3, 0, 1, 5)
        vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(4, 0, 1, 5)
        vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(5, 0, 1, 5)
        vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(6, 0, 1, 5)
        vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(7, 0, 1, 5)

        ' Rows 8 to 14 are each merged across only two columns.
        vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(8, 0, 1, 2)
        vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(9, 0, 1, 2)
        vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(10, 0, 1, 2)
        vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(11, 0, 1, 2)
        vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(12, 0, 1, 2)
        vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(13, 0, 1, 2)
        vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(14, 0, 1, 2)
    End Sub

End Class
