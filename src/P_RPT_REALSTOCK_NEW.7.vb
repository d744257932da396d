' Builds and drives a stock report screen around the spread control vS1. It writes a block of
' criteria labels into the first column of the active sheet, and it turns single checked items and
' the location combo into codes or pass/fail checks before a search. It also shows and enables
' more grouping filters as the user moves to higher sheets, and it fills the location combo from a
' stored procedure. GRPCOND_CTR_SET reads and updates BEF_SHEET_INDEX, so KEY_COUNT_* calls happen
' only when the new sheet index is greater than the last one recorded. SEARCH_LOC binds DS01 to
' objLOC, which DATA_CHECK later inspects.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Partial Public Class P_RPT_REALSTOCK_NEW
    Inherits Calvenex.B_PFP1

    ''' <summary>
    ''' Writes fifteen "label : value" rows (rows 0 to 14) into column 0. For each selector, index 1
    ''' and 2 map to their own constants and any other index falls through to the third constant.
    ''' </summary>
    Private Sub LEFT_HEADER_SET()
        Dim WCHK1 As String = ""
        Dim WSEL1 As String = ""
        Dim PSEL1 As String = ""
        Dim S_UIJANG As String = ""
        '//2021-10-04 조건 텍스트 박스 [의장] 으로 대체
        If T_BASIC.SEARCH_BASIC(M_L_VAR.Pub.SAJ, M_L_VAR.cCOMPANY, "001") Then
            S_UIJANG = T_BASIC.D_BASIC.KNAME
        End If
        '의장 불러오기
        If OBJWCHK.Enabled Then
            If OBJWCHK.SelectIndex = 1 Then
                WCHK1 = M_L_VAR.cWCHK1
            ElseIf OBJWCHK.SelectIndex = 2 Then
                WCHK1 = M_L_VAR.cWCHK2
            Else
                WCHK1 = M_L_VAR.cWCHK3
            End If
        End If
        If objJBGU.SelectIndex = 1 Then
            WSEL1 = M_L_VAR.cWSEL1
        ElseIf objJBGU.SelectIndex = 2 Then
            WSEL1 = M_L_VAR.cWSEL2
        Else
            WSEL1 = M_L_VAR.cWSEL3
        End If
        If objPsel.SelectIndex = 1 Then
            PSEL1 = M_L_VAR.cPsel1
        ElseIf objPsel.SelectIndex = 2 Then
            PSEL1 = M_L_VAR.cPsel2
        Else : PSEL1 = M_L_VAR.cPsel3
        End If
        Dim SJGU = objSJGU.Text

        Call M_SPREAD.setData(vS1, 0, 0, M_G_FILE.WORDCONV_LAN("사업장") & " : " & M_L_VAR.cLeftHeader1, "", False)
        Call M_SPREAD.setData(vS1, 0, 1, M_G_FILE.WORDCONV_LAN("조회일") & " : " & M_G_CONV.DATE2STRINGDATE2(objDATE.SDATE, ""), "", False)
        Call M_SPREAD.setData(vS1, 0, 2, M_G_FILE.WORDCONV_LAN("작성일") & " : " & M_G_FILE.WORDCONV_LAN(M_G_DB.SQLServer_Now_Word), "", False)
        ' The author cell shows cADMIN when the user's Pub.SAN equals cPEACESAN, and Pub.NAM
        ' otherwise.
        Call M_SPREAD.setData(vS1, 0, 3, M_G_FILE.WORDCONV_LAN("작성자") & " : " & IIf(M_L_VAR.Pub.SAN = M_L_VAR.cPEACESAN, M_L_VAR.cADMIN, M_L_VAR.Pub.NAM), "", False)
        Call M_SPREAD.setData(vS1, 0, 4, M_G_FILE.WORDCONV_LAN("기준①") & " : " & M_L_VAR.cSALES1, "", False)
        Call M_SPREAD.setData(vS1, 0, 5, M_G_FILE.WORDCONV_LAN("기준②") & " : " & M_L_VAR.cNATION2, "", False)
        ' When objSJGU holds anything other than "전체", its text is printed as it stands. Otherwise
        ' the cJSEL3 constant is printed.
        Call M_SPREAD.setData(vS1, 0, 6, M_G_FILE.WORDCONV_LAN("기준③") & " : " & IIf(SJGU <> "전체", objSJGU.Text, M_L_VAR.cJSEL3), "", False)
        Call M_SPREAD.setData(vS1, 0, 7, M_G_FILE.WORDCONV_LAN("기준④") & " : " & M_L_VAR.cOSEL3, "", False)
        Call M_SPREAD.setData(vS1, 0, 8, M_G_FILE.WORDCONV_LAN("구분①") & " : " & M_G_FILE.WORDCONV_LAN(PSEL1), "", False)
        Call M_SPREAD.setData(vS1, 0, 9, M_G_FILE.WORDCONV_LAN("구분②") & " : " & M_G_FILE.WORDCONV_LAN(WSEL1), "", False)
        Call M_SPREAD.setData(vS1, 0, 10, M_G_FILE.WORDCONV_LAN("구분③") & " : " & WCHK1, "", False)
        Call M_SPREAD.setData(vS1, 0, 11, M_G_FILE.WORDCONV_LAN("구분④") & " : " & M_L_VAR.cSCHK3, "", False)
        Call M_SPREAD.setData(vS1, 0, 12, M_G_FILE.WORDCONV_LAN("세부①") & " : " & M_L_VAR.cOCCUR3, "", False)
        Call M_SPREAD.setData(vS1, 0, 13, M_G_FILE.WORDCONV_LAN("세부②") & " : " & M_L_VAR.cDTL3, "", False)
        Call M_SPREAD.setData(vS1, 0, 14, M_G_FILE.WORDCONV_LAN("원산지") & " : " & "VIETNAM", "", False)

        ' Rows 5, 7, 11 and 14 are drawn in light grey so they stand back from the other label
        ' rows.
        vS1.Sheets(vS1.ActiveSheetIndex).Cells(5, 0).ForeColor = Color.LightGray
        vS1.Sheets(vS1.ActiveSheetIndex).Cells(7, 0).ForeColor = Color.LightGray
        vS1.Sheets(vS1.ActiveSheetIndex).Cells(11, 0).ForeColor = Color.LightGray
        vS1.Sheets(vS1.ActiveSheetIndex).Cells(14, 0).ForeColor = Color.LightGray

        ' The formatting range covers rows 0 to 14 of column 0, the same rows written above, and
        ' uses a 4-point font. Only row 0 is bottom aligned.
        vS1.ActiveSheet.Cells(0, 0, 14, 0).CellPadding.Top = 0
        vS1.ActiveSheet.Cells(0, 0, 14, 0).Font = New Font("굴림", 4)
        vS1.ActiveSheet.Cells(0, 0, 0, 0).VerticalAlignment = CellVerticalAlignment.Bottom
        vS1.ActiveSheet.Cells(0, 0, 14, 0).HorizontalAlignment = CellHorizontalAlignment.Left

    End Sub
    ''' <summary>
    ''' Turns the one checked item of a CheckSelect into a code chosen by its ButtonTitle. It
    ''' returns "" after a message when zero or two or more items are checked, and also on an
    ''' exception or an unmatched title.
    ''' </summary>
    Private Function OBJ_CHECKSELECT_CHK(ByRef AC As CheckSelect) As String

        Try
            Dim CHK1 As String = ""
            Select Case AC.ButtonTitle
                Case "작업구분"
                    ' Both counts are checked here, so a user who checks nothing gets the same
                    ' message as one who checks several.
                    If AC.clbText.CheckedItems.Count >= 2 Or AC.clbText.CheckedItems.Count <= 0 Then
                        MsgBox("[작업구분]은 하나만 선택해주세요")
                        Return ""
                    ElseIf AC(0) = True Then
                        CHK1 = "1"
                    ElseIf AC(1) = True Then
                        CHK1 = "2"
                    ElseIf AC(2) = True Then
                        CHK1 = "3"
                    End If
                Case "공정구분"
                    ' Items 1 to 5 map to "001" to "005". For example, with only item 3 checked
                    ' the result is "003". If only item 0 is checked, no branch matches and "" is
                    ' returned without a message.
                    If AC.clbText.CheckedItems.Count >= 2 Or AC.clbText.CheckedItems.Count <= 0 Then
                        MsgBox("[공정구분]은 하나만 선택해주세요")
                        Return ""
                    ElseIf AC(1) = True Then
                        CHK1 = "001"
                    ElseIf AC(2) = True Then
                        CHK1 = "002"
                    ElseIf AC(3) = True Then
                        CHK1 = "003"
                    ElseIf AC(4) = True Then
                        CHK1 = "004"
                    ElseIf AC(5) = True Then
                        CHK1 = "005"
                    End If
                Case "렉구분"
                    ' The count comes from AC, but the item states are read from the objRACK_CHK
                    ' field, not from AC.
                    If AC.clbText.CheckedItems.Count >= 2 Or AC.clbText.CheckedItems.Count <= 0 Then
                        MsgBox("[렉구분]은 하나만 선택하십시오.")
                        Return ""
                    ElseIf objRACK_CHK(0) = True Then
                        CHK1 = "001"
                    ElseIf objRACK_CHK(1) = True Then
                        CHK1 = "002"
                    ElseIf objRACK_CHK(2) = True Then
                        CHK1 = "호기"
                    End If
            End Select
            Return CHK1
        Catch ex As Exception
            Call M_CTR.MsgLogBox(ex)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Returns False with a message when the location combo's SelectedIndex compares equal to
    ''' "000". Under VB's loose conversion this matches index 0.
    ''' </summary>
    Private Function DATA_CHECK() As Boolean

        Try
            If objLOC.cboText.SelectedIndex = "000" Then
                MsgBox("[위치]를 선택해주세요.")
                Return False
            End If
            Return True
        Catch ex As Exception
            Call M_CTR.MsgLogBox(ex)
            Return False
        End Try

    End Function

    '//2020-08-21 콤보박스, 텍스트박스 선택 시점에 enable 설정
    Private Sub GRPCOND_CTR_SET()
        ' Sheet 0 hides grpCond and all four filters and disables them. PONO and STNO are cleared
        ' on every sheet change, and BEF_SHEET_INDEX records the sheet just entered.
        If vS1.ActiveSheetIndex = 0 Then
            Call grpCondHide(New Control() {vS1})
            grpCond.Visible = False
            objGCODE.Visible = False
            objDEPT.Visible = False
            objPART.Visible = False
            objTEAM.Visible = False

            objGCODE.Enabled = False
            objDEPT.Enabled = False
            objPART.Enabled = False
            objTEAM.Enabled = False

            PONO = ""
            STNO = ""
            BEF_SHEET_INDEX = 0
        Else
            ' Sheet N shows and enables the first N filters in the order GCODE, DEPT, PART, TEAM.
            ' Sheets 4 and 5 both use all four filters.
            Select Case vS1.ActiveSheetIndex
                Case 1
                    objGCODE.Visible = True
                    objDEPT.Visible = False
                    objPART.Visible = False
                    objTEAM.Visible = False

                    objGCODE.Enabled = True
                    objDEPT.Enabled = False
                    objPART.Enabled = False
                    objTEAM.Enabled = False
                    PONO = ""
                    STNO = ""
                    BEF_SHEET_INDEX = 1
                Case 2
                    objGCODE.Visible = True
                    objDEPT.Visible = True
                    objPART.Visible = False
                    objTEAM.Visible = False

                    objGCODE.Enabled = True
                    objDEPT.Enabled = True
                    objPART.Enabled = False
                    objTEAM.Enabled = False
                    PONO = ""
                    STNO = ""

                    ' KEY_COUNT_DEPT is called only when moving right from a lower sheet and a
                    ' GCODE value is present. Moving back to this sheet from a higher one calls
                    ' nothing.
                    If BEF_SHEET_INDEX < vS1.ActiveSheetIndex Then
                        If objGCODE.Data <> "" Then
                            Call KEY_COUNT_DEPT()
                        End If
                    End If
                    BEF_SHEET_INDEX = 2
                Case 3
                    objGCODE.Visible = True
                    objDEPT.Visible = True
                    objPART.Visible = True
                    objTEAM.Visible = False

                    objGCODE.Enabled = True
                    objDEPT.Enabled = True
                    objPART.Enabled = True
                    objTEAM.Enabled = False
                    PONO = ""
                    STNO = ""

                    If BEF_SHEET_INDEX < vS1.ActiveSheetIndex Then
                        ' Picks the deepest KEY_COUNT call whose parent filters are set, where a
                        ' SelectedIndex above 0 counts as set. For example, GCODE set with DEPT at
                        ' index 2 calls KEY_COUNT_PART.
                        If objGCODE.Data <> "" And objDEPT.cboText.SelectedIndex > 0 Then
                            Call KEY_COUNT_PART()
                        ElseIf objGCODE.Data <> "" Then
                            KEY_COUNT_DEPT()
                        End If
                    End If
                    BEF_SHEET_INDEX = 3
                Case 4
                    objGCODE.Visible = True
                    objDEPT.Visible = True
                    objPART.Visible = True
                    objTEAM.Visible = True

                    objGCODE.Enabled = True
                    objDEPT.Enabled = True
                    objPART.Enabled = True
                    objTEAM.Enabled = True

                    PONO = ""
                    STNO = ""

                    If BEF_SHEET_INDEX < vS1.ActiveSheetIndex Then
                        ' Example: GCODE set, DEPT at index 1 and PART at index 0 fail the first
                        ' test and call KEY_COUNT_PART.
                        If objGCODE.Data <> "" And objDEPT.cboText.SelectedIndex > 0 And objPART.cboText.SelectedIndex > 0 Then
                            Call KEY_COUNT_TEAM()
                        ElseIf objGCODE.Data <> "" And objDEPT.cboText.SelectedIndex > 0 Then
                            Call KEY_COUNT_PART()
                        ElseIf objGCODE.Data <> "" Then
                            Call KEY_COUNT_DEPT()
                        End If
                    End If

                    BEF_SHEET_INDEX = 4
                Case 5
                    objGCODE.Visible = True
                    objDEPT.Visible = True
                    objPART.Visible = True
                    objTEAM.Visible = True

                    objGCODE.Enabled = True
                    objDEPT.Enabled = True
                    objPART.Enabled = True
                    objTEAM.Enabled = True

                    PONO = ""
                    STNO = ""

                    '//2020-08-21 이전 행보다 오른쪽이면 테스트
                    If BEF_SHEET_INDEX < vS1.ActiveSheetIndex Then
                        ' When all four filters already have selections, this branch is empty, so
                        ' no KEY_COUNT call is made on entering sheet 5.
                        If objGCODE.Data <> "" And objDEPT.cboText.SelectedIndex > 0 And objPART.cboText.SelectedIndex > 0 And objTEAM.cboText.SelectedIndex > 0 Then
                        ElseIf objGCODE.Data <> "" And objDEPT.cboText.SelectedIndex > 0 And objPART.cboText.SelectedIndex > 0 Then
                            Call KEY_COUNT_TEAM()
                        ElseIf objGCODE.Data <> "" And objDEPT.cboText.SelectedIndex > 0 Then
                            Call KEY_COUNT_PART()
                        ElseIf objGCODE.Data <> "" Then
                            Call KEY_COUNT_DEPT()
                        End If
                    End If
                    BEF_SHEET_INDEX = 5
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Loads the location list with the argument "200" into DS01 and binds it to objLOC. When the
    ''' query returns no rows, the combo is left untouched.
    ''' </summary>
    Private Function SEARCH_LOC(Optional ByVal KCODE = "")
        Try
            DS01 = M_G_DB.PrcDS("[SP_HLPPFK7171_SEARCH]", cn, "200", "")
            If DS01.Tables(0).Rows.Count > 0 Then
                ' A row with name "전체" and value "000" is appended only when real rows exist. Its
                ' K7171_KCODE is left empty, so the search loop below skips it.
                Dim ROW As DataRow = DS01.Tables(0).NewRow
                DS01.Tables(0).Rows.Add(ROW)
                ROW("K7171_KNAME") = "전체"
                ROW("K7171_KCHR2") = "000"
                DS01.Tables(0).DefaultView.Sort = ("K7171_KCHR2_SORT") & " ASC"
                objLOC.cboText.DataSource = DS01.Tables(0)
                objLOC.cboText.DisplayMember = "K7171_KNAME"
                objLOC.cboText.ValueMember = "K7171_KCHR2"

                ' The loop walks DataTable rows in table order, not the sorted view order, with a
                ' counter that starts at 1. For example, a match on the third row sets
                ' SelectedIndex to 3. If no row matches, the selection is left where binding put
                ' it.
                If KCODE <> "" And KCODE <> "000" Then
                    Dim COUNT1 As Integer = 1
                    For Each ROW In DS01.Tables(0).Rows
                        If Not IsDBNull(ROW("K7171_KCODE")) AndAlso ROW("K7171_KCODE") = KCODE Then
                            objLOC.cboText.SelectedIndex = COUNT1
                            Exit For
                        End If
                        COUNT1 += 1
                    Next
                Else
                    ' With no KCODE, or with "000", the first item in the bound list is selected.
                    objLOC.cboText.SelectedIndex = 0
                End If
            End If

        Catch ex As Exception
            Call M_CTR.MsgLogBox(ex)
        End Try
    End Function
End Class
