' Fills the report header cells of the vS1 spreadsheet and checks the style and PO selection
' before a report is run. HEADER_SETTING picks a title cell from the form caption and active
' sheet, calls LEFT_HEADER_SET to write the condition labels down column 0, then writes and
' formats a title built from the business-unit, department, team and option inputs. DATA_CHECK
' splits the style input into STNO and PONO and validates it through T_STYLE.CHECK_STYLE, showing
' a message and returning False on failure. FIND_PONO looks up the PO number for the current STNO.
' The title on sheets other than 0 reads STNO, so it shows whatever DATA_CHECK last stored.
Imports System.Data.SqlClient

Partial Public Class P_RPT_NEW_STOCK2_MODIFY
    Inherits B_PFP1

    '-------------------------------------------------------------
    '//SHEET1, 2 조건

    '--------------------------------------------------------------------------
    '//*****헤더 세팅부분 *****        
    Private Sub HEADER_SETTING(Optional ByVal xTITLE As String = "", Optional FLAG As Integer = 0, Optional ByVal H_FLAG As Integer() = Nothing)
        ' Holds the raw option captions joined with "." for the front of the title; unlike the
        ' names built for the left header, these are not passed through WORDCONV_LAN.
        Dim xSEL_TOT3 As String = ""

        ' Row (xSY3) and column (xSX3) of the title cell. If the caption matches none of the words
        ' below, or the sheet index has no case, both stay 0 and the title text goes to cell
        ' (0,0).
        Dim xSY3 As Integer = 0
        Dim xSX3 As Integer = 0

        Dim xCNT As Integer = 0
        Dim xSEL_BSEL_NAME As String = "" : Dim xSEL_JBGU_NAME As String = ""

        '-----------------------------------------------------------------------------------------------------------
        If InStr(Me.Text, "편직") >= 1 Then
            Select Case vS1.ActiveSheetIndex
                Case 0
                    xSY3 = 7 : xSX3 = 2
                Case 1
                    xSY3 = 7 : xSX3 = 3
            End Select
        ElseIf InStr(Me.Text, "염색") >= 1 Then
            Select Case vS1.ActiveSheetIndex
                Case 0
                    xSY3 = 7 : xSX3 = 2
                Case 1
                    xSY3 = 7 : xSX3 = 3
            End Select
        ElseIf InStr(Me.Text, "나염") >= 1 Then
            Select Case vS1.ActiveSheetIndex
                Case 0
                    xSY3 = 7 : xSX3 = 2
                Case 1
                    xSY3 = 7 : xSX3 = 3
            End Select
        ElseIf InStr(Me.Text, "가공") >= 1 Then
            Select Case vS1.ActiveSheetIndex
                Case 0
                    xSY3 = 7 : xSX3 = 3
                Case 1
                    xSY3 = 7 : xSX3 = 3
            End Select
        ElseIf InStr(Me.Text, "검사") >= 1 Then
            Select Case vS1.ActiveSheetIndex
                Case 0
                    xSY3 = 7 : xSX3 = 3
                Case 1
                    xSY3 = 7 : xSX3 = 3
            End Select
        ElseIf InStr(Me.Text, "완성") >= 1 Then
            Select Case vS1.ActiveSheetIndex
                Case 0
                    xSY3 = 7 : xSX3 = 2
                Case 1
                    xSY3 = 7 : xSX3 = 3
            End Select
        ElseIf InStr(Me.Text, "공정") >= 1 Then
            Select Case vS1.ActiveSheetIndex
                Case 0
                    xSY3 = 7 : xSX3 = 4
                Case 1
                    xSY3 = 7 : xSX3 = 3
                Case 2
                    xSY3 = 7 : xSX3 = 3
            End Select
        ElseIf InStr(Me.Text, "구매") >= 1 Then
            Select Case vS1.ActiveSheetIndex
                Case 0
                    xSY3 = 7 : xSX3 = 2
                Case 1
                    xSY3 = 7 : xSX3 = 3
            End Select
        End If

        ' Only FLAG 0 rebuilds the title text; any other FLAG still refreshes the left header, the
        ' panel state and the title cell formatting below.
        If FLAG = 0 Then
            LEFT_HEADER_SET()

            If xTITLE = "" Then xTITLE = STNO

            If objBSEL.Item(1) = True Then
                xSEL_BSEL_NAME = xSEL_BSEL_NAME & WORDCONV_LAN(cPSEL_DTAIL2)
                xCNT = xCNT + 1
            End If

            If objBSEL.Item(0) = True Then
                xSEL_BSEL_NAME = xSEL_BSEL_NAME & "." & WORDCONV_LAN(cPSEL_DTAIL1)
                xCNT = xCNT + 1
            End If

            If xCNT = 1 Then
                xSEL_BSEL_NAME = Replace(xSEL_BSEL_NAME, ".", "", 1)
            End If

            ' Passes SelectIndex - 1 as the position in the semicolon-separated job-type list, so
            ' combo index 1 asks for the first entry.
            xSEL_JBGU_NAME = GET_SPLIT(My.rs.Sel.rsS_JBGU, objJBGU.SelectIndex - 1, ";")

            Dim xREMARK As String = ""
            '-------------------------------------------------------------------------------
            If InStr(xREPORT_NAME, "DEPT") >= 1 Then '//2021.06.07 부서생산부서로 변경

                objGCODE.Data = IIf(Trim(objBu_combo.SelectedItem.Item("DEPT1_NAME")) <> "", Trim(objBu_combo.SelectedItem.Item("DEPT1_NAME")), "")
                IIf(Trim(OBJBUSEO.Data) <> "", Trim(OBJBUSEO.Data), "")
                Replace(objTEAM_combo.SelectedItem, "전체", "")

            Else

                If Not IsNothing(objDEPT.cboText.DataSource) Then
                    IIf(Trim(objDEPT.cboText.SelectedItem.Item("DEPT_NAME")) <> "", Trim(objDEPT.cboText.SelectedItem.Item("DEPT_NAME")), "")
                End If
                If Not IsNothing(objPART.cboText.DataSource) Then
                    IIf(Trim(objPART.cboText.SelectedItem.Item("PART_NAME")) <> "", Trim(objPART.cboText.SelectedItem.Item("PART_NAME")), "")
                End If
                If Not IsNothing(objTEAM.cboText.DataSource) Then
                    IIf(Trim(objTEAM.cboText.SelectedItem.Item("TEAM_NAME")) <> "", Trim(objTEAM.cboText.SelectedItem.Item("TEAM_NAME")), "")
                End If
            End If

            ' Item 1 is appended before item 0. Because xSEL_TOT3 starts empty, the first caption
            ' added never gets a leading dot: both checked gives cPSEL_DTAIL2 & "." &
            ' cPSEL_DTAIL1, and one checked gives that caption alone.
            If objBSEL.Item(1) = True Then
                If xSEL_TOT3 = "" Then
                    xSEL_TOT3 = xSEL_TOT3 & cPSEL_DTAIL2
                Else
                    xSEL_TOT3 = xSEL_TOT3 & "." & cPSEL_DTAIL2
                End If
            End If
            '--------------------------------------------------------------------------------------------
            If objBSEL.Item(0) = True Then
                If xSEL_TOT3 = "" Then
                    xSEL_TOT3 = xSEL_TOT3 & cPSEL_DTAIL1
                Else
                    xSEL_TOT3 = xSEL_TOT3 & "." & cPSEL_DTAIL1
                End If
            End If

            ' SelectedIndex is compared with strings through implicit conversion. Indexes 1 and 2
            ' pick a fixed unit label and 0 the generic business-unit word; any other index leaves
            ' xREMARK empty.
            If objBu_combo.SelectedIndex = "1" Then
                xREMARK = "KR PRILARIX"
            ElseIf objBu_combo.SelectedIndex = "2" Then
                xREMARK = "VN PRILARIX"
            ElseIf objBu_combo.SelectedIndex = "0" Then
                xREMARK = "사업부"
            End If

            If vS1.ActiveSheetIndex = 0 Then
                ' Sheet 0 title: the generic business-unit word is swapped for a fixed company
                ' name, otherwise xREMARK is used as is. Then come the trimmed OBJBUSEO text plus
                ' a space when non-empty, and the team text with "전체" replaced by a space. Last is
                ' the stock phrase, where "공정" captions get process stock and others get mPRCCD
                ' stock with "구매" shown as "원사". Example: mPRCCD "염색" gives "생산부서 염색재고 전체체크".
                xTITLE = IIf(xREMARK <> "사업부", xREMARK, "(주)한빛텍스") & " " & IIf(IIf(Trim(OBJBUSEO.Data) <> "", Trim(OBJBUSEO.Data), "") <> "", IIf(Trim(OBJBUSEO.Data) <> "", Trim(OBJBUSEO.Data), "") & " ", "") & IIf(Replace(objTEAM_combo.SelectedItem & " ", "전체", " ") <> "", Replace(objTEAM_combo.SelectedItem & " ", "전체", " "), "") & IIf(InStr(Me.Text, "공정") <> 0, "생산부서 공정재고", "생산부서 " & IIf(mPRCCD = "구매", "원사", mPRCCD) & "재고") & " " & "전체체크"
            Else
                ' Other sheets are per style, so the title starts with "S# " and the trimmed STNO
                ' instead of the organisation parts.
                xTITLE = "S# " & Trim(STNO) & " " & IIf(InStr(Me.Text, "공정") <> 0, "생산부서 공정재고", "생산부서 " & IIf(mPRCCD = "구매", "원사", mPRCCD) & "재고") & " " & "전체체크"
            End If

            ' SetData takes column before row, while Cells below takes row before column; both
            ' address the same title cell.
            SetData(vS1, xSX3, xSY3, xSEL_TOT3 & " " & WordConv_lan(xSEL_JBGU_NAME) & " " & xTITLE, "", False)

        End If

        ' LEFT_HEADER_SET runs again after the title is written, so column 0 is rewritten even
        ' when FLAG skipped the block above.
        CTR_ENABLE(pnlTop, True, True)
        LEFT_HEADER_SET()

        ' The style input is disabled only for report sheet "0", which has no per-style condition.
        If xREPORT_SHEET = "0" Then
            objSTYLE.Enabled = False
        Else
            objSTYLE.Enabled = True
        End If

        With vS1.Sheets(vS1.ActiveSheetIndex).Cells(xSY3, xSX3)
            .HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
            .VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
            .Font = New System.Drawing.Font("굴림", 11, FontStyle.Underline Or FontStyle.Bold)
        End With

        TextCellType1.ShrinkToFit = True
        TextCellType1.WordWrap = False
        vS1.Sheets(vS1.ActiveSheetIndex).Cells(xSY3, xSX3).CellType = TextCellType1

    End Sub

    ''' <summary>
    ''' Writes the condition labels into column 0, rows 0 to 8, of the active sheet, and copies
    ''' objGCODE2.Data and objBUYER.Data into the xGNAME2 and xBUYER_NAME fields.
    ''' </summary>
    Private Sub LEFT_HEADER_SET()

        Dim xSEL_JBGU As String       '// 작지 구분

        Dim xCNT As Integer = 0
        Dim xSEL_BSEL_NAME As String = ""
        Dim xSEL_WGU As String = ""
        Dim xSEL_DETAIL As String = ""

        ' Only a merged cell (span of 2 or more) at row 4 is switched to the text cell type.
        If vS1.ActiveSheet.Cells(4, 0).ColumnSpan >= 2 Then
            vS1.ActiveSheet.Cells(4, 0).CellType = TextCellType1
        End If

        xSEL_JBGU = objSJGU.Text
        xGNAME2 = objGCODE2.Data
        xBUYER_NAME = objBUYER.Data

        '입고불출
        If objAMTSEL.Visible = True Then
            Select Case objAMTSEL.SelectIndex
                Case 1
                Case 2
                Case 3
                Case 4
            End Select

        End If

        If objBSEL.Item(1) = True Then
            xSEL_BSEL_NAME = xSEL_BSEL_NAME & WORDCONV_LAN(cPSEL_DTAIL2)
            xCNT = xCNT + 1
        End If

        If objBSEL.Item(0) = True Then
            xSEL_BSEL_NAME = xSEL_BSEL_NAME & "." & WORDCONV_LAN(cPsel1)
            xCNT = xCNT + 1
        End If

        If xCNT = 1 Then
            xSEL_BSEL_NAME = Replace(xSEL_BSEL_NAME, ".", "", 1)
        End If

        ' Index 1 maps to cWCHK1 and 2 to cWCHK2; every other index, including 0, falls back to
        ' cWCHK3.
        If objWCHK.SelectIndex = 1 Then
            xSEL_WGU = cWCHK1
        ElseIf objWCHK.SelectIndex = 2 Then
            xSEL_WGU = cWCHK2
        Else
            xSEL_WGU = cWCHK3
        End If

        ' A checked first item shows "유" and anything else "무"; objDSEL below follows the same
        ' rule.
        If objDTL.Item(0) = True Then
            xSEL_DETAIL = "유"
        Else
            xSEL_DETAIL = "무"
        End If

        Dim xSEL_DETAIL2 As String

        If objDSEL.Item(0) = True Then
            xSEL_DETAIL2 = "유"
        Else
            xSEL_DETAIL2 = "무"
        End If


        ' Layout by row: 0 site, 1 period, 2 creation time from the SQL server, 3 author, 4 work
        ' basis, 5 job type, 6 division, 7 detail, 8 sub-detail.
        SetData(vS1, 0, 0, "사업장 : " & cLeftHeader1, "", False)
        SetData(vS1, 0, 2, "작성일 : " & SQLServer_Now_Word(), "", False)

        SetData(vS1, 0, 1, "조회기간 : " & DATE2STRINGDATE2(objDATE.SDATE, "") & " ~ " & DATE2STRINGDATE2(objDATE.EDATE, ""), "", False)

        ' When the signed-in Pub.SAN equals cPEACESAN the author shows cADMIN instead of the
        ' user's name.
        SetData(vS1, 0, 3, "작성자 : " & IIf(Pub.SAN = cPEACESAN, cADMIN, Pub.NAM), "", False)
        ' Process captions on sheets 1 and 2 leave the work basis blank. Otherwise it shows the
        ' selected objSJGU text with a leading space, or cJSEL3 when the selection is "전체".
        If InStr(Me.Text, "공정") >= 1 And (Me.xREPORT_SHEET = "1" Or Me.xREPORT_SHEET = "2") Then
            SetData(vS1, 0, 4, "작업기준 : ", "", False)
        Else
            SetData(vS1, 0, 4, "작업기준 : " & IIf(xSEL_JBGU <> "전체", " " & objSJGU.Text, cJSEL3), "", False)
        End If

        SetData(vS1, 0, 5, "작지구분 : ", "", False)
        SetData(vS1, 0, 6, "구분 : " & xSEL_WGU, "", False)
        SetData(vS1, 0, 7, "디테일여부 : " & xSEL_DETAIL, "", False)
        SetData(vS1, 0, 8, "세부여부 :" & xSEL_DETAIL2, "", False)


        ' Row 4 is greyed on sheets "1" and "2" and black on "0"; any other value keeps the colour
        ' it had. Row 5 is always grey.
        If Me.xREPORT_SHEET = "1" Or Me.xREPORT_SHEET = "2" Then
            vS1.Sheets(vS1.ActiveSheetIndex).Cells(4, 0).ForeColor = Color.LightGray
        ElseIf Me.xREPORT_SHEET = "0" Then
            vS1.Sheets(vS1.ActiveSheetIndex).Cells(4, 0).ForeColor = Color.Black
        End If

        vS1.Sheets(vS1.ActiveSheetIndex).Cells(5, 0).ForeColor = Color.LightGray

    End Sub

    '***************************************************************
    '***************************************************************
    '////SHEET 데이타 체크
    Private Function DATA_CHECK() As Boolean
        ' Returns True to let the report proceed and False after showing a message. As side
        ' effects it may set STNO, PONO and the style input's text.
        Try
            '-------------------------------------------------------

            Dim strSelData() As String = {"", ""}

            '// Sheet1, 2 조건  
            If Me.xREPORT_SHEET = "1" Or Me.xREPORT_SHEET = "2" Then
                '//조건-------------------------------------------------------------------------
                If objSTYLE.Data = "" And vS1.ActiveSheetIndex = 1 Then
                    ' On sheets "1"/"2" an empty style blocks the check only while the second
                    ' sheet (index 1) is active.
                    MsgBoxEx("[S/#]를 [선택]하여 주십시오.", _MSG_STYLE.Normal, Nothing, Nothing, Nothing, "", "", "")
                    Return False
                End If


                ' The unqualified text is the form's Text. Knitting forms and process captions
                ' expect the style input to hold a style and a PO separated by "^(".
                If Me.FLAG01 = "KNITTING" Or InStr(text, "공정") >= 1 Then

                    ' With two or more parts the second becomes PONO after REPLACE_SYMBOL2 and the
                    ' first becomes STNO. Otherwise OBJ_STYLE2 with "KNITTING" is tried and, when
                    ' it returns True, the split is redone. For mPRCCD "업무" the whole text becomes
                    ' STNO and PONO becomes "없음"; any other case stops with a message.
                    strSelData = GET_SPLIT_STYLE(Me.objSTYLE.Data, "^(")
                    If strSelData.Length >= 2 Then
                        Me.PONO = REPLACE_SYMBOL2(strSelData(1).ToString)
                    Else
                        If OBJ_STYLE2(Me.objSTYLE, "KNITTING") = True Then
                            strSelData = GET_SPLIT_STYLE(Me.objSTYLE.Data, "^(")
                            Me.PONO = REPLACE_SYMBOL2(strSelData(1).ToString)
                        Else
                            If Me.mPRCCD = "업무" Then
                                ' strSelData starts as two empty strings, so index 0 can be
                                ' assigned here even though no split happened.
                                strSelData(0) = Me.objSTYLE.Data.ToString
                                Me.PONO = "없음"
                            Else
                                MsgBox("PONO가 필요 합니다.")
                                Return False
                            End If
                        End If
                    End If

                    Me.STNO = strSelData(0).ToString
                Else
                    ' Here PONO is left unchanged; only STNO is taken from the style input.
                    Me.STNO = Me.objSTYLE.Data.ToString   '//가져가는 데이타는 스타일이 맞음
                End If

            End If
            '//----------------------------------------------------------------------
            If Me.objBUSEO_FLAG = True Then
                '//// 조건사용 사람확인
                '//조건-------------------------------------------------------------------------
                If objSTYLE.Data = "" And Me.xREPORT_SHEET = "1" Then
                    MsgBoxEx("[S/#]를 [선택]하여 주십시오.", _MSG_STYLE.Normal, Nothing, Nothing, Nothing, "", "", "")
                    Return False
                End If
                ' VB's And evaluates every operand, so CHECK_STYLE runs even when the style text
                ' is empty. For non-knitting forms a failed check calls OBJ_STYLE2 with "ELSE" and
                ' re-checks its text. On success STNO takes the new text and True is returned at
                ' once; on failure the result is False.
                If Me.objSTYLE.Data <> "" And T_STYLE.CHECK_STYLE(Me.STNO, "", Me.FLAG01) = False And Me.FLAG01 <> "KNITTING" Then
                    OBJ_STYLE2(Me.objSTYLE, "ELSE")
                    If T_STYLE.CHECK_STYLE(Me.objSTYLE.Data.ToString, "", Me.FLAG01) = False Then
                        Return False
                    Else
                        Me.STNO = Me.objSTYLE.Data.ToString
                        Return True
                    End If
                ElseIf Me.objSTYLE.Data <> "" And T_STYLE.CHECK_STYLE(Me.STNO, Me.PONO, "KNITTING") = False And Me.FLAG01 = "KNITTING" Then
                    MsgBox("스타일 번호를 확인해 주세요.")
                    Return False
                End If
            Else       '//사용안하는경우
                '//A/S조건-------------------------------------------------------------------------
                If objSTYLE.Data = "" And Me.xREPORT_SHEET = "1" Then
                    MsgBoxEx("[S/#]를 [선택]하여 주십시오.", _MSG_STYLE.Normal, Nothing, Nothing, Nothing, "", "", "")
                    Return False
                End If
                If Me.objSTYLE.Data <> "" And T_STYLE.CHECK_STYLE(Me.STNO, "", Me.FLAG01) = False And Me.FLAG01 <> "KNITTING" Then
                    OBJ_STYLE2(Me.objSTYLE, "ELSE")
                    If T_STYLE.CHECK_STYLE(Me.objSTYLE.Data.ToString, "", Me.FLAG01) = False Then
                        Return False
                    Else
                        Me.STNO = Me.objSTYLE.Data.ToString
                        Return True
                    End If
                ElseIf Me.objSTYLE.Data <> "" And T_STYLE.CHECK_STYLE(Me.STNO, Me.PONO, "KNITTING") = False And Me.FLAG01 = "KNITTING" Then
                    MsgBox("스타일 번호를 확인해 주세요.")
                    Return False
                ElseIf Me.xREPORT_SHEET = "1" Then
                    Return True
                End If
            End If
            '//----------------------------------------------------------------------

            Return True
        Catch ex As Exception
            ' Any exception is logged through MsgLogBox and reported as a failed check.
            MsgLogBox(ex)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Builds a temporary table of PO/style pairs from MK_JSTYLE (rows whose style is not '샘플') and
    ''' sample numbers from SMP_MAIN, then reads the PONO of the first row matching STNO into
    ''' Me.PONO. UNION drops duplicate pairs, and with no ORDER BY the first of several matching
    ''' rows is unspecified.
    ''' </summary>
    Private Function FIND_PONO() As String

        Dim sql As String
        Dim cmd As SqlCommand
        Dim Dr As SqlDataReader

        Try

            sql = " SELECT PO_NO AS PONO , STYLE_NO AS STNO "
            sql = sql & " INTO  #IMS_STNO "
            sql = sql & " FROM jwdb_viet.DBO.MK_JSTYLE "
            sql = sql & " WHERE STYLE_NO <> '샘플' "
            sql = sql & " UNION "
            sql = sql & " SELECT SMP_NO AS PONO , STYLE_NO AS STNO "
            sql = sql & " FROM jwdb_viet.DBO.SMP_MAIN "
            sql = sql & " SELECT * FROM  #IMS_STNO WHERE STNO <> '' AND STNO = @STNO"
            sql = sql & " DROP TABLE #IMS_STNO "


            cmd = New SqlClient.SqlCommand(sql, cn)
            ' A Nothing STNO is sent as an empty string; rows with an empty style are filtered
            ' out, so that finds no rows and PONO keeps its old value.
            cmd.Parameters.AddWithValue("@STNO", If(Me.STNO, ""))
            Dr = cmd.ExecuteReader

            If Dr.HasRows = False Then
                Dr.Close()
                Return False
            End If

            Dr.Read()

            Me.PONO = Trim(Dr.Item("PONO"))

            Dr.Close()

            '---------------------------------------------------------------------------------------

            Return True

        Catch ex As Exception
            ' Closes a reader left open by the error, since the connection cn cannot run another
            ' command while a reader is open on it.
            If Dr IsNot Nothing AndAlso Not Dr.IsClosed Then Dr.Close()
            MsgBox(ex.Message, , "CHECK_STYLE")
            Return False
        End Try

    End Function

End Class
