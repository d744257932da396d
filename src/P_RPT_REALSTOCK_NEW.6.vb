Imports CMCL020.M_CONNECT
Imports CMCL020.M_COMMAND
Imports CMCL020.M_SPREAD
Imports CMCL020.M_FILE
Imports CMCL020.M_FORM
Imports CMCL020.M_PROPERTY
Partial Public Class P_RPT_REALSTOCK_NEW
    Inherits B_PFP1
    ''' <summary>
    ''' Builds the report title block on the active sheet of vS1. Labels are taken from the
    ''' business-unit combo, the sample/main-work checkboxes and the form's Text. The location code
    ''' in objLOC picks a department prefix and a title width. The method then merges the header
    ''' cells, writes the title into the top-left cell of the title area, and styles that one cell.
    ''' If no location code matches, no spans or title are written, and only the final styling runs
    ''' on the MROW/MCOL fallback cell.
    ''' </summary>
    Private Sub HEADER_SETTING(Optional ByVal xTITLE As String = "", Optional ByVal FLAG As Integer = 0, Optional ByVal H_FLAG As Integer() = Nothing)

        ' MROW and MCOL end up as the row and column of the single cell that receives the title
        ' text and the final font styling.
        Dim MROW As Integer = 0 '총량
        Dim MCOL As Integer = 0 '업체명
        Dim SBUN As String = "" '본작업 샘플
        '헤드설정 화면/출력 

        TextCellType1.ShrinkToFit = True


        ' These values are only a fallback. Each location branch below overwrites MROW with 12 and
        ' MCOL with 2 or 3. With no matching location, sheet 0 styles cell (12,5) and any other
        ' sheet styles cell (0,0).
        Select Case vS1.ActiveSheetIndex
            Case 0
                MROW = 12
                MCOL = 5
        End Select

        ' setData is given the column before the row, as the later call matching Cells(MROW, MCOL)
        ' shows. So this clears row 9 at column 2 on forms whose Text contains "_공정" and at column
        ' 3 otherwise, which is the same 2/3 split used for MCOL below.
        If InStr(Me.Text, "_공정") >= 1 Then
            Call setData(vS1, 2, 9, "", "")
        Else
            Call setData(vS1, 3, 9, "", "")
        End If

        ' BU_STR goes into the title only when the OBJBUSEO field is blank, as a fallback label
        ' for the business unit.
        Dim BU_STR As String = ""

        ' SelectedIndex is an integer, so these string literals are converted for the comparison.
        ' Indexes 1, 2 and 0 get a label. Any other index, such as -1 with nothing selected,
        ' leaves BU_STR empty.
        If Me.objBu_combo.SelectedIndex = "1" Then
            BU_STR = "KR 사업부"
        ElseIf Me.objBu_combo.SelectedIndex = "2" Then
            BU_STR = "VN 사업부"
        ElseIf Me.objBu_combo.SelectedIndex = "0" Then
            BU_STR = "KR.VN 사업부"
        End If

        ' SBUN is prefixed directly to the title. Both boxes checked gives a combined label, a
        ' single box takes its text from M_L_VAR, and neither checked leaves the prefix empty.
        If Me.objBSEL(0) = True And Me.objBSEL(1) = True Then
            SBUN = "샘플.본작업"
        ElseIf Me.objBSEL(0) = True Then
            SBUN = M_L_VAR.cPSEL_DTAIL1
        ElseIf Me.objBSEL(1) = True Then
            SBUN = M_L_VAR.cPSEL_DTAIL2
        End If

        ' Runs before any spans are added to the title rows.
        Call LEFT_HEADER_SET() '비고사항 출력

        Dim cCUR As String
        ' Index 1 or 2 picks the matching M_L_VAR label. Every other index, including an
        ' unselected one, falls to the third label.
        If Me.objJBGU.SelectIndex = 1 Then
            cCUR = M_L_VAR.cWSEL1
        ElseIf Me.objJBGU.SelectIndex = 2 Then
            cCUR = M_L_VAR.cWSEL2
        Else
            cCUR = M_L_VAR.cWSEL3
        End If

        Dim xSTRING As String = ""

        ' InStr returns the 1-based match position or 0, and a nonzero result counts as True. The
        ' first marker found in this order wins. If the form Text holds none of them, xSTRING
        ' stays empty and the title carries two spaces before the fixed suffix.
        If InStr(Me.Text, "_바이어") Then
            xSTRING = "바이어별"
        ElseIf InStr(Me.Text, "_벤더") Then
            xSTRING = "벤더별"
        ElseIf InStr(Me.Text, "_공정") Then
            xSTRING = "공정별"
        ElseIf InStr(Me.Text, "_부서") Then
            xSTRING = "부서별"
        ElseIf InStr(Me.Text, "_업체") Then
            xSTRING = "업체별"
        End If

        Dim cCHK As String
        ' When OBJWCHK is disabled, cCHK is never assigned and stays Nothing.
        If OBJWCHK.Enabled = True Then
            If OBJWCHK.SelectIndex = 1 Then
                cCHK = M_L_VAR.cWCHK1
            ElseIf OBJWCHK.SelectIndex = 2 Then
                cCHK = M_L_VAR.cWCHK2
            Else
                cCHK = M_L_VAR.cWCHK3
            End If
        End If


        ' Every location branch rebuilds the xTITLE parameter, so a title passed in by the caller
        ' is discarded whenever a code from 001 to 014 is selected. Each title is assembled in the
        ' same order: a location prefix, the department text or BU_STR, the team and sales
        ' division (skipped when blank or "전체"), a style or number field, the person, xSTRING,
        ' then a fixed suffix.
        If objLOC.cboText.SelectedIndex = "001" Then
            ' Only this location appends OBJTMS_STYLE; the others append objSTNO. Like objSTNO, it
            ' is appended with no leading space, so it runs straight onto the preceding text. For
            ' example, a blank department, combo index 1, team and division "전체", and style "AB12"
            ' give " 원사부 원사창고 KR 사업부AB12" before the person and suffix.
            xTITLE = " 원사부 원사창고" & IIf(Trim(OBJBUSEO.Data) <> "", " " & Trim(OBJBUSEO.Data), " " & BU_STR) & IIf(Trim(objTEAM_combo.SelectedItem) = "전체" Or Trim(objTEAM_combo.SelectedItem) = "", "", " " & Trim(objTEAM_combo.SelectedItem)) & IIf(Trim(OBJSALESDIVISION_COMBO.SelectedItem) = "전체" Or Trim(OBJSALESDIVISION_COMBO.SelectedItem) = "", "", " " & Trim(OBJSALESDIVISION_COMBO.SelectedItem)) & IIf(Trim(OBJTMS_STYLE.Data) <> "", Trim(OBJTMS_STYLE.Data), "") & IIf(objPERSON.Data <> "", " " & objPERSON.Data, "") & " " & xSTRING & " 실물재고" & " 전체체크"

            ' This test looks for "공정" anywhere in the form Text, which is broader than the "_공정"
            ' test used for row 9 above. A Text containing "공정" without the underscore still gets
            ' the narrower left block.
            If InStr(Me.Text, "공정") >= 1 Then
                MCOL = 2
            Else
                MCOL = 3
            End If

            MROW = 12

            ' FarPoint AddSpanCell takes row, column, row count and column count. These three
            ' calls merge columns 0 to MCOL-1 separately on rows 12, 13 and 14, which leaves a
            ' left block beside the title.
            vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(MROW, 0, 1, MCOL)
            vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(MROW + 1, 0, 1, MCOL)
            vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(MROW + 2, 0, 1, MCOL)

            If InStr(Me.Text, "공정") >= 1 Then
                ' The title area starts at (12, MCOL) and is 3 rows tall. For this location, a
                ' process form (MCOL 2) spans 8 columns, covering columns 2 to 9. Any other form
                ' (MCOL 3) spans 9 columns, covering columns 3 to 11.
                vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(MROW, MCOL, 3, 8)
            Else
                vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(MROW, MCOL, 3, 9)
            End If

            ' The combined text is written into the anchor cell of the title span, which is the
            ' cell later read back by getData to size the font.
            Call setData(vS1, MCOL, MROW, SBUN & xTITLE, "")

        ElseIf objLOC.cboText.SelectedIndex = "002" Then
            ' Same layout as location 001, with the same 8/9 title widths, but objSTNO is appended
            ' in place of the style field.
            xTITLE = " 편직부 편직원사창고" & IIf(Trim(OBJBUSEO.Data) <> "", " " & Trim(OBJBUSEO.Data), " " & BU_STR) & IIf(Trim(objTEAM_combo.SelectedItem) = "전체" Or Trim(objTEAM_combo.SelectedItem) = "", "", " " & Trim(objTEAM_combo.SelectedItem)) & IIf(Trim(OBJSALESDIVISION_COMBO.SelectedItem) = "전체" Or Trim(OBJSALESDIVISION_COMBO.SelectedItem) = "", "", " " & Trim(OBJSALESDIVISION_COMBO.SelectedItem)) & IIf(Trim(objSTNO.Data) <> "", Trim(objSTNO.Data), "") & IIf(objPERSON.Data <> "", " " & objPERSON.Data, "") & " " & xSTRING & " 실물재고" & " 전체체크"

            If InStr(Me.Text, "공정") >= 1 Then
                MCOL = 2
            Else
                MCOL = 3
            End If

            MROW = 12

            vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(MROW, 0, 1, MCOL)
            vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(MROW + 1, 0, 1, MCOL)
            vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(MROW + 2, 0, 1, MCOL)

            If InStr(Me.Text, "공정") >= 1 Then
                vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(MROW, MCOL, 3, 8)
            Else
                vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(MROW, MCOL, 3, 9)
            End If

            Call setData(vS1, MCOL, MROW, SBUN & xTITLE, "")

        ElseIf objLOC.cboText.SelectedIndex = "003" Then
            ' Same title width as locations 001 and 002: 8 columns on process forms and 9 on
            ' others.
            xTITLE = " 편직부 제직준비" & IIf(Trim(OBJBUSEO.Data) <> "", " " & Trim(OBJBUSEO.Data), " " & BU_STR) & IIf(Trim(objTEAM_combo.SelectedItem) = "전체" Or Trim(objTEAM_combo.SelectedItem) = "", "", " " & Trim(objTEAM_combo.SelectedItem)) & IIf(Trim(OBJSALESDIVISION_COMBO.SelectedItem) = "전체" Or Trim(OBJSALESDIVISION_COMBO.SelectedItem) = "", "", " " & Trim(OBJSALESDIVISION_COMBO.SelectedItem)) & IIf(Trim(objSTNO.Data) <> "", Trim(objSTNO.Data), "") & IIf(objPERSON.Data <> "", " " & objPERSON.Data, "") & " " & xSTRING & " 실물재고" & " 전체체크"

            If InStr(Me.Text, "공정") >= 1 Then
                MCOL = 2
            Else
                MCOL = 3
            End If

            MROW = 12

            vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(MROW, 0, 1, MCOL)
            vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(MROW + 1, 0, 1, MCOL)
            vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(MROW + 2, 0, 1, MCOL)

            If InStr(Me.Text, "공정") >= 1 Then
                vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(MROW, MCOL, 3, 8)
            Else
                vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(MROW, MCOL, 3, 9)
            End If

            Call setData(vS1, MCOL, MROW, SBUN & xTITLE, "")

        ElseIf objLOC.cboText.SelectedIndex = "004" Then
            ' The layout is identical to location 003; only the department prefix differs.
            xTITLE = " 편직부 제직대기생산" & IIf(Trim(OBJBUSEO.Data) <> "", " " & Trim(OBJBUSEO.Data), " " & BU_STR) & IIf(Trim(objTEAM_combo.SelectedItem) = "전체" Or Trim(objTEAM_combo.SelectedItem) = "", "", " " & Trim(objTEAM_combo.SelectedItem)) & IIf(Trim(OBJSALESDIVISION_COMBO.SelectedItem) = "전체" Or Trim(OBJSALESDIVISION_COMBO.SelectedItem) = "", "", " " & Trim(OBJSALESDIVISION_COMBO.SelectedItem)) & IIf(Trim(objSTNO.Data) <> "", Trim(objSTNO.Data), "") & IIf(objPERSON.Data <> "", " " & objPERSON.Data, "") & " " & xSTRING & " 실물재고" & " 전체체크"

            If InStr(Me.Text, "공정") >= 1 Then
                MCOL = 2
            Else
                MCOL = 3
            End If

            MROW = 12

            vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(MROW, 0, 1, MCOL)
            vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(MROW + 1, 0, 1, MCOL)
            vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(MROW + 2, 0, 1, MCOL)

            If InStr(Me.Text, "공정") >= 1 Then
                vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(MROW, MCOL, 3, 8)
            Else
                vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(MROW, MCOL, 3, 9)
            End If

            Call setData(vS1, MCOL, MROW, SBUN & xTITLE, "")

        ElseIf objLOC.cboText.SelectedIndex = "005" Then
            ' Locations 005 and 006 use a narrower title: 7 columns on process forms and 8 on
            ' others.
            xTITLE = " 편직부 검단대기생산" & IIf(Trim(OBJBUSEO.Data) <> "", " " & Trim(OBJBUSEO.Data), " " & BU_STR) & IIf(Trim(objTEAM_combo.SelectedItem) = "전체" Or Trim(objTEAM_combo.SelectedItem) = "", "", " " & Trim(objTEAM_combo.SelectedItem)) & IIf(Trim(OBJSALESDIVISION_COMBO.SelectedItem) = "전체" Or Trim(OBJSALESDIVISION_COMBO.SelectedItem) = "", "", " " & Trim(OBJSALESDIVISION_COMBO.SelectedItem)) & IIf(Trim(objSTNO.Data) <> "", Trim(objSTNO.Data), "") & IIf(objPERSON.Data <> "", " " & objPERSON.Data, "") & " " & xSTRING & " 실물재고" & " 전체체크"

            If InStr(Me.Text, "공정") >= 1 Then
                MCOL = 2
            Else
                MCOL = 3
            End If

            MROW = 12

            vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(MROW, 0, 1, MCOL)
            vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(MROW + 1, 0, 1, MCOL)
            vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(MROW + 2, 0, 1, MCOL)

            If InStr(Me.Text, "공정") >= 1 Then
                ' With MCOL 2, a 7-column span covers columns 2 to 8.
                vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(MROW, MCOL, 3, 7)
            Else
                vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(MROW, MCOL, 3, 8)
            End If

            Call setData(vS1, MCOL, MROW, SBUN & xTITLE, "")

        ElseIf objLOC.cboText.SelectedIndex = "006" Then
            ' Same spans as location 005.
            xTITLE = " 편직부 검단생지창고" & IIf(Trim(OBJBUSEO.Data) <> "", " " & Trim(OBJBUSEO.Data), " " & BU_STR) & IIf(Trim(objTEAM_combo.SelectedItem) = "전체" Or Trim(objTEAM_combo.SelectedItem) = "", "", " " & Trim(objTEAM_combo.SelectedItem)) & IIf(Trim(OBJSALESDIVISION_COMBO.SelectedItem) = "전체" Or Trim(OBJSALESDIVISION_COMBO.SelectedItem) = "", "", " " & Trim(OBJSALESDIVISION_COMBO.SelectedItem)) & IIf(Trim(objSTNO.Data) <> "", Trim(objSTNO.Data), "") & IIf(objPERSON.Data <> "", " " & objPERSON.Data, "") & " " & xSTRING & " 실물재고" & " 전체체크"

            If InStr(Me.Text, "공정") >= 1 Then
                MCOL = 2
            Else
                MCOL = 3
            End If

            MROW = 12

            vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(MROW, 0, 1, MCOL)
            vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(MROW + 1, 0, 1, MCOL)
            vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(MROW + 2, 0, 1, MCOL)

            If InStr(Me.Text, "공정") >= 1 Then
                vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(MROW, MCOL, 3, 7)
            Else
                vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(MROW, MCOL, 3, 8)
            End If

            Call setData(vS1, MCOL, MROW, SBUN & xTITLE, "")

        ElseIf objLOC.cboText.SelectedIndex = "007" Then
            ' Locations 007 to 009 widen the title to 9 columns on process forms and 10 on others.
            xTITLE = " 염색부 염색생지창고" & IIf(Trim(OBJBUSEO.Data) <> "", " " & Trim(OBJBUSEO.Data), " " & BU_STR) & IIf(Trim(objTEAM_combo.SelectedItem) = "전체" Or Trim(objTEAM_combo.SelectedItem) = "", "", " " & Trim(objTEAM_combo.SelectedItem)) & IIf(Trim(OBJSALESDIVISION_COMBO.SelectedItem) = "전체" Or Trim(OBJSALESDIVISION_COMBO.SelectedItem) = "", "", " " & Trim(OBJSALESDIVISION_COMBO.SelectedItem)) & IIf(Trim(objSTNO.Data) <> "", Trim(objSTNO.Data), "") & IIf(objPERSON.Data <> "", " " & objPERSON.Data, "") & " " & xSTRING & " 실물재고" & " 전체체크"

            If InStr(Me.Text, "공정") >= 1 Then
                MCOL = 2
            Else
                MCOL = 3
            End If

            MROW = 12

            vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(MROW, 0, 1, MCOL)
            vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(MROW + 1, 0, 1, MCOL)
            vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(MROW + 2, 0, 1, MCOL)

            If InStr(Me.Text, "공정") >= 1 Then
                ' With MCOL 3 on a non-process form, the 10-column span covers columns 3 to 12.
                vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(MROW, MCOL, 3, 9)
            Else
                vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(MROW, MCOL, 3, 10)
            End If

            Call setData(vS1, MCOL, MROW, SBUN & xTITLE, "")

        ElseIf objLOC.cboText.SelectedIndex = "008" Then
            ' Same prefix family and spans as location 007.
            xTITLE = " 염색부 염색준비" & IIf(Trim(OBJBUSEO.Data) <> "", " " & Trim(OBJBUSEO.Data), " " & BU_STR) & IIf(Trim(objTEAM_combo.SelectedItem) = "전체" Or Trim(objTEAM_combo.SelectedItem) = "", "", " " & Trim(objTEAM_combo.SelectedItem)) & IIf(Trim(OBJSALESDIVISION_COMBO.SelectedItem) = "전체" Or Trim(OBJSALESDIVISION_COMBO.SelectedItem) = "", "", " " & Trim(OBJSALESDIVISION_COMBO.SelectedItem)) & IIf(Trim(objSTNO.Data) <> "", Trim(objSTNO.Data), "") & IIf(objPERSON.Data <> "", " " & objPERSON.Data, "") & " " & xSTRING & " 실물재고" & " 전체체크"

            If InStr(Me.Text, "공정") >= 1 Then
                MCOL = 2
            Else
                MCOL = 3
            End If

            MROW = 12

            vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(MROW, 0, 1, MCOL)
            vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(MROW + 1, 0, 1, MCOL)
            vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(MROW + 2, 0, 1, MCOL)

            If InStr(Me.Text, "공정") >= 1 Then
                vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(MROW, MCOL, 3, 9)
            Else
                vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(MROW, MCOL, 3, 10)
            End If

            Call setData(vS1, MCOL, MROW, SBUN & xTITLE, "")

        ElseIf objLOC.cboText.SelectedIndex = "009" Then
            ' The prefix comes from the stock-process field. Non-empty Data gives " 염색부 " & Data &
            ' "대기생산", and empty Data falls back to the fixed 염색대기생산 prefix.
            xTITLE = IIf(objSTOCK_GONGJUNG.Data <> "", " 염색부 " & objSTOCK_GONGJUNG.Data & "대기생산", " 염색부 염색대기생산") & IIf(Trim(OBJBUSEO.Data) <> "", " " & Trim(OBJBUSEO.Data), " " & BU_STR) & IIf(Trim(objTEAM_combo.SelectedItem) = "전체" Or Trim(objTEAM_combo.SelectedItem) = "", "", " " & Trim(objTEAM_combo.SelectedItem)) & IIf(Trim(OBJSALESDIVISION_COMBO.SelectedItem) = "전체" Or Trim(OBJSALESDIVISION_COMBO.SelectedItem) = "", "", " " & Trim(OBJSALESDIVISION_COMBO.SelectedItem)) & IIf(Trim(objSTNO.Data) <> "", Trim(objSTNO.Data), "") & IIf(objPERSON.Data <> "", " " & objPERSON.Data, "") & " " & xSTRING & " 실물재고" & " 전체체크"

            If InStr(Me.Text, "공정") >= 1 Then
                MCOL = 2
            Else
                MCOL = 3
            End If

            MROW = 12

            vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(MROW, 0, 1, MCOL)
            vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(MROW + 1, 0, 1, MCOL)
            vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(MROW + 2, 0, 1, MCOL)

            If InStr(Me.Text, "공정") >= 1 Then
                vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(MROW, MCOL, 3, 9)
            Else
                vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(MROW, MCOL, 3, 10)
            End If

            Call setData(vS1, MCOL, MROW, SBUN & xTITLE, "")

        ElseIf objLOC.cboText.SelectedIndex = "010" Then
            ' Same Data-or-default prefix rule as location 009, with 10/11 title widths.
            xTITLE = IIf(objSTOCK_GONGJUNG.Data <> "", " 날염부 " & objSTOCK_GONGJUNG.Data & "대기생산", " 날염부 날염대기생산") & IIf(Trim(OBJBUSEO.Data) <> "", " " & Trim(OBJBUSEO.Data), " " & BU_STR) & IIf(Trim(objTEAM_combo.SelectedItem) = "전체" Or Trim(objTEAM_combo.SelectedItem) = "", "", " " & Trim(objTEAM_combo.SelectedItem)) & IIf(Trim(OBJSALESDIVISION_COMBO.SelectedItem) = "전체" Or Trim(OBJSALESDIVISION_COMBO.SelectedItem) = "", "", " " & Trim(OBJSALESDIVISION_COMBO.SelectedItem)) & IIf(Trim(objSTNO.Data) <> "", Trim(objSTNO.Data), "") & IIf(objPERSON.Data <> "", " " & objPERSON.Data, "") & " " & xSTRING & " 실물재고" & " 전체체크"


            If InStr(Me.Text, "공정") >= 1 Then
                MCOL = 2
            Else
                MCOL = 3
            End If

            MROW = 12

            vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(MROW, 0, 1, MCOL)
            vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(MROW + 1, 0, 1, MCOL)
            vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(MROW + 2, 0, 1, MCOL)

            If InStr(Me.Text, "공정") >= 1 Then
                vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(MROW, MCOL, 3, 10)
            Else
                vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(MROW, MCOL, 3, 11)
            End If

            Call setData(vS1, MCOL, MROW, SBUN & xTITLE, "")

        ElseIf objLOC.cboText.SelectedIndex = "011" Then
            ' Fixed prefix, with the same 10/11 spans as location 010.
            xTITLE = " 날염부 날염숙성" & IIf(Trim(OBJBUSEO.Data) <> "", " " & Trim(OBJBUSEO.Data), " " & BU_STR) & IIf(Trim(objTEAM_combo.SelectedItem) = "전체" Or Trim(objTEAM_combo.SelectedItem) = "", "", " " & Trim(objTEAM_combo.SelectedItem)) & IIf(Trim(OBJSALESDIVISION_COMBO.SelectedItem) = "전체" Or Trim(OBJSALESDIVISION_COMBO.SelectedItem) = "", "", " " & Trim(OBJSALESDIVISION_COMBO.SelectedItem)) & IIf(Trim(objSTNO.Data) <> "", Trim(objSTNO.Data), "") & IIf(objPERSON.Data <> "", " " & objPERSON.Data, "") & " " & xSTRING & " 실물재고" & " 전체체크"

            If InStr(Me.Text, "공정") >= 1 Then
                MCOL = 2
            Else
                MCOL = 3
            End If

            MROW = 12

            vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(MROW, 0, 1, MCOL)
            vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(MROW + 1, 0, 1, MCOL)
            vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(MROW + 2, 0, 1, MCOL)

            If InStr(Me.Text, "공정") >= 1 Then
                vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(MROW, MCOL, 3, 10)
            Else
                vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(MROW, MCOL, 3, 11)
            End If

            Call setData(vS1, MCOL, MROW, SBUN & xTITLE, "")
        ElseIf objLOC.cboText.SelectedIndex = "012" Then 'Locations 026 and 027 are shown as "셋팅" and "텐타" respectively
            Dim xTEMP As String = ""
            ' xTEMP is set only for these two codes. For any other code it stays empty and is not
            ' used, because the title then falls back to objSTOCK_GONGJUNG.Data.
            If objSTOCK_GONGJUNG.Code = "026" Then
                xTEMP = "셋팅"
            ElseIf objSTOCK_GONGJUNG.Code = "027" Then
                xTEMP = "텐타"
            End If
            ' The Data check comes first. If Data is blank, the default prefix is used even when
            ' Code is 026 or 027, and the short label is ignored.
            xTITLE = IIf(objSTOCK_GONGJUNG.Data <> "", " 가공부 " & IIf(objSTOCK_GONGJUNG.Code = "026" Or objSTOCK_GONGJUNG.Code = "027", xTEMP, objSTOCK_GONGJUNG.Data) & "대기생산", " 가공부 가공대기생산") & IIf(Trim(OBJBUSEO.Data) <> "", " " & Trim(OBJBUSEO.Data), " " & BU_STR) & IIf(Trim(objTEAM_combo.SelectedItem) = "전체" Or Trim(objTEAM_combo.SelectedItem) = "", "", " " & Trim(objTEAM_combo.SelectedItem)) & IIf(Trim(OBJSALESDIVISION_COMBO.SelectedItem) = "전체" Or Trim(OBJSALESDIVISION_COMBO.SelectedItem) = "", "", " " & Trim(OBJSALESDIVISION_COMBO.SelectedItem)) & IIf(Trim(objSTNO.Data) <> "", Trim(objSTNO.Data), "") & IIf(objPERSON.Data <> "", " " & objPERSON.Data, "") & " " & xSTRING & " 실물재고" & " 전체체크"

            If InStr(Me.Text, "공정") >= 1 Then
                MCOL = 2
            Else
                MCOL = 3
            End If

            MROW = 12

            vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(MROW, 0, 1, MCOL)
            vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(MROW + 1, 0, 1, MCOL)
            vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(MROW + 2, 0, 1, MCOL)

            ' Locations 012 to 014 use the widest title: 11 columns on process forms and 12 on
            ' others. For example, MCOL 3 with 12 columns covers columns 3 to 14.
            If InStr(Me.Text, "공정") >= 1 Then
                vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(MROW, MCOL, 3, 11)
            Else
                vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(MROW, MCOL, 3, 12)
            End If

            Call setData(vS1, MCOL, MROW, SBUN & xTITLE, "")

        ElseIf objLOC.cboText.SelectedIndex = "013" Then

            ' For this location the person name is put in once, after the style text, as in the
            ' other locations.
            xTITLE = " 검사부 QC대기검사" & IIf(Trim(OBJBUSEO.Data) <> "", " " & Trim(OBJBUSEO.Data), " " & BU_STR) & IIf(Trim(objTEAM_combo.SelectedItem) = "전체" Or Trim(objTEAM_combo.SelectedItem) = "", "", " " & Trim(objTEAM_combo.SelectedItem)) & IIf(Trim(OBJSALESDIVISION_COMBO.SelectedItem) = "전체" Or Trim(OBJSALESDIVISION_COMBO.SelectedItem) = "", "", " " & Trim(OBJSALESDIVISION_COMBO.SelectedItem)) & IIf(Trim(objSTNO.Data) <> "", Trim(objSTNO.Data), "") & IIf(objPERSON.Data <> "", " " & objPERSON.Data, "") & " " & xSTRING & " 실물재고" & " 전체체크"

            If InStr(Me.Text, "공정") >= 1 Then
                MCOL = 2
            Else
                MCOL = 3
            End If

            MROW = 12

            vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(MROW, 0, 1, MCOL)
            vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(MROW + 1, 0, 1, MCOL)
            vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(MROW + 2, 0, 1, MCOL)

            If InStr(Me.Text, "공정") >= 1 Then
                vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(MROW, MCOL, 3, 11)
            Else
                vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(MROW, MCOL, 3, 12)
            End If

            Call setData(vS1, MCOL, MROW, SBUN & xTITLE, "")

        ElseIf objLOC.cboText.SelectedIndex = "014" Then

            ' Same title construction and 11/12 widths as location 013.
            xTITLE = " 완성부 완성색지창고" & IIf(Trim(OBJBUSEO.Data) <> "", " " & Trim(OBJBUSEO.Data), " " & BU_STR) & IIf(Trim(objTEAM_combo.SelectedItem) = "전체" Or Trim(objTEAM_combo.SelectedItem) = "", "", " " & Trim(objTEAM_combo.SelectedItem)) & IIf(Trim(OBJSALESDIVISION_COMBO.SelectedItem) = "전체" Or Trim(OBJSALESDIVISION_COMBO.SelectedItem) = "", "", " " & Trim(OBJSALESDIVISION_COMBO.SelectedItem)) & IIf(Trim(objSTNO.Data) <> "", Trim(objSTNO.Data), "") & IIf(objPERSON.Data <> "", " " & objPERSON.Data, "") & " " & xSTRING & " 실물재고" & " 전체체크"

            If InStr(Me.Text, "공정") >= 1 Then
                MCOL = 2
            Else
                MCOL = 3
            End If

            MROW = 12

            vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(MROW, 0, 1, MCOL)
            vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(MROW + 1, 0, 1, MCOL)
            vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(MROW + 2, 0, 1, MCOL)

            If InStr(Me.Text, "공정") >= 1 Then
                vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(MROW, MCOL, 3, 11)
            Else
                vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(MROW, MCOL, 3, 12)
            End If

            Call setData(vS1, MCOL, MROW, SBUN & xTITLE, "")



        End If


        ' This styling runs after the branch chain on whichever cell MROW/MCOL now names. That is
        ' the title anchor when a location matched, or the fallback from the sheet Select Case
        ' otherwise.
        vS1.Sheets(vS1.ActiveSheetIndex).Cells(MROW, MCOL).CellType = TextCellType1

        With vS1.Sheets(vS1.ActiveSheetIndex).Cells(MROW, MCOL)
            .HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
            .VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
            ' The font size is worked out from the character length of the text just written, read
            ' back with getData. So setData must run first, or the size is based on whatever the
            ' cell held before.
            .Font = New Font("굴림", REPORT_HEADER_FONT_SIZE(Len(getData(vS1, MCOL, MROW))), (Drawing.FontStyle.Bold Or Drawing.FontStyle.Underline))

        End With

    End Sub

End Class
