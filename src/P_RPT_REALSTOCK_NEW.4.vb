' Lays out the report spreadsheet whenever its active sheet changes, and fills the cascading
' filter combos with data. The sheet handler fixes the row count, row heights and fonts, and then
' writes column captions into row 13 that depend on objLOC's selected value. It also places a
' stretched signature image. The three KEY_COUNT methods each load a list into the shared
' M_L_VAR.DS01 and bind it to a combo. The department list feeds the part query, and the
' department and part lists feed the team query, so they must be filled in that order.
Option Explicit On

Partial Public Class P_RPT_REALSTOCK_NEW
    Inherits B_PFP1

#Region "S1_ActiveSheetChanged(Sheet 변경시)"
    Private Sub vS1_ActiveSheetChanged(ByVal sender As Object, ByVal e As EventArgs) Handles vS1.ActiveSheetChanged
        ' pROW marks the row below the header; captions go two rows above it, in row 13.
        pROW = 15

        ' Sheets with fewer than 16 rows get 8 rows inserted at the top. Then a block of 8 rows by
        ' 1 column starting at row 1 is copied onto row 0, with formatting included because the
        ' last argument is False.
        If vS1.ActiveSheet.RowCount < pROW + 1 Then
            vS1.ActiveSheet.AddRows(0, 8)

            vS1.ActiveSheet.CopyRange(1, 0, 0, 0, 8, 1, False)
        End If

        ' The loop runs i from 0 to pROW - 4, so rows 0 through 11 are set to height 7.
        For i As Integer = 0 To pROW - 4
            vS1.ActiveSheet.SetRowHeight(i, 7)
        Next

        ' This range covers rows 0 to 13 of column 0 on the active sheet.
        vS1.Sheets(vS1.ActiveSheetIndex).Cells(0, 0, 13, 0).Font = New Font("굴림", 4)


        Call HEADER_SETTING("", 1, H_FLAG)

        ' Only the first sheet gets captions that depend on objLOC; other sheets keep whatever
        ' HEADER_SETTING wrote.
        If vS1.ActiveSheetIndex = 0 Then
            ' The first chain writes one caption whose column depends on the selected value. For
            ' example, "007" puts its caption in column 12 of row 13. Values outside "001" to
            ' "014" write nothing.
            If objLOC.cboText.SelectedValue = "001" Or objLOC.cboText.SelectedValue = "002" Or objLOC.cboText.SelectedValue = "003" Or objLOC.cboText.SelectedValue = "004" Then
                Call M_SPREAD.setData(vS1, 11, pROW - 2, "원사(SOI)", "", False)
            ElseIf objLOC.cboText.SelectedValue = "005" Or objLOC.cboText.SelectedValue = "006" Then
                Call M_SPREAD.setData(vS1, 10, pROW - 2, "원단(VAI MOC)", "", False)
            ElseIf objLOC.cboText.SelectedValue = "007" Or objLOC.cboText.SelectedValue = "008" Or objLOC.cboText.SelectedValue = "009" Then
                Call M_SPREAD.setData(vS1, 12, pROW - 2, "원단(VAI MOC)", "", False)
            ElseIf objLOC.cboText.SelectedValue = "010" Or objLOC.cboText.SelectedValue = "011" Then
                Call M_SPREAD.setData(vS1, 13, pROW - 2, "원단(VAI MOC)", "", False)
            ElseIf objLOC.cboText.SelectedValue = "012" Or objLOC.cboText.SelectedValue = "013" Or objLOC.cboText.SelectedValue = "014" Then
                Call M_SPREAD.setData(vS1, 14, pROW - 2, "원단(VAI MOC)", "", False)
            End If
            ' The second chain adds another caption in a different column. For example, "007"
            ' lands in column 11 next to the column 12 from the first chain, and "009" lands in
            ' column 14 beside column 12. For every listed value, the two captions stay in
            ' separate columns.
            If objLOC.cboText.SelectedValue = "001" Or objLOC.cboText.SelectedValue = "002" Or objLOC.cboText.SelectedValue = "003" Then
                Call M_SPREAD.setData(vS1, 10, pROW - 2, "렉,팔레트NO", "", False)
            ElseIf objLOC.cboText.SelectedValue = "004" Then
                Call M_SPREAD.setData(vS1, 10, pROW - 2, "팔레트NO", "", False)
            ElseIf objLOC.cboText.SelectedValue = "005" Then
                Call M_SPREAD.setData(vS1, 9, pROW - 2, "호기 NO", "", False)
            ElseIf objLOC.cboText.SelectedValue = "006" Then
                Call M_SPREAD.setData(vS1, 9, pROW - 2, "렉,구르마 NO", "", False)
            ElseIf objLOC.cboText.SelectedValue = "009" Then
                Call M_SPREAD.setData(vS1, 14, pROW - 2, "호기 NO", "", False)
            ElseIf objLOC.cboText.SelectedValue = "010" Then
                Call M_SPREAD.setData(vS1, 12, pROW - 2, "호기 NO", "", False)
            ElseIf objLOC.cboText.SelectedValue = "012" Or objLOC.cboText.SelectedValue = "013" Then
                Call M_SPREAD.setData(vS1, 13, pROW - 2, "호기 NO", "", False)
            ElseIf objLOC.cboText.SelectedValue = "011" Then
                Call M_SPREAD.setData(vS1, 12, pROW - 2, "구르마 NO", "", False)
            ElseIf objLOC.cboText.SelectedValue = "007" Or objLOC.cboText.SelectedValue = "008" Then
                Call M_SPREAD.setData(vS1, 11, pROW - 2, "렉,구르마 NO", "", False)
            ElseIf objLOC.cboText.SelectedValue = "014" Then
                Call M_SPREAD.setData(vS1, 13, pROW - 2, "렉,구르마 NO", "", False)
            End If
        End If

        ' The image is loaded from sign.png in the startup folder on every sheet change. If the
        ' file is missing, Image.FromFile throws out of this handler.
        CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.ElementWindowless).BackgroundImage = New FarPoint.Win.Picture(Image.FromFile(Application.StartupPath & "/sign.png"))
        CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.ElementWindowless).BackgroundImage.Style = FarPoint.Win.RenderStyle.Stretch
        ' The shape is moved vertically by SignBoxTopMargin after the image is set; its other
        ' coordinates are left as they are.
        CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Top = SignBoxTopMargin

    End Sub
