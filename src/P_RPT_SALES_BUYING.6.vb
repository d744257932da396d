' Fills three cascading combo boxes (DEPT, then PART, then TEAM) from stored procedures and
' handles this report screen's toolbar printing, context-menu panel toggle, period closing and
' spreadsheet template loading. Each loader reuses the shared DS01 dataset, appends an "all" row
' with a blank code and binds the result. The selection handlers chain the loaders so that a lower
' combo is filled from the values chosen above it, and are cleared when the "all" row is chosen.
' XML_SET opens a template through OpenSpreadFile, clears the data area from pROW down, then
' places the signature image.
Partial Public Class P_RPT_SALES_BUYING
    Inherits Calvenex.B_PFP1

#Region "코드 간결화 작업"

    Private Sub KEY_COUNT_DEPT()
        Try

            ' DS01 is shared with the other loaders, so any earlier result in it is replaced here.
            DS01 = M_G_DB.PrcDS("[SP_HLPTSL154A_SEARCH_1_NEW]", cn, objGCODE.Code, "", "", "", "", "")

            If DS01.Tables(0).Rows.Count > 0 Then
                ' The "all" row is added only when the query returned rows, so an empty result
                ' leaves the DEPT combo's previous binding untouched.
                Dim dr As DataRow = DS01.Tables(0).NewRow()

                dr("DEPT_NAME") = "사업부 전체"
                dr("DEPT_CODE") = ""
                DS01.Tables(0).Rows.Add(dr)

                ' Sorting ascending on code places the blank-code "all" row ahead of the real
                ' codes in the bound view, so index 0 is that row and the selection handlers treat
                ' index 0 as "all".
                DS01.Tables(0).DefaultView.Sort = "DEPT_CODE ASC"
                objDEPT.cboText.DataSource = DS01.Tables(0)
                objDEPT.cboText.DisplayMember = "DEPT_NAME"
                objDEPT.cboText.ValueMember = "DEPT_CODE"
                objDEPT.cboText.SelectedIndex = 0
            End If


        Catch ex As Exception
            M_CTR.MsgLogBox(ex)
        End Try
    End Sub

    Private Sub KEY_COUNT_PART()
        Try

            ' The selected DEPT code narrows the query; the DEPT handler only calls this when a
            ' real department, not the "all" row, is selected.
            DS01 = M_G_DB.PrcDS("[SP_HLPTSL155A_SEARCH_1_NEW]", cn, objGCODE.Code, objDEPT.cboText.SelectedValue, "", "", "", "", "")

            If DS01.Tables(0).Rows.Count > 0 Then
                Dim dr As DataRow = DS01.Tables(0).NewRow()

                dr("PART_NAME") = "부서 전체"
                dr("PART_CODE") = ""
                DS01.Tables(0).Rows.Add(dr)

                DS01.Tables(0).DefaultView.Sort = "PART_CODE ASC"
                objPART.cboText.DataSource = DS01.Tables(0)
                objPART.cboText.DisplayMember = "PART_NAME"
                objPART.cboText.ValueMember = "PART_CODE"
                objPART.cboText.SelectedIndex = 0
            Else
                ' With no PART rows, TEAM is cleared too, because its list depends on a PART
                ' selection.
                objPART.cboText.DataSource = Nothing
                objTEAM.cboText.DataSource = Nothing
            End If


        Catch ex As Exception
            M_CTR.MsgLogBox(ex)
        End Try
    End Sub

    Private Sub KEY_COUNT_TEAM()
        Try

            ' Both upper selections are passed, so TEAM rows are limited to the chosen DEPT and
            ' PART.
            DS01 = M_G_DB.PrcDS("[SP_HLPTSL157A_SEARCH_1_NEW]", cn, objGCODE.Code, objDEPT.cboText.SelectedValue, objPART.cboText.SelectedValue, "", "", "", "", "")

            If DS01.Tables(0).Rows.Count > 0 Then
                Dim dr As DataRow = DS01.Tables(0).NewRow()

                dr("TEAM_NAME") = "팀 전체"
                dr("TEAM_CODE") = ""
                DS01.Tables(0).Rows.Add(dr)

                DS01.Tables(0).DefaultView.Sort = "TEAM_CODE ASC"
                objTEAM.cboText.DataSource = DS01.Tables(0)
                objTEAM.cboText.DisplayMember = "TEAM_NAME"
                objTEAM.cboText.ValueMember = "TEAM_CODE"
                objTEAM.cboText.SelectedIndex = 0
            End If

        Catch ex As Exception
            M_CTR.MsgLogBox(ex)
        End Try
    End Sub

