' Builds the report's title text from the current filter controls and writes it into one cell of
' the spread vS1, then styles that cell. HEADER_SETTING first works out a period word from the
' date and week checks, a group label from OBJPSEL_CHK, a person label, and a process label from
' PRCCD. It then picks a title layout keyed on the report mode xSUB_GUBUN, which also decides the
' target row and column. After M_SPREAD.setData writes the text, the method reads the same cell
' back so the font size can follow the text's length.
Partial Public Class P_RPT_PROCESSING_LIST_N_REMAINDER_DELI_2
    Inherits B_PFP1

    ''' <summary>
    ''' 리포트 기간이나 제목에 대한 스프레드 설정
    ''' </summary>
    Private Sub HEADER_SETTING(Optional xTITLE As String = "")
        Dim vT_NAME As String
        Dim vT_DATE1 As String

        Dim vG_NAME As String

        Dim vB_NAME As String

        Dim vROW As Integer
        Dim vCOL As Integer

        Dim vSNO As String
        Dim vPRC_NAME As String
        Dim vPERSON_NAME As String
        Dim vPERSON_CHK_NAME As String
        ' Period word shown in the title. It stays empty when no period applies, and the title
        ' then ends in a plain check word.
        Dim vDATE_NAME As String = ""

        If OBJNDATE_CHK.Checked = False Then
            vDATE_NAME = ""
        Else
            ' SelectIndex values 1 to 4 each map to one period word. Any other index leaves
            ' vDATE_NAME empty even when OBJNDATE_CHK is checked.
            If OBJDELI_STAN.SelectIndex = 1 Then
                vDATE_NAME = "일일"
            ElseIf OBJDELI_STAN.SelectIndex = 2 Then
                vDATE_NAME = "주"
            ElseIf OBJDELI_STAN.SelectIndex = 3 Then
                vDATE_NAME = "월별"
            ElseIf OBJDELI_STAN.SelectIndex = 4 Then
                vDATE_NAME = "전체"
            End If
        End If

        ' For the four PRC modes the week check overrides the result above. The period is then
        ' either the weekly word or the whole-period word, whatever OBJNDATE_CHK says.
        If xSUB_GUBUN = "PRC" _
            Or xSUB_GUBUN = "PRC_COVER" _
            Or xSUB_GUBUN = "PRC_DEPT" _
            Or xSUB_GUBUN = "PRC_COVER_DEPT" Then
            If OBJWEEK_CHK.Checked = True Then
                vDATE_NAME = "주"
            Else
                vDATE_NAME = "전체"
            End If
        End If

        ' Sets the mode's trailing title words and its target cell. Example: SALE_PERSON with
        ' OBJNDATE_CHK checked and OBJDELI_STAN index 2 gives vT_NAME ending in " 주체크", written at
        ' row 9, column 4. In the writing branch below, the PRC modes reassign vT_NAME, vT_DATE1,
        ' vROW and vCOL. Only SALE_PERSON, PROD_PERSON, REM and other modes keep the values set
        ' here.
        If xSUB_GUBUN = "SALE_PERSON" Then
            vT_NAME = "영업 오더정보 선적S/#" & IIf(vDATE_NAME <> "", " " & vDATE_NAME & "체크", " 체크")
            vROW = 9
            vCOL = 4
        ElseIf xSUB_GUBUN = "PROD_PERSON" Then
            vT_NAME = "생산 오더정보 선적S/#" & IIf(vDATE_NAME <> "", " " & vDATE_NAME & "체크", " 체크")
            vROW = 9
            vCOL = 4
        ElseIf xSUB_GUBUN = "PRC_COVER" Then
            vT_NAME = "선적S/#" & IIf(vDATE_NAME <> "", " " & vDATE_NAME & "체크", " 체크")
            vT_DATE1 = " 납기정보 영업"
            vROW = 11
            vCOL = 5
        ElseIf xSUB_GUBUN = "PRC" Then
            vT_NAME = "S/#" & IIf(vDATE_NAME <> "", " " & vDATE_NAME & "체크", " 체크")
            vT_DATE1 = " 공정정보 영업"
            vROW = 12
            vCOL = 5
        ElseIf xSUB_GUBUN = "PRC_COVER_DEPT" Then
            vT_NAME = "선적S/#" & IIf(vDATE_NAME <> "", " " & vDATE_NAME & "체크", " 체크")
            vT_DATE1 = " 납기정보 생산"
            vROW = 12
            vCOL = 5
        ElseIf xSUB_GUBUN = "PRC_DEPT" Then
            vT_NAME = "S/#" & IIf(vDATE_NAME <> "", " " & vDATE_NAME & "체크", " 체크")
            vT_DATE1 = " 공정정보 생산"
            vROW = 12
            vCOL = 5
        ElseIf xSUB_GUBUN = "REM" Then
            vT_NAME = IIf(vDATE_NAME <> "", vDATE_NAME, "") & "체크"
            vROW = 12
            vCOL = 6
        End If

        ' Builds the group label from the selection flags. The sample flag is appended first.
        ' Either of the other two flags then appends cPSEL_DTAIL1, joined with a dot when a label
        ' is already present.
        If OBJPSEL_CHK(1) = True Then '샘플
            If vG_NAME = "" Then
                vG_NAME = cPSEL_DTAIL2
            Else
                vG_NAME += "." & cPSEL_DTAIL2
            End If
        End If

        If OBJPSEL_CHK(0) = True Or OBJPSEL_CHK(2) = True Then '본, 비본
            If vG_NAME = "" Then
                vG_NAME = cPSEL_DTAIL1
            Else
                vG_NAME += "." & cPSEL_DTAIL1
            End If
        End If

        If objORIGIN(0) = True And objORIGIN(1) = False Then

        ElseIf objORIGIN(0) = False And objORIGIN(1) = True Then

        ElseIf objORIGIN(0) = True And objORIGIN(1) = True Then

        End If

        ' LEFT_HEADER_SET runs before the title cell is written.
        Call LEFT_HEADER_SET()

        vSNO = objSTNO.Data
        vB_NAME = ""
        vPRC_NAME = ""
        vPERSON_NAME = ""

        ' Chooses whose name goes into the title. PROD_PERSON always uses the production person.
        ' The PRC modes use objPERSON_CHK: index 1 takes the production person and index 2 the
        ' sales person. Any other index there leaves the name empty. All remaining modes use the
        ' sales person.
        If xSUB_GUBUN = "PROD_PERSON" Then
            vPERSON_NAME = OBJPROD_PERSON.Data
        ElseIf xSUB_GUBUN = "PRC" _
            Or xSUB_GUBUN = "PRC_COVER" Then
            If objPERSON_CHK.SelectIndex = 1 Then
                vPERSON_NAME = OBJPROD_PERSON.Data
                ' The role suffix is set only when a name exists. The PRC title below adds the
                ' suffix only together with a non-empty vPERSON_NAME, so an empty name drops both.
                If vPERSON_NAME <> "" Then
                    vPERSON_CHK_NAME = " 생산담당"
                End If
            ElseIf objPERSON_CHK.SelectIndex = 2 Then
                vPERSON_NAME = objPERSON.Data
                If vPERSON_NAME <> "" Then
                    vPERSON_CHK_NAME = " 영업담당"
                End If
            End If
        ElseIf xSUB_GUBUN = "PRC_DEPT" _
            Or xSUB_GUBUN = "PRC_COVER_DEPT" Then
            If objPERSON_CHK.SelectIndex = 1 Then
                vPERSON_NAME = OBJPROD_PERSON.Data
                If vPERSON_NAME <> "" Then
                    vPERSON_CHK_NAME = " 생산담당"
                End If
            ElseIf objPERSON_CHK.SelectIndex = 2 Then
                vPERSON_NAME = objPERSON.Data
                If vPERSON_NAME <> "" Then
                    vPERSON_CHK_NAME = " 영업담당"
                End If
            End If
        Else
            vPERSON_NAME = objPERSON.Data
        End If

        Dim vT_TITLE As String = ""

        ' PRCCD is compared as text. "1" through "16" each append one space-prefixed process word.
        ' Any other value leaves vPRC_NAME empty, so the title simply has no process part.
        If PRCCD = "1" Then
            vPRC_NAME += " 원사"
        ElseIf PRCCD = "2" Then
            vPRC_NAME += " 제직"
        ElseIf PRCCD = "3" Then
            vPRC_NAME += " 배색"
        ElseIf PRCCD = "4" Then
            vPRC_NAME += " 염색"
        ElseIf PRCCD = "5" Then
            vPRC_NAME += " 플랫"
        ElseIf PRCCD = "6" Then
            vPRC_NAME += " 포일"
        ElseIf PRCCD = "7" Then
            vPRC_NAME += " 핫멜트"
        ElseIf PRCCD = "8" Then
            vPRC_NAME += " 생지샤링"
        ElseIf PRCCD = "9" Then
            vPRC_NAME += " 셋팅"
        ElseIf PRCCD = "10" Then
            vPRC_NAME += " 텐타"
        ElseIf PRCCD = "11" Then
            vPRC_NAME += " 기모"
        ElseIf PRCCD = "12" Then
            vPRC_NAME += " 덤블"
        ElseIf PRCCD = "13" Then
            vPRC_NAME += " 컴팩"
        ElseIf PRCCD = "14" Then
            vPRC_NAME += " 검사"
        ElseIf PRCCD = "15" Then
            vPRC_NAME += " 선적"
        ElseIf PRCCD = "16" Then
            vPRC_NAME += " 공정"
        End If

        If (xSUB_GUBUN = "PRC" _
            Or xSUB_GUBUN = "PRC_DEPT" _
            Or xSUB_GUBUN = "PRC_COVER" _
            Or xSUB_GUBUN = "PRC_COVER_DEPT") Then
            If OBJSHIP_WCHK.Enabled = True Then
                If OBJSHIP_WCHK.SelectIndex <> 1 Then
                Else

                End If
            End If
        End If

        ' The four PRC branches share one title pattern and differ only in the sales or production
        ' word and in vT_DATE1. When objPOTCD has data, only that code is used. Otherwise
        ' OBJ_OH.Text, the area and an attached department word are used. Example: POTCD empty, OH
        ' text "X", area "A" gives " X A영업부". Team, sales division, buyer, goods code and person
        ' parts follow, each added only when non-empty.
        If xSUB_GUBUN = "PRC" Then
            vT_NAME = IIf(vDATE_NAME <> "", vDATE_NAME & "체크", "체크")

            vT_DATE1 = "공정정보"
            vROW = 12
            vCOL = 4

            vT_TITLE = IIf(objPOTCD.Data <> "", "", " " & OBJ_OH.Text) & _
                              IIf(objPOTCD.Data <> "", "", IIf(objAREA.Data <> "", " " & objAREA.Data, "")) & _
                              IIf(objPOTCD.Data <> "", " " & objPOTCD.Data, IIf(objAREA.Data <> "", "영업부", "")) & _
                              IIf(objTEAM.Code <> "", " " & objTEAM.Data, "") & _
                              IIf(OBJSALESDIVISION.Code <> "", " " & OBJSALESDIVISION.Data, "") & _
                              IIf(objBUYER.Data <> "", " " & objBUYER.Data, "") & _
                              IIf(objGCODE.Data <> "", " " & objGCODE.Data, "") & _
                              IIf(vPERSON_NAME <> "", vPERSON_CHK_NAME & " " & vPERSON_NAME, "")

            ' When both the built title and objFILENO are empty, a fixed company label takes the
            ' title's place. vG_NAME, the title and vT_NAME pass through M_G_FILE.WORDCONV_LAN
            ' before concatenation. The process label and the fixed words do not.
            M_SPREAD.setData(vS1, vCOL, vROW, _
                M_G_FILE.WORDCONV_LAN(vG_NAME) & IIf(vT_TITLE <> "" Or objFILENO.Data <> "", M_G_FILE.WORDCONV_LAN(vT_TITLE), " " & M_G_FILE.WORDCONV_LAN("㈜ velsarix")) & vPRC_NAME _
                               & " 작지오더" & " 영업" & IIf(objFILENO.Data <> "", "S#" & vSNO, "S#") & vT_DATE1 & IIf(vB_NAME <> "", " " & M_G_FILE.WORDCONV_LAN(vB_NAME), "") & " " & M_G_FILE.WORDCONV_LAN(vT_NAME), "", False)
        ElseIf xSUB_GUBUN = "PRC_DEPT" Then
            vT_NAME = IIf(vDATE_NAME <> "", vDATE_NAME & "체크", "체크")

            vT_DATE1 = "공정정보"
            vROW = 12
            vCOL = 4

            vT_TITLE = IIf(objPOTCD.Data <> "", "", " " & OBJ_OH.Text) & _
                              IIf(objPOTCD.Data <> "", "", IIf(objAREA.Data <> "", " " & objAREA.Data, "")) & _
                              IIf(objPOTCD.Data <> "", " " & objPOTCD.Data, IIf(objAREA.Data <> "", "영업부", "")) & _
                              IIf(objTEAM.Code <> "", " " & objTEAM.Data, "") & _
                              IIf(OBJSALESDIVISION.Code <> "", " " & OBJSALESDIVISION.Data, "") & _
                              IIf(objBUYER.Data <> "", " " & objBUYER.Data, "") & _
                              IIf(objGCODE.Data <> "", " " & objGCODE.Data, "") & _
                              IIf(vPERSON_NAME <> "", vPERSON_CHK_NAME & " " & vPERSON_NAME, "")

            ' Same as the PRC branch except for the production word after the work-order words.
            M_SPREAD.setData(vS1, vCOL, vROW, _
                M_G_FILE.WORDCONV_LAN(vG_NAME) & IIf(vT_TITLE <> "" Or objFILENO.Data <> "", M_G_FILE.WORDCONV_LAN(vT_TITLE), " " & M_G_FILE.WORDCONV_LAN("㈜ velsarix")) & vPRC_NAME _
                               & " 작지오더" & " 생산" & IIf(objFILENO.Data <> "", "S#" & vSNO, "S#") & vT_DATE1 & IIf(vB_NAME <> "", " " & M_G_FILE.WORDCONV_LAN(vB_NAME), "") & " " & M_G_FILE.WORDCONV_LAN(vT_NAME), "", False)
        ElseIf xSUB_GUBUN = "PRC_COVER" Then
            vT_NAME = IIf(vDATE_NAME <> "", vDATE_NAME & "체크", "체크")

            vT_DATE1 = "납기정보"
            vROW = 12
            vCOL = 4

            vT_TITLE = IIf(objPOTCD.Data <> "", "", " " & OBJ_OH.Text) & _
                IIf(objPOTCD.Data <> "", "", IIf(objAREA.Data <> "", " " & objAREA.Data, "")) & _
                IIf(objPOTCD.Data <> "", " " & objPOTCD.Data, IIf(objAREA.Data <> "", "영업부", "")) & _
                IIf(objTEAM.Code <> "", " " & objTEAM.Data, "") & _
                IIf(OBJSALESDIVISION.Code <> "", " " & OBJSALESDIVISION.Data, "") & _
                IIf(objBUYER.Data <> "", " " & objBUYER.Data, "") & _
                IIf(objGCODE.Data <> "", " " & objGCODE.Data, "") & _
                IIf(vPERSON_NAME <> "", vPERSON_CHK_NAME & " " & vPERSON_NAME, "")

            ' Same layout as PRC with the due-date info word in vT_DATE1 and the sales word.
            M_SPREAD.setData(vS1, vCOL, vROW, _
                M_G_FILE.WORDCONV_LAN(vG_NAME) & IIf(vT_TITLE <> "" Or objFILENO.Data <> "", M_G_FILE.WORDCONV_LAN(vT_TITLE), " " & M_G_FILE.WORDCONV_LAN("㈜ velsarix")) & vPRC_NAME _
                               & " 작지오더" & " 영업" & IIf(objFILENO.Data <> "", "S#" & vSNO, "S#") & vT_DATE1 & IIf(vB_NAME <> "", " " & M_G_FILE.WORDCONV_LAN(vB_NAME), "") & " " & M_G_FILE.WORDCONV_LAN(vT_NAME), "", False)
        ElseIf xSUB_GUBUN = "PRC_COVER_DEPT" Then
            vT_NAME = IIf(vDATE_NAME <> "", vDATE_NAME & "체크", "체크")

            vT_DATE1 = "납기정보"
            vROW = 12
            vCOL = 4

            vT_TITLE = IIf(objPOTCD.Data <> "", "", " " & OBJ_OH.Text) & _
                IIf(objPOTCD.Data <> "", "", IIf(objAREA.Data <> "", " " & objAREA.Data, "")) & _
                IIf(objPOTCD.Data <> "", " " & objPOTCD.Data, IIf(objAREA.Data <> "", "영업부", "")) & _
                IIf(objTEAM.Code <> "", " " & objTEAM.Data, "") & _
                IIf(OBJSALESDIVISION.Code <> "", " " & OBJSALESDIVISION.Data, "") & _
                IIf(objBUYER.Data <> "", " " & objBUYER.Data, "") & _
                IIf(objGCODE.Data <> "", " " & objGCODE.Data, "") & _
                IIf(vPERSON_NAME <> "", vPERSON_CHK_NAME & " " & vPERSON_NAME, "")

            ' Same layout as PRC_COVER with the production word.
            M_SPREAD.setData(vS1, vCOL, vROW, _
                M_G_FILE.WORDCONV_LAN(vG_NAME) & IIf(vT_TITLE <> "" Or objFILENO.Data <> "", M_G_FILE.WORDCONV_LAN(vT_TITLE), " " & M_G_FILE.WORDCONV_LAN("㈜ velsarix")) & vPRC_NAME _
                               & " 작지오더" & " 생산" & IIf(objFILENO.Data <> "", "S#" & vSNO, "S#") & vT_DATE1 & IIf(vB_NAME <> "", " " & M_G_FILE.WORDCONV_LAN(vB_NAME), "") & " " & M_G_FILE.WORDCONV_LAN(vT_NAME), "", False)
        Else
            ' Any other mode whose name contains "PRC" also gets buyer, goods code and vT_DATE1 in
            ' the title. Other modes, such as SALE_PERSON, PROD_PERSON and REM, stop after the
            ' sales division and person. These titles put a space before the department word.
            If InStr(xSUB_GUBUN, "PRC") > 0 Then
                vT_TITLE = IIf(objPOTCD.Data <> "", "", IIf(objAREA.Data <> "", " " & objAREA.Data, "")) & _
                              IIf(objPOTCD.Data <> "", " " & objPOTCD.Data, IIf(objAREA.Data <> "", " 영업부", "")) & _
                              IIf(objTEAM.Code <> "", " " & objTEAM.Data, "") & _
                              IIf(OBJSALESDIVISION.Code <> "", " " & OBJSALESDIVISION.Data, "") & _
                              IIf(objBUYER.Data <> "", " " & objBUYER.Data, "") & _
                              IIf(objGCODE.Data <> "", " " & objGCODE.Data, "") & _
                              vT_DATE1 & IIf(vPERSON_NAME <> "", " " & vPERSON_NAME, "")
            Else
                vT_TITLE = IIf(objPOTCD.Data <> "", "", IIf(objAREA.Data <> "", " " & objAREA.Data, "")) & _
                              IIf(objPOTCD.Data <> "", " " & objPOTCD.Data, IIf(objAREA.Data <> "", " 영업부", "")) & _
                              IIf(objTEAM.Code <> "", " " & objTEAM.Data, "") & _
                              IIf(OBJSALESDIVISION.Code <> "", " " & OBJSALESDIVISION.Data, "") & _
                              IIf(vPERSON_NAME <> "", " " & vPERSON_NAME, "")
            End If

            ' Only REM adds a process label, from objprccd's selected index 1 to 8. The string
            ' literals are converted for the comparison with SelectIndex. Any other index leaves
            ' vB_NAME empty.
            If xSUB_GUBUN = "REM" Then
                If objprccd.SelectIndex = "1" Then
                    vB_NAME = "원사"
                ElseIf objprccd.SelectIndex = "2" Then
                    vB_NAME = "제직"
                ElseIf objprccd.SelectIndex = "3" Then
                    vB_NAME = "염색"
                ElseIf objprccd.SelectIndex = "4" Then
                    vB_NAME = "플랫"
                ElseIf objprccd.SelectIndex = "5" Then
                    vB_NAME = "포일"
                ElseIf objprccd.SelectIndex = "6" Then
                    vB_NAME = "핫멜트"
                ElseIf objprccd.SelectIndex = "7" Then
                    vB_NAME = "완성"
                ElseIf objprccd.SelectIndex = "8" Then
                    vB_NAME = "공정"
                End If
            End If

            ' The form caption picks the wording. If Me.Text contains the remainder-due phrase,
            ' the title inserts the order-remainder and due-date words around the process label.
            ' Otherwise only the label and vT_NAME follow the title. In both forms the S# number
            ' appears only when objFILENO has data.
            If InStr(Me.Text, "잔량 납기") <> 0 Then '잔량 납기
                M_SPREAD.setData(vS1, vCOL, vROW, _
                     M_G_FILE.WORDCONV_LAN(vG_NAME) & IIf(vT_TITLE <> "" Or objFILENO.Data <> "", M_G_FILE.WORDCONV_LAN(vT_TITLE), " " & M_G_FILE.WORDCONV_LAN("㈜ velsarix")) & IIf(objFILENO.Data <> "", " S#" & vSNO, "") & " 오더잔량" & IIf(vB_NAME <> "", " " & M_G_FILE.WORDCONV_LAN(vB_NAME), "") & "납기일" & " " & M_G_FILE.WORDCONV_LAN(vT_NAME), "", False)
            Else
                M_SPREAD.setData(vS1, vCOL, vROW, _
                     M_G_FILE.WORDCONV_LAN(vG_NAME) & IIf(vT_TITLE <> "" Or objFILENO.Data <> "", M_G_FILE.WORDCONV_LAN(vT_TITLE), " " & M_G_FILE.WORDCONV_LAN("㈜ velsarix")) & IIf(objFILENO.Data <> "", " S#" & vSNO, "") & IIf(vB_NAME <> "", " " & M_G_FILE.WORDCONV_LAN(vB_NAME), "") & " " & M_G_FILE.WORDCONV_LAN(vT_NAME), "", False)
            End If
        End If

        ' Styles whichever cell was chosen above, on the active sheet, so vROW and vCOL must match
        ' the setData call.
        With vS1.Sheets(vS1.ActiveSheetIndex).Cells(vROW, vCOL)
            .HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
            .VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
            ' The cell text is read back after writing, and its length is passed to
            ' M_L_CTRL.REPORT_HEADER_FONT_SIZE to get the point size. The header is drawn bold and
            ' underlined in Gulim.
            .Font = New Font("굴림", M_L_CTRL.REPORT_HEADER_FONT_SIZE(Len(M_SPREAD.getData(vS1, vCOL, vROW))), (FontStyle.Bold Or FontStyle.Underline))
        End With
    End Sub
End Class