#End Region
    ''' <summary>
    ''' Fills objDEPT from the stored procedure filtered by objGCODE.Code, and adds an extra row
    ''' with code "---" whose name combines two translated words. When the procedure returns no
    ''' rows, objDEPT keeps its previous binding.
    ''' </summary>
    Private Sub KEY_COUNT_DEPT()
        Try
            M_L_VAR.DS01 = M_G_DB.PrcDS("[SP_HLPTSL154A_SEARCH_1_NEW]", M_L_VAR.cn, objGCODE.Code, "", "", "", "", "")
            If M_L_VAR.DS01.Tables(0).Rows.Count > 0 Then
                M_L_VAR.DS01 = M_G_DB.PrcDS("[SP_HLPTSL154A_SEARCH_1_NEW]", M_L_VAR.cn, objGCODE.Code, "", "", "", "", "")
                Dim dr As DataRow = M_L_VAR.DS01.Tables(0).NewRow
                dr("DEPT_NAME") = M_G_FILE.WORDCONV_LAN("사업본부") & " " & M_G_FILE.WORDCONV_LAN("전체")
                dr("DEPT_CODE") = "---"
                ' Binding to the table uses its DefaultView, so the sort set next decides which
                ' row index 0 selects.
                M_L_VAR.DS01.Tables(0).Rows.Add(dr)
                M_L_VAR.DS01.Tables(0).DefaultView.Sort = "DEPT_CODE ASC"
                objDEPT.cboText.DataSource = M_L_VAR.DS01.Tables(0)
                objDEPT.cboText.DisplayMember = "DEPT_NAME"
                objDEPT.cboText.ValueMember = "DEPT_CODE"
                objDEPT.cboText.SelectedIndex = 0
            End If
        Catch ex As Exception
            ' Errors are logged and shown, not rethrown, so callers continue with the old combo
            ' contents.
            M_CTR.MsgLogBox(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Fills a part list in one of two ways. The first branch queries T_BASIC for OBJTMS_PART. The
    ''' other branch calls the part procedure filtered by objDEPT's current value, so KEY_COUNT_DEPT
    ''' must have bound objDEPT first.
    ''' </summary>
    Private Sub KEY_COUNT_PART()
        Try
            If objLOC.cboText.SelectedIndex = "001" Then
                ' This count reads DS01 as left by whichever fill ran last, before the query below
                ' replaces it.
                If M_L_VAR.DS01.Tables(0).Rows.Count > 0 Then
                    M_L_VAR.SQL = " SELECT KCODE,KNAME FROM T_BASIC WHERE SJCODE= '000000' AND KSEL = '101' AND KCHK1 = 'ORDER' AND XCHK  ='1'"
                    M_L_VAR.DS01 = M_G_DB.SqlDS(M_L_VAR.SQL, M_L_VAR.cn)

                    Dim dr As DataRow = M_L_VAR.DS01.Tables(0).NewRow
                    dr("KNAME") = M_G_FILE.WORDCONV_LAN("부서") & " " & M_G_FILE.WORDCONV_LAN("전체")
                    dr("KCODE") = "---"
                    M_L_VAR.DS01.Tables(0).Rows.Add(dr)
                    M_L_VAR.DS01.Tables(0).DefaultView.Sort = "KCODE ASC"
                    OBJTMS_PART.cboText.DataSource = M_L_VAR.DS01.Tables(0)
                    OBJTMS_PART.cboText.DisplayMember = "KNAME"
                    OBJTMS_PART.cboText.ValueMember = "KCODE"
                    OBJTMS_PART.cboText.SelectedIndex = 0
                End If
            Else
                ' The selected department code, which may be "---", is passed straight to the
                ' procedure.
                M_L_VAR.DS01 = M_G_DB.PrcDS("[SP_HLPTSL155A_SEARCH_1_NEW]", M_L_VAR.cn, objGCODE.Code, objDEPT.cboText.SelectedValue, "", "", "", "", "")
                If M_L_VAR.DS01.Tables(0).Rows.Count > 0 Then
                    Dim dr As DataRow = M_L_VAR.DS01.Tables(0).NewRow
                    dr("PART_NAME") = M_G_FILE.WORDCONV_LAN("사업부") & " " & M_G_FILE.WORDCONV_LAN("전체")
                    dr("PART_CODE") = "---"
                    M_L_VAR.DS01.Tables(0).Rows.Add(dr)
                    M_L_VAR.DS01.Tables(0).DefaultView.Sort = "PART_CODE ASC"
                    objPART.cboText.DataSource = M_L_VAR.DS01.Tables(0)
                    objPART.cboText.DisplayMember = "PART_NAME"
                    objPART.cboText.ValueMember = "PART_CODE"
                    objPART.cboText.SelectedIndex = 0
                End If
            End If

        Catch ex As Exception
            M_CTR.MsgLogBox(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the team list in the same pattern as the part list. The procedure branch passes both
    ''' objDEPT and objPART values, so both combos must be bound before this runs.
    ''' </summary>
    Private Sub KEY_COUNT_TEAM()
        Try
            If objLOC.cboText.SelectedIndex = "001" Then
                M_L_VAR.SQL = " SELECT KCODE,KNAME FROM LANDENIX.GALVORIA.DBO.T_BASIC WHERE SJCODE= '000000' AND KSEL = '103'  AND XCHK  ='1'"
                M_L_VAR.DS01 = M_G_DB.SqlDS(M_L_VAR.SQL, M_L_VAR.cn)

                If M_L_VAR.DS01.Tables(0).Rows.Count > 0 Then
                    Dim dr As DataRow = M_L_VAR.DS01.Tables(0).NewRow
                    ' The two translated words are joined with no space between them, unlike the
                    ' department and part labels.
                    dr("KNAME") = M_G_FILE.WORDCONV_LAN("팀") & M_G_FILE.WORDCONV_LAN("전체")
                    dr("KCODE") = "---"
                    M_L_VAR.DS01.Tables(0).Rows.Add(dr)
                    M_L_VAR.DS01.Tables(0).DefaultView.Sort = "KCODE ASC"
                    OBJTMS_TEAM.cboText.DataSource = M_L_VAR.DS01.Tables(0)
                    OBJTMS_TEAM.cboText.DisplayMember = "KNAME"
                    OBJTMS_TEAM.cboText.ValueMember = "KCODE"
                    OBJTMS_TEAM.cboText.SelectedIndex = 0
                End If
            Else
                ' Each fill overwrites M_L_VAR.DS01, so only the last table loaded stays in that
                ' shared variable. The combos keep their own references to the tables bound
                ' earlier.
                M_L_VAR.DS01 = M_G_DB.PrcDS("[SP_HLPTSL157A_SEARCH_1_NEW]", M_L_VAR.cn, objGCODE.Code, objDEPT.cboText.SelectedValue, objPART.cboText.SelectedValue, "", "", "", "", "")

                If M_L_VAR.DS01.Tables(0).Rows.Count > 0 Then
                    Dim dr As DataRow = M_L_VAR.DS01.Tables(0).NewRow
                    dr("TEAM_NAME") = M_G_FILE.WORDCONV_LAN("팀") + M_G_FILE.WORDCONV_LAN("전체")
                    dr("TEAM_CODE") = "---"
                    M_L_VAR.DS01.Tables(0).Rows.Add(dr)
                    M_L_VAR.DS01.Tables(0).DefaultView.Sort = "TEAM_CODE ASC"
                    objTEAM.cboText.DataSource = M_L_VAR.DS01.Tables(0)
                    objTEAM.cboText.DisplayMember = "TEAM_NAME"
                    objTEAM.cboText.ValueMember = "TEAM_CODE"
                    objTEAM.cboText.SelectedIndex = 0
                End If

            End If


        Catch ex As Exception
            ' Failures are reported through MsgLogBox, and objTEAM or OBJTMS_TEAM keeps its
            ' earlier binding.
            M_CTR.MsgLogBox(ex)
        End Try

    End Sub

End Class