#End Region

#Region "ComboSelect 부서"
    Private Sub objDEPT_cboTextSelectedIndexChanged(sender As Object, e As EventArgs) Handles objDEPT.cboTextSelectedIndexChanged
        ' Index 0 is the "all" row, so no narrower list applies and both lower combos are unbound
        ' instead of being queried.
        If objDEPT.cboText.SelectedIndex = 0 Then
            objPART.cboText.DataSource = Nothing
            objTEAM.cboText.DataSource = Nothing
        Else
            KEY_COUNT_PART()
        End If
    End Sub
#End Region

#Region "ComboSelect 파트"
    Private Sub objPART_cboTextSelectedIndexChanged(sender As Object, e As EventArgs) Handles objPART.cboTextSelectedIndexChanged
        ' Same rule one level down: "all" PART clears TEAM rather than querying it.
        If objPART.cboText.SelectedIndex = 0 Then
            objTEAM.cboText.DataSource = Nothing
        Else
            KEY_COUNT_TEAM()
        End If

    End Sub
#End Region
#Region "Tool Bar"

    Public Overrides Sub tlbMain_Click(ByVal btn As ToolStripSplitButton)
        Dim activeRowIndex As Integer = vS1.ActiveSheet.ActiveRow.Index

        If btn.Equals(tsbMain1) Then 'XML
        ElseIf btn.Equals(tsbMain2) Then '프린트 설정
        ElseIf btn.Equals(tsbMain3) Then '화면출력 
        ElseIf btn.Equals(tsbMain5) Then
            ' Print settings are applied before printing so the printed sheet uses them.
            form_print_setting_VS1()
            vS1.PrintSheet(vS1.ActiveSheetIndex)
        End If
    End Sub
#End Region
    'TSL-150_160
#Region "CMS_Menu"

    Public Overrides Sub cmsMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Select Case M_L_CTRL.CMS_CHK(sender)
            Case "CALVENEX 검색조건"
                ' The counter's parity drives visibility: first click gives 1 and shows the panel,
                ' second gives 2 and hides it, and so on.
                clickCount += 1
                If clickCount Mod 2 = 1 Then
                    CALVENEX_PANEL.Visible = True
                Else
                    CALVENEX_PANEL.Visible = False
                End If
        End Select

    End Sub
#End Region

#Region "마감하기 버튼 클릭 시 실 행"
    Private Sub objFINISH_Click(sender As Object, e As EventArgs) Handles objFINISH.Click
        Dim mm As String = objDATE.SDATE & "~" & objDATE.EDATE & " 기간의 편직 재고 마감을 돌리시겠습니까?"
        Dim mstyle As M_CTR._MSG_STYLE = M_CTR._MSG_STYLE.YesNo
        ' Closing runs only after the user confirms the date range shown in the prompt.
        If M_CTR.MsgBoxEx(mm, mstyle) = M_CTR._MSG_RESULT.Yes Then
            If JAEGO_MAGAM() = True Then
                M_CTR.MsgBoxEx("마감이 완료되었습니다. 다시 조회해주세요.")
            End If
        End If
    End Sub
