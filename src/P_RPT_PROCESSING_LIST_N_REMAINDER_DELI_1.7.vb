' Builds and prints a report spreadsheet whose left column summarises the current search filters,
' and keeps the filter controls consistent with each other. LEFT_HEADER_SET turns control
' selections into fifteen labelled text rows in column 0 of vS1. DATA_CHECK decides, by active
' sheet index, which selections must be filled before work goes on. The preview button first loads
' print settings into the shared pi object through form_print_setting_VS1 and only then prints the
' active sheet, so those settings apply. The change handlers rewrite column captions, switch which
' person picker is visible, set PRCCD, and call SEARCH_DELI to reload the delivery period choices.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread.CellType

Partial Public Class P_RPT_PROCESSING_LIST_N_REMAINDER_DELI_2
    Inherits B_PFP1

    ''' <summary>
    ''' Writes the filter summary into rows 0 to 14 of column 0, each row as a translated caption, "
    ''' : " and a value. Several values are fixed constants; the rest come from the controls as
    ''' worked out below.
    ''' </summary>
    Private Sub LEFT_HEADER_SET()
        '조회기간
        Dim sSearchDate As String
        ' These start empty and stay empty when no branch assigns them, so the matching header row
        ' then shows only its caption.
        Dim sWCHK As String = ""
        Dim sWTXT As String = ""
        Dim sNATION As String = ""


        ' Checked items 0 and 2 of OBJPSEL_CHK pick the text: only item 0 gives cPsel1, only item
        ' 2 gives cPsel2, both give cPsel3, and neither leaves it empty.
        If OBJPSEL_CHK.Item(2) = True And OBJPSEL_CHK.Item(0) = False Then
            sWTXT = M_L_VAR.cPsel2
        ElseIf OBJPSEL_CHK.Item(0) = True And OBJPSEL_CHK.Item(2) = False Then
            sWTXT = M_L_VAR.cPsel1
        ElseIf OBJPSEL_CHK.Item(0) = True And OBJPSEL_CHK.Item(2) = True Then
            sWTXT = M_L_VAR.cPsel3
        End If

        ' Whatever xSUB_GUBUN holds, an enabled OBJSHIP_WCHK maps index 1 to cWCHK1, index 2 to
        ' cWCHK2 and any other index to cWCHK3; a disabled one leaves sWCHK empty.
        If xSUB_GUBUN = "PROD_PERSON" Or xSUB_GUBUN = "PRC" Or xSUB_GUBUN = "SALE_PERSON" Or xSUB_GUBUN = "PRC_COVER" Or xSUB_GUBUN = "PRC_DEPT" Or xSUB_GUBUN = "PRC_COVER_DEPT" Then

            If OBJSHIP_WCHK.Enabled = True Then
                If OBJSHIP_WCHK.SelectIndex = 1 Then
                    sWCHK = M_L_VAR.cWCHK1 '주간
                ElseIf OBJSHIP_WCHK.SelectIndex = 2 Then
                    sWCHK = M_L_VAR.cWCHK2 '누계
                Else
                    sWCHK = M_L_VAR.cWCHK3 '전체
                End If
            End If

        Else

            If OBJSHIP_WCHK.Enabled = True Then
                If OBJSHIP_WCHK.SelectIndex = 1 Then
                    sWCHK = M_L_VAR.cWCHK1 '주간
                ElseIf OBJSHIP_WCHK.SelectIndex = 2 Then
                    sWCHK = M_L_VAR.cWCHK2 '누계
                Else
                    sWCHK = M_L_VAR.cWCHK3 '전체
                End If
            End If

        End If
        Dim CO_NAME As String

        CO_NAME = ""

        ' With no data source the name stays empty. With one, index 0 and no selection (-1) both
        ' show "전체", and any higher index shows the item's kname column.
        If Not IsNothing(objCO.cboText.DataSource) Then
            CO_NAME = IIf(objCO.cboText.SelectedIndex > 0, objCO.cboText.SelectedItem("kname"), "전체")
        End If

        ' When the delivery date box is unchecked the period is always "(전체)". The delivery combos
        ' are hidden in that state by OBJNDATE_CHK_CheckedChanged.
        If OBJNDATE_CHK.Checked = True Then
            ' SelectedValue holds a start date and an end date joined by "~". The range forms
            ' below read both halves, so the value must contain the separator.
            Dim strsplit() As String = Split(OBJDELI_COMBO.cboText.SelectedValue, "~")
            ' Index 1 is the daily choice and index 4 the whole span, matching
            ' OBJDELI_STAN_SelectIndexChange. Any other index shows the date range plus a label
            ' cut from the item's first column.
            If OBJDELI_STAN.SelectIndex = 1 Then
                sSearchDate = " 납기일:" & M_G_CONV.STR2DATE_KOR(strsplit(0), "") & "(일일)"
            ElseIf OBJDELI_STAN.SelectIndex = 4 Then
                sSearchDate = "(전체)"
            Else
                ' Mid from position 6 with length Length-6+1 keeps everything from the sixth
                ' character to the end. For a 12-character item that is characters 6 to 12, seven
                ' in all.
                sSearchDate = " 납기일:" & M_G_CONV.STR2DATE_KOR(strsplit(0), "") & "~" & M_G_CONV.STR2DATE_KOR(strsplit(1), "") & "(" & Mid(OBJDELI_COMBO.cboText.SelectedItem(0), 6, OBJDELI_COMBO.cboText.SelectedItem(0).Length - 6 + 1) & ")"
            End If

            ' In the PRC modes a checked OBJWEEK_CHK replaces the text chosen above with the range
            ' form, even when index 1 or 4 was selected.
            If xSUB_GUBUN = "PRC" Or xSUB_GUBUN = "PRC_COVER" Or xSUB_GUBUN = "PRC_DEPT" Or xSUB_GUBUN = "PRC_COVER_DEPT" Then
                If OBJWEEK_CHK.Checked = True Then
                    sSearchDate = " 납기일:" & M_G_CONV.STR2DATE_KOR(strsplit(0), "") & "~" & M_G_CONV.STR2DATE_KOR(strsplit(1), "") & "(" & Mid(OBJDELI_COMBO.cboText.SelectedItem(0), 6, OBJDELI_COMBO.cboText.SelectedItem(0).Length - 6 + 1) & ")"
                End If
            End If

        Else

            sSearchDate = "(전체)"

        End If

        ' Items 0 and 1 of objORIGIN pick cNATION1, cNATION2, or cNATION3 when both are checked.
        ' With neither checked the row shows no value.
        If objORIGIN.Item(0) = True And objORIGIN.Item(1) = False Then
            sNATION = M_L_VAR.cNATION1
        End If

        If objORIGIN.Item(0) = False And objORIGIN.Item(1) = True Then
            sNATION = M_L_VAR.cNATION2
        End If

        If objORIGIN.Item(0) = True And objORIGIN.Item(1) = True Then
            sNATION = M_L_VAR.cNATION3
        End If

        M_SPREAD.setData(vS1, 0, 0, "" & M_G_FILE.WORDCONV_LAN("사업장") & " : " & M_L_VAR.cLeftHeader1 & "", "", False)
        ' Row 1 joins the SDATE query date with the period text built above, and the period text
        ' goes through WORDCONV_LAN.
        M_SPREAD.setData(vS1, 0, 1, "" & M_G_FILE.WORDCONV_LAN("조회일") & " : " & M_G_CONV.DATE2STRINGDATE2(objDATE.SDATE, "") & "" & M_G_FILE.WORDCONV_LAN(sSearchDate), "", False)
        M_SPREAD.setData(vS1, 0, 2, "" & M_G_FILE.WORDCONV_LAN("작성일") & " : " & M_G_FILE.WORDCONV_LAN(M_G_DB.SQLServer_Now_Word()), "", False)
        ' The author row shows cADMIN instead of the user's name when the user's SAN equals
        ' cPEACESAN.
        M_SPREAD.setData(vS1, 0, 3, "" & M_G_FILE.WORDCONV_LAN("작성자") & " : " & IIf(M_L_VAR.Pub.SAN = M_L_VAR.cPEACESAN, M_L_VAR.cADMIN, M_L_VAR.Pub.NAM), "", False)
        M_SPREAD.setData(vS1, 0, 4, "" & M_G_FILE.WORDCONV_LAN("기준①") & " : " & M_L_VAR.cSALES1, "", False)

        M_SPREAD.setData(vS1, 0, 5, "" & M_G_FILE.WORDCONV_LAN("기준②") & " : " & sNATION & "", "", False)

        ' Row 6 shows the selected objJSEL text when its value is non-empty, and cJSEL3 otherwise.
        M_SPREAD.setData(vS1, 0, 6, "" & M_G_FILE.WORDCONV_LAN("기준③") & " : " & IIf(objJSEL.SelectedValue.ToString <> "", M_G_FILE.WORDCONV_LAN(objJSEL.Text), M_L_VAR.cJSEL3) & "", "", False)

        M_SPREAD.setData(vS1, 0, 7, "" & M_G_FILE.WORDCONV_LAN("기준④") & " : " & M_L_VAR.cOSEL3 & "", "", False)
        M_SPREAD.setData(vS1, 0, 8, "" & M_G_FILE.WORDCONV_LAN("구분①") & " : " & M_G_FILE.WORDCONV_LAN(sWTXT) & "", "", False)
        M_SPREAD.setData(vS1, 0, 9, "" & M_G_FILE.WORDCONV_LAN("구분②") & " : " & M_L_VAR.cWSEL3 & "", "", False)
        M_SPREAD.setData(vS1, 0, 10, "" & M_G_FILE.WORDCONV_LAN("구분③") & " : " & sWCHK & "", "", False)
        M_SPREAD.setData(vS1, 0, 11, "" & M_G_FILE.WORDCONV_LAN("구분④") & " : " & M_L_VAR.cSCHK3 & "", "", False)
        M_SPREAD.setData(vS1, 0, 12, "" & M_G_FILE.WORDCONV_LAN("세부①") & " : " & M_L_VAR.cOCCUR3 & "", "", False)
        M_SPREAD.setData(vS1, 0, 13, "" & M_G_FILE.WORDCONV_LAN("세부②") & " : " & M_L_VAR.cDTL3 & "", "", False)
        M_SPREAD.setData(vS1, 0, 14, "" & M_G_FILE.WORDCONV_LAN("원산지") & " : " & M_G_FILE.WORDCONV_LAN(CO_NAME) & "", "", False)

        ' Rows 5, 7, 11 and 14 of column 0 are dimmed to light grey on the active sheet.
        vS1.Sheets(vS1.ActiveSheetIndex).Cells(5, 0).ForeColor = Drawing.Color.LightGray
        vS1.Sheets(vS1.ActiveSheetIndex).Cells(7, 0).ForeColor = Drawing.Color.LightGray
        vS1.Sheets(vS1.ActiveSheetIndex).Cells(11, 0).ForeColor = Drawing.Color.LightGray
        vS1.Sheets(vS1.ActiveSheetIndex).Cells(14, 0).ForeColor = Drawing.Color.LightGray

        ' Padding, a 4-point font and left alignment cover the whole block from row 0 to row 14;
        ' only row 0 is also aligned to the top.
        vS1.ActiveSheet.Cells(0, 0, 14, 0).CellPadding.Top = 0
        vS1.ActiveSheet.Cells(0, 0, 14, 0).Font = New Font("굴림", 4)

        vS1.ActiveSheet.Cells(0, 0, 0, 0).VerticalAlignment = CellVerticalAlignment.Top
        vS1.ActiveSheet.Cells(0, 0, 14, 0).HorizontalAlignment = CellHorizontalAlignment.Left
    End Sub

    ''' <summary>
    ''' Returns True when the selections the active sheet needs are present. Otherwise it names the
    ''' missing one, moves focus and returns False. Each check is tied to one sheet index, so at
    ''' most one fires; sheet 0 and indexes above 5 always pass. Any exception is logged and also
    ''' yields False.
    ''' </summary>
    Private Function DATA_CHECK() As Boolean
        Try
            ' Sheet 5 needs an order number or a style; either one is enough.
            If objFILENO.Code = "" And objSTNO.Data = "" And vS1.ActiveSheetIndex = 5 Then
                M_CTR.MsgBoxEx("[오더번호] 또는 [STYLE]을 [선택]하여 주십시오.")
                objFILENO.Focus()
                Return False
            End If
            Dim cName As String
            ' And binds tighter than Or, so this reads as area, department or team missing, or
            ' both person pickers empty. A code in either of the two pickers that objPERSON_CHK
            ' switches between satisfies it.
            If (objAREA.Code = "" Or objPOTCD.Code = "" Or objTEAM.Code = "" Or objPERSON.Code = "" And OBJPROD_PERSON.Code = "") And vS1.ActiveSheetIndex = 4 Then
                ' The message names the first missing item in the order sales area, department,
                ' team, person.
                If objAREA.Code = "" Then
                    cName = "영업구분"
                ElseIf objPOTCD.Code = "" Then
                    cName = "부서"
                ElseIf objTEAM.Code = "" Then
                    cName = "팀"
                ElseIf objPERSON.Code = "" And OBJPROD_PERSON.Code = "" Then
                    cName = "담당자"
                End If

                M_CTR.MsgBoxEx("[" & cName & "]를 [선택]하여 주십시오.")
                objFILENO.Focus()
                Return False
            End If

            ' Sheet 3 needs area, department and team. Sheet 2 needs area and department, and
            ' sheet 1 needs only area. Each check names the first missing item.
            If (objAREA.Code = "" Or objPOTCD.Code = "" Or objTEAM.Code = "") And vS1.ActiveSheetIndex = 3 Then

                If objAREA.Code = "" Then
                    cName = "영업구분"
                ElseIf objPOTCD.Code = "" Then
                    cName = "부서"
                ElseIf objTEAM.Code = "" Then
                    cName = "팀"
                End If

                M_CTR.MsgBoxEx("[" & cName & "]를 [선택]하여 주십시오.")
                objTEAM.Focus()
                Return False
            End If

            If (objAREA.Code = "" Or objPOTCD.Code = "") And vS1.ActiveSheetIndex = 2 Then

                If objAREA.Code = "" Then
                    cName = "영업구분"
                ElseIf objPOTCD.Code = "" Then
                    cName = "부서"
                End If

                M_CTR.MsgBoxEx("[" & cName & "]를 [선택]하여 주십시오.")
                objPOTCD.Focus()
                Return False
            End If

            If objAREA.Code = "" And vS1.ActiveSheetIndex = 1 Then
                M_CTR.MsgBoxEx("[영업구분(국가)]를 [선택]하여 주십시오.")
                objFILENO.Focus()
                Return False
            End If


            Return True

        Catch ex As Exception
            M_CTR.MsgLogBox(ex)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Only the preview button acts; the query, save and print branches contain no statements.
    ''' </summary>
    Public Overrides Sub tlbMain_Click(ByVal btn As System.Windows.Forms.ToolStripSplitButton)
        '/*-----------------------------------------------------------------------*/
        '/*  DataEntry		                                                     */
        '/*-----------------------------------------------------------------------*/

        Dim xrow As Integer = vS1.ActiveSheet.ActiveRow.Index


        '/*-----------------------------------------------------------------------*/
        '/*  조회		                                                         */
        '/*-----------------------------------------------------------------------*/

        If btn.Equals(tsbMain1) Then
            '/*-----------------------------------------------------------------------*/
            '/*  저장		                                                         */
            '/*-----------------------------------------------------------------------*/
        ElseIf btn.Equals(tsbMain2) Then



            '/*-----------------------------------------------------------------------*/
            '/*  프린트		                                                         */
            '/*-----------------------------------------------------------------------*/
        ElseIf btn.Equals(tsbMain3) Then

            '/*-----------------------------------------------------------------------*/
            '/*  미리보기		                                                     */
            '/*-----------------------------------------------------------------------*/
        ElseIf btn.Equals(tsbMain5) Then

            ' Settings must be applied before PrintSheet, which prints the active sheet using its
            ' PrintInfo. Because pi sets Preview, a preview is produced. If the report lookup
            ' fails, the sheet keeps the PrintInfo it already had.
            Call form_print_setting_VS1()

            vS1.PrintSheet(vS1.ActiveSheetIndex)

        End If

    End Sub

    Public Overrides Sub cmsMenu_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    ''' <summary>
    ''' Loads a spreadsheet file into vS1. Any failure is shown in a message box with the exception
    ''' text instead of being raised.
    ''' </summary>
    Private Sub OpenSpreadFile(ByVal filename As String)
        Dim sFileName As String = filename
        Try
            vS1.Open(sFileName)
        Catch ex As Exception
            M_CTR.MsgBoxEx(ex.Message).ToString()
        End Try
    End Sub

    ''' <summary>
    ''' Builds print settings for the active sheet from the report row named by xREPORT_NAME. When
    ''' no row is found, nothing changes.
    ''' </summary>
    Private Sub form_print_setting_VS1()

        '   인쇄 사전 설정

        Try

            ' Single quotes in the name are doubled so the value stays one SQL string literal; for
            ' example, A'B becomes A''B.
            If Not T_REPORT.SEARCH_REPORT(True, " WHERE REPORT_NAME = '" & Replace(xREPORT_NAME, "'", "''") & "' ") Then Exit Sub

            Dim rules As FarPoint.Win.Spread.SmartPrintRulesCollection = New FarPoint.Win.Spread.SmartPrintRulesCollection()
            ' The scale rule starts at full size and can shrink down to 10 percent in 1 percent
            ' steps. Best fit columns and landscape rules follow.
            rules.Add(New FarPoint.Win.Spread.ScaleRule(FarPoint.Win.Spread.ResetOption.None, 1, 0.1, 0.01))
            rules.Add(New FarPoint.Win.Spread.BestFitColumnRule(FarPoint.Win.Spread.ResetOption.None))
            rules.Add(New FarPoint.Win.Spread.LandscapeRule(FarPoint.Win.Spread.ResetOption.None))
            pi.SmartPrintRules = rules

            With pi
                .ZoomFactor = 1.0F
                .FirstPageNumber = 1
                .PrintType = FarPoint.Win.Spread.PrintType.All
                .PageOrder = FarPoint.Win.Spread.PrintPageOrder.Auto
                .BestFitCols = False
                .BestFitRows = False
                ' A PageStart and PageEnd of -1, together with PrintType.All, print every page.
                .PageStart = -1
                .PageEnd = -1
                .Preview = True
                .ShowBorder = False
                .ShowGrid = False
                .ShowColor = True
                .ShowShadows = True
                .ShowColumnHeader = FarPoint.Win.Spread.PrintHeader.Show
                .ShowRowHeader = FarPoint.Win.Spread.PrintHeader.Show
                .ShowColumnFooter = FarPoint.Win.Spread.PrintHeader.Hide
                .ShowColumnFooterEachPage = True
                .ShowTitle = FarPoint.Win.Spread.PrintTitle.Hide
                .ShowSubtitle = FarPoint.Win.Spread.PrintTitle.Hide
                .ShowPrintDialog = False
                .UseMax = True
                .UseSmartPrint = False
                .Opacity = 255
                .PrintNotes = FarPoint.Win.Spread.PrintNotes.None
                .PrintShapes = True
                .RepeatColStart = -1
                .RepeatColEnd = -1
                ' Rows from 0 through the report's REPEATROWEND repeat at the top of each printed
                ' page.
                .RepeatRowStart = 0
                .SmartPrintPagesTall = 500
                .SmartPrintPagesWide = 1
                .HeaderHeight = -1
                .FooterHeight = -1
                .PrintToPdf = False
                .PdfWriteMode = FarPoint.Win.Spread.PdfWriteMode.Overwrite
                .PdfWriteTo = FarPoint.Win.Spread.PdfWriteTo.File
                ' Margins, the repeat end, orientation and centering come from T_REPORT.D_REPORT,
                ' read only after SEARCH_REPORT returned True.
                .Margin.Top = T_REPORT.D_REPORT.MARGIN_TOP
                .Margin.Bottom = T_REPORT.D_REPORT.MARGIN_BOTTON
                .RepeatRowEnd = T_REPORT.D_REPORT.REPEATROWEND
                .Orientation = T_REPORT.D_REPORT.ORIENTATION
                .Centering = T_REPORT.D_REPORT.CENTERING
                ' The footer codes right-align the text, set the font size to 8 and insert the
                ' page number and page count, giving text such as "Page 2 of 5".
                .Footer = "/r /fz" & Chr(34) & "8" & Chr(34) & " Page /p of /pc"
                ' This later assignment overrides the False set earlier, so the print dialog is
                ' shown.
                .ShowPrintDialog = True
            End With

            ' pi is a shared field; this assignment attaches the same settings object to the
            ' active sheet.
            vS1.Sheets(vS1.ActiveSheetIndex).PrintInfo = pi

        Catch ex As Exception
            M_CTR.MsgLogBox(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Runs only in REM mode. Index 1 relabels the four quantity columns with receipt-based
    ''' captions, and any other index uses production-based ones.
    ''' </summary>
    Private Sub RADIOSELECT_SelectIndexChange(ByVal sender As Object, ByVal e As EventArgs) Handles objprccd.SelectIndexChange

        If Me.xSUB_GUBUN = "REM" Then

            If objprccd.SelectIndex = "1" Then

                Me.mCOL_TEXT = {"필요량", "입고량", "작지 입고량", "잔량"}

            Else

                Me.mCOL_TEXT = {"작지량", "생산량", "작지 생산량", "잔량"}

            End If

            ' Captions go in row pROW-2 on every second column starting at NUMCOL; for example,
            ' NUMCOL 10 gives columns 10, 12, 14 and 16.
            For i As Integer = 0 To Me.mCOL_TEXT.Length - 1
                Call M_SPREAD.setData(Me.vS1, Me.NUMCOL + (i * 2), Me.pROW - 2, mCOL_TEXT(i), "", False)
            Next

        End If


    End Sub


    ''' <summary>
    ''' Indexes 1 to 4 reload the period list by day, week, month or all through SEARCH_DELI; any
    ''' other index leaves the list as it is. LEFT_HEADER_SET relies on the same index meanings.
    ''' </summary>
    Private Sub OBJDELI_STAN_SelectIndexChange(ByVal sender As Object, ByVal e As MouseEventArgs) Handles OBJDELI_STAN.SelectIndexChange
        If OBJDELI_STAN.SelectIndex = 1 Then
            Call Me.SEARCH_DELI("DAY")
        ElseIf OBJDELI_STAN.SelectIndex = 2 Then
            Call Me.SEARCH_DELI("WEEK")
        ElseIf OBJDELI_STAN.SelectIndex = 3 Then
            Call Me.SEARCH_DELI("MON")
        ElseIf OBJDELI_STAN.SelectIndex = 4 Then
            Call Me.SEARCH_DELI("ALL")
        End If
    End Sub

    ''' <summary>
    ''' The delivery basis and period combos are visible only while the delivery date box is
    ''' checked, which is also the only time LEFT_HEADER_SET reads them.
    ''' </summary>
    Private Sub OBJNDATE_CHK_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles OBJNDATE_CHK.CheckedChanged
        If OBJNDATE_CHK.Checked = True Then
            OBJDELI_STAN.Visible = True
            OBJDELI_COMBO.Visible = True
        Else
            OBJDELI_STAN.Visible = False
            OBJDELI_COMBO.Visible = False
        End If
    End Sub

    Private Sub OBJbtn_txtTextKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)

    End Sub


    ''' <summary>
    ''' Index 1 shows the production person picker and index 2 shows objPERSON, so only one is
    ''' visible at a time. DATA_CHECK accepts a code in either.
    ''' </summary>
    Private Sub objPERSON_CHK_SelectIndexChange(ByVal sender As Object, ByVal e As MouseEventArgs) Handles objPERSON_CHK.SelectIndexChange


        If objPERSON_CHK.SelectIndex = 1 Then
            OBJPROD_PERSON.Visible = True
            objPERSON.Visible = False
        ElseIf objPERSON_CHK.SelectIndex = 2 Then
            OBJPROD_PERSON.Visible = False
            objPERSON.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' OBJWEEK_CHK and OBJWEEK_CHK_ALL work as an exclusive pair: each handler sets the other box
    ''' to the opposite state and reloads the period list by week or for all.
    ''' </summary>
    Private Sub OBJWEEK_CHK_CheckedChanged_1(ByVal sender As Object, ByVal e As EventArgs) Handles OBJWEEK_CHK.CheckedChanged
        If OBJWEEK_CHK.Checked = True Then

            ' Changing OBJWEEK_CHK_ALL here raises its own handler, which also calls SEARCH_DELI
            ' with the same mode. The back-and-forth stops because the value that handler writes
            ' back to OBJWEEK_CHK is unchanged.
            OBJWEEK_CHK_ALL.Checked = False

            SEARCH_DELI("WEEK")
        Else

            OBJWEEK_CHK_ALL.Checked = True

            SEARCH_DELI("ALL")

        End If
    End Sub

    ''' <summary>
    ''' Mirrors the week handler: checking this box clears the week box, and unchecking it re-checks
    ''' the week box, so exactly one stays checked after a user click.
    ''' </summary>
    Private Sub OBJWEEK_CHK_ALL_CheckedChanged_1(ByVal sender As Object, ByVal e As EventArgs) Handles OBJWEEK_CHK_ALL.CheckedChanged
        If OBJWEEK_CHK_ALL.Checked = True Then

            OBJWEEK_CHK.Checked = False

            SEARCH_DELI("ALL")
        Else

            OBJWEEK_CHK.Checked = True

            SEARCH_DELI("WEEK")

        End If

    End Sub

    Private Sub OBJWEEK_CHK_SUB_CheckedChanged_1(ByVal sender As Object, ByVal e As EventArgs) Handles OBJWEEK_CHK_SUB.CheckedChanged

    End Sub


    ''' <summary>
    ''' Maps the selected index to PRCCD. Indexes 1 to 7 keep their own number, index 8 gives "9",
    ''' and indexes 9 to 15 give the index plus one; for example, index 10 gives "11". Any other
    ''' index leaves PRCCD unchanged.
    ''' </summary>
    Private Sub objprccd1_SelectIndexChange(sender As Object, e As EventArgs) Handles objprccd1.SelectIndexChange
        If objprccd1.SelectIndex = "1" Then
            PRCCD = "1"
        ElseIf objprccd1.SelectIndex = "2" Then
            PRCCD = "2"
        ElseIf objprccd1.SelectIndex = "3" Then
            PRCCD = "3"
        ElseIf objprccd1.SelectIndex = "4" Then
            PRCCD = "4"
        ElseIf objprccd1.SelectIndex = "5" Then
            PRCCD = "5"
        ElseIf objprccd1.SelectIndex = "6" Then
            PRCCD = "6"
        ElseIf objprccd1.SelectIndex = "7" Then
            PRCCD = "7"
        ElseIf objprccd1.SelectIndex = "8" Then
            PRCCD = "9"
        ElseIf objprccd1.SelectIndex = "9" Then
            PRCCD = "10"
        ElseIf objprccd1.SelectIndex = "10" Then
            PRCCD = "11"
        ElseIf objprccd1.SelectIndex = "11" Then
            PRCCD = "12"
        ElseIf objprccd1.SelectIndex = "12" Then
            PRCCD = "13"
        ElseIf objprccd1.SelectIndex = "13" Then
            PRCCD = "14"
        ElseIf objprccd1.SelectIndex = "14" Then
            PRCCD = "15"
        ElseIf objprccd1.SelectIndex = "15" Then
            PRCCD = "16"
        End If

    End Sub
End Class