#End Region
#Region "마감 프로세스"
    ''' <summary>
    ''' Runs the three closing procedures in order over the same start and end dates and returns
    ''' True once all have run; there is no Try here, so an exception from any call reaches the
    ''' caller and skips the completion message.
    ''' </summary>
    Private Function JAEGO_MAGAM() As Boolean
        '편직 마감 
        DS02 = M_G_DB.PrcDS("JWDB_VIET.DBO.JAEGO_MAGAM_YARN", cn, M_G_CONV.DATE2STR2(objDATE.SDATE), M_G_CONV.DATE2STR2(objDATE.EDATE))
        DS03 = M_G_DB.PrcDS("JWDB_VIET.DBO.JAEGO_MAGAM_FAC", cn, M_G_CONV.DATE2STR2(objDATE.SDATE), M_G_CONV.DATE2STR2(objDATE.EDATE))
        DS04 = M_G_DB.PrcDS("JWDB_VIET.DBO.JAEGO_MAGAM_FAB", cn, M_G_CONV.DATE2STR2(objDATE.SDATE), M_G_CONV.DATE2STR2(objDATE.EDATE))
        Return True
    End Function
#End Region

#Region "XML설정"
    Private Sub XML_SET(Optional NonXML As String = "")
        Dim FPATH As String = ""
        ' A non-empty argument skips loading the template and only reapplies the sheet formatting
        ' below.
        If NonXML = "" Then
            'XML Load
            If System.IO.Directory.Exists(System.Windows.Forms.Application.StartupPath & "\REPORT_XML\") = True Then
                FPATH = Application.StartupPath & "\REPORT_XML\" & xREPORT_NAME
                ' The name is checked after FPATH is built, but FPATH is only used when a name
                ' exists.
                If xREPORT_NAME = "" Then
                    MsgBox("레포트가 없습니다.  확인 바랍니다.")
                    Exit Sub

                Else
                    FPATH = FPATH & ".xml"
                    OpenSpreadFile(FPATH)
                    ' Row pROW keeps its formatting and loses only its data (last argument True),
                    ' while every row below it loses both data and formatting (False), leaving the
                    ' header rows above pROW intact.
                    vS1.ActiveSheet.ClearRange(pROW, 0, 1, vS1.ActiveSheet.ColumnCount, True)
                    vS1.ActiveSheet.ClearRange(pROW + 1, 0, vS1.ActiveSheet.RowCount, vS1.ActiveSheet.ColumnCount, False)

                End If
            Else
                Exit Sub
            End If
        End If
        ' Stops the tab strip from offering a new-sheet tab.
        vS1.TabStripInsertTab = False
        ' The image is attached only when the loaded template contains a shape named rectangle1;
        ' the file is read from the startup folder.
        If Not IsNothing(vS1.ActiveSheet.GetShape("rectangle1")) = True Then
            CType(vS1.ActiveSheet.GetShape("rectangle1"),
                  FarPoint.Win.ElementWindowless).BackgroundImage =
                New FarPoint.Win.Picture(System.Drawing.Image.FromFile(Application.StartupPath & "/SIGN.PNG"))
            CType(vS1.ActiveSheet.GetShape("rectangle1"),
                  FarPoint.Win.ElementWindowless).BackgroundImage.Style =
                FarPoint.Win.RenderStyle.Stretch
        End If

        ' Shrinks the font of rows 0 to 10 in column 0, eleven cells, to size 4.
        vS1.Sheets(vS1.ActiveSheetIndex).Cells(0, 0, 10, 0).Font = New System.Drawing.Font("굴림", 4)
        If Not IsNothing(vS1.ActiveSheet.GetShape("rectangle1")) Then
            ' Resizes rectangle1 to 276 by 63 and moves it to 851, 26 on the sheet.
            CType(vS1.ActiveSheet.GetShape("rectangle1"),
                  FarPoint.Win.Spread.DrawingSpace.PSObject).Width = 276
            CType(vS1.ActiveSheet.GetShape("rectangle1"),
                  FarPoint.Win.Spread.DrawingSpace.PSObject).Height = 63
            CType(vS1.ActiveSheet.GetShape("rectangle1"),
                  FarPoint.Win.Spread.DrawingSpace.PSObject).Location = New Point(851, 26)
        End If
    End Sub
#End Region

#Region "XML Load"
    Private Sub OpenSpreadFile(filename As String)
        Dim strFileName As String = filename

        ' A failed open is reported in a message box, and XML_SET then carries on with whatever
        ' the sheet already held.
        Try
            ' Open the file.
            vS1.Open(strFileName)

        Catch ex As Exception
            Dim msg As String = ex.Message
            M_CTR.MsgBoxEx(msg).ToString()
        End Try
    End Sub
#End Region

End Class
