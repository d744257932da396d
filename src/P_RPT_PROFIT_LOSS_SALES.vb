' Builds a monthly sales report on a FarPoint spreadsheet. On load the caption picks the report
' variant in GUBUN1, the month picker is filled, and a layout is loaded from an XML file under the
' startup folder. A search runs a stored procedure with the month, the selection controls and the
' active sheet index. It writes each result row below the fixed header block that starts at row
' pROW and shades summary rows by their SEL code. It then groups rows into pages of PAGE_MAX_ROW,
' pads the last page with a notes box and writes the title and left header. Printing reads page
' settings from the report record named by xREPORT_NAME, which the variant sets before the layout
' is loaded.
Imports System.IO

Public Class P_RPT_PROFIT_LOSS_SALES
    Private focuscheck As Boolean                                   '# Focus Flag
    ''' <summary>
    ''' Result row count plus one; the shared progress display is started only when this exceeds
    ''' 10000.
    ''' </summary>
    Dim Dsu01 As Integer                                            '# Prg Counter, 검색갯수
    Private PRGTAG As String = ""
    ''' <summary>
    ''' One PrintInfo kept for the life of the form; form_print_setting_VS1 overwrites its settings
    ''' and assigns it to the active sheet before each print.
    ''' </summary>
    Dim pi As New FarPoint.Win.Spread.PrintInfo                                             '# Print동작변수
    Dim xREPORT_NAME As String = ""
    ''' <summary>
    ''' Rows per printed page, counted from pROW; DATA_SEARCH01 uses it to split column 0 into page
    ''' groups and BOX_MAKE uses it to size the padding box.
    ''' </summary>
    Dim PAGE_MAX_ROW As Integer = 50
    ''' <summary>
    ''' First data row of every layout; everything above it is header, and this row's formatting is
    ''' the template copied onto each added data row.
    ''' </summary>
    Dim pROW As Object = 18
    Dim xSUB_GUBUN As Object = ""
    Dim REPORT_GUBN As String = ""
    Dim xGNAME As String
    ''' <summary>
    ''' Height applied to every data row and every padding row from pROW down.
    ''' </summary>
    Dim RHEIGHT As Object = 11.5
    Dim XPROCEDURE As String
    ''' <summary>
    ''' Counts clicks on the hidden-conditions menu item; its parity decides whether the extra panel
    ''' is shown.
    ''' </summary>
    Dim clickCount As Integer = 0
    '#### Proc Management ############################################################################
    Private Sub P_RPT_PROFIT_LOSS_SALES_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The form name is appended to the caption, and PRGTAG keeps the global tag as it is at
        ' load for LEFT_HEADER_SET.
        Me.Text = Me.Text & " [" & Me.Name & "]"
        PRGTAG = cPRGTAG

        ' The variant is chosen from phrases in the caption: one phrase selects index 1, the other
        ' index 2, and a caption with neither leaves GUBUN1 as designed.
        If InStr(Me.Text, "사업장용 매출") <> 0 Then
            GUBUN1.SelectIndex = 1
        Else
            If InStr(Me.Text, "오더구분 매출") <> 0 Then
                GUBUN1.SelectIndex = 2
            End If
        End If
        FORM_INIT()
        DATA_INIT()
    End Sub

    Private Sub FORM_INIT()
        TLS_SET(tlsMain, {True, True, True, True, True}, {False, False, False, False, True})
        grpCondHide(vS1)
        grpCond.Visible = False
        ' Stored procedure called by DATA_SEARCH01 for every sheet and variant.
        XPROCEDURE = "[USP_RPT_SALES_BUYING_OPERATING_PRODUCTION_MANAGEMENT_VER3]"
    End Sub

    Private Sub DATA_INIT()
        JDATE_SET()
        Dim i As Integer
        ' Fills the picker with every month from 2013 up to December of the server year, as
        ' yyyy-MM text; SQLServer_Date is read as a digit string whose first four characters are
        ' the year.
        For i = 2013 To CInt(Mid(SQLServer_Date, 1, 4))
            Dim j As Integer = i
            For k = 1 To 12
                objYEAR.cboText.Items.Add(j & "-" & Format(k, "00"))
            Next
        Next
        ' Defaults to the server's current month, taking characters 5–6 of SQLServer_Date as the
        ' month.
        objYEAR.cboText.Text = Mid(SQLServer_Date, 1, 4) & "-" & Mid(SQLServer_Date, 5, 2)
    End Sub

    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        ' Row pROW loses only its data and keeps its formatting as the template; rows below lose
        ' data and formatting, and RowCount then cuts the sheet back to header plus template row.
        vS1.ActiveSheet.ClearRange(pROW, 0, 1, vS1.ActiveSheet.ColumnCount, True)
        vS1.ActiveSheet.ClearRange(pROW + 1, 0, vS1.ActiveSheet.RowCount, vS1.ActiveSheet.ColumnCount, False)
        vS1.ActiveSheet.RowCount = pROW + 1

        ' DATA_CHECK returns False only when it catches an exception; its per-sheet cases hold no
        ' checks.
        If DATA_CHECK() = False Then Exit Sub

        ' The yyyy-MM text becomes six-digit yyyyMM and is compared as a string; months before the
        ' first month of 2023 leave the sheet with its header and empty template row.
        If Mid(objYEAR.cboText.Text, 1, 4) & Mid(objYEAR.cboText.Text, 6, 2) >= "202301" Then
            DATA_SEARCH01()
        End If
        TLS_SET(tlsMain, Nothing, {False, False, False, False, True})
    End Sub
    Private Sub Panel6_Click(sender As Object, e As MouseEventArgs) Handles grpCond.MouseDown
        ' The right-click menu for the hidden search conditions is offered only to CALVENEX accounts.
        If Pub.SAN = cPEACESAN Then
            If e.Button = MouseButtons.Right Then
                ' The menu item label set here is the same text cmsMenu_Click matches on.
                CMS_SET(cmsMain, grpCond, "CALVENEX 검색조건")
            End If
        End If
    End Sub


    '##################################################################################################

    Private Sub OBJGUBUN_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Me.Load, GUBUN1.SelectIndexChange
        ' Cleared first so that a GUBUN1 value other than 1 or 2 leaves no earlier report name
        ' behind.
        xREPORT_NAME = ""


        REPORT_NAME_SET()
        If xREPORT_NAME = "" Then
            MsgBoxEx("해당 레포트는 없습니다.")
            Exit Sub
        End If

        ' An empty argument makes XML_SET reload the layout file for the new variant, which drops
        ' any data already shown.
        XML_SET("")

    End Sub
    Private Sub vS1_CellClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs)
        Dim xRow, xCol As Integer
        xRow = e.Row
        xCol = e.Column
        If sender.Equals(vS1) Then
            If e.Button = MouseButtons.Right Then
            End If
        End If
    End Sub

    Private Sub vS1_KeyDown(sender As Object, e As KeyEventArgs) Handles vS1.KeyDown
        ' Key handling is delegated to the shared vS_KeyDown routine.
        vS_KeyDown(vS1, sender, e)
    End Sub
    Private Sub vS1_GotFocus(sender As Object, e As EventArgs)
        Dim xRow As Integer = vS1.ActiveSheet.ActiveRow.Index
        TLS_SET(tlsMain, Nothing, {False, False, True, False, True})


    End Sub
    Private Sub vS1_LostFocus(sender As Object, e As EventArgs)
        TLS_SET(tlsMain, Nothing, {False, False, False, False, True})
    End Sub
    ''' <summary>
    ''' Runs on load, on variant change, on sheet change and on the second area selector. Only
    ''' variant 1 shows a per-sheet area filter: sheet 0 shows objAREAchk, sheet 1 objAREAchk2 and
    ''' sheet 2 objAREAchk3. Whenever objAREAchk3 is hidden it is reset to index 1, so the stored
    ''' procedure still receives a fixed value for it.
    ''' </summary>
    Private Sub vS1_ActiveSheetChanged(sender As Object, e As EventArgs) Handles GUBUN1.SelectIndexChange, Me.Load, vS1.ActiveSheetChanged, objAREAchk2.SelectIndexChange
        If GUBUN1.SelectIndex = 1 Then
            If vS1.ActiveSheetIndex = 0 Then
                objAREAchk.Visible = True
                objAREAchk2.Visible = False
                objAREAchk3.Visible = False
                objAREAchk3.SelectIndex = 1
            ElseIf vS1.ActiveSheetIndex = 1 Then
                objAREAchk.Visible = False
                objAREAchk2.Visible = True
                objAREAchk3.Visible = False
                objAREAchk3.SelectIndex = 1
            ElseIf vS1.ActiveSheetIndex = 2 Then
                objAREAchk.Visible = False
                objAREAchk2.Visible = False
                objAREAchk3.Visible = True
            End If
        Else
            objAREAchk.Visible = False
            objAREAchk2.Visible = False
            objAREAchk3.Visible = False
            objAREAchk3.SelectIndex = 1
        End If
        ' "1" skips the layout reload and only reapplies the sheet choice and signature image, so
        ' the current data stays.
        XML_SET("1")
    End Sub

    Private Function DATA_SEARCH01() As Boolean

        Dim xRow As DataRow = Nothing
        Dim xtr As Integer = 0
        Try
            Dim xRowNum As Integer
            Dim intCol, intRow As Integer
            Dim X As Integer
            Dim intCol_Span, intRow_Span As Integer
            Dim xStrRow, xEndRow As Integer
            Dim xSpace, vSHL, vSVL As String
            Dim xtr2 As Integer = 0, ytr As Integer = 0
            ' Layout is suspended for the fill; the empty-result path, the success path and the
            ' exception path each resume it.
            vS1.SuspendLayout()
            ProgressBar1.Visible = True
            PanelP11.Visible = True
            X = 0

            ' xtr is the first sheet row of the current page group and starts at the template row.
            intCol = 0 : xRowNum = 0 : xtr = pROW
            ' Arguments are positional: month as yyyyMM with the dash removed, variant, GUBUN2,
            ' the three area selectors, the active sheet index and three blank strings. The sheet
            ' index tells the procedure which report layout to return.
            DS01 = PrcDS(XPROCEDURE, cn,
                              Replace(objYEAR.cboText.Text, "-", ""),
                              GUBUN1.SelectIndex,
                              GUBUN2.SelectIndex,
                              objAREAchk.SelectIndex,
                              objAREAchk2.SelectIndex,
                              objAREAchk3.SelectIndex,
                              vS1.ActiveSheetIndex,
                              "", "", "")
            ' With no rows the header is still written so the sheet shows its title, and the
            ' function returns False.
            If DS01.Tables(0).Rows.Count = 0 Then
                ProgressBar1.Visible = False : PanelP11.Visible = False
                vS1.ResumeLayout(True) : MsgBoxEx("[조건]을 만족하는 [자료]가 없습니다.") : HEADER_SETTING() : Return False
            Else
                Dsu01 = DS01.Tables(0).Rows.Count + 1
                If Dsu01 > 10000 Then
                    PRG_SET(prg, Me, Dsu01)
                End If

            End If

            ProgressBar1.Maximum = DS01.Tables(0).Rows.Count + 1

            xtr2 = pROW
            ' Sheet columns map to the result columns after SEL: sheet column X reads result
            ' column X + xRowNum. For example, SEL at index 0 gives xRowNum 1, so sheet column 0
            ' reads result column 1.
            xRowNum = DS01.Tables(0).Columns.IndexOf("SEL") + 1
            ' The template row is cleared of data and reset to a white background before the first
            ' result row is written into it.
            vS1.ActiveSheet.ClearRange(xtr2, 0, 1, vS1.ActiveSheet.ColumnCount, True)
            vS1.Sheets(vS1.ActiveSheetIndex).Cells(xtr2, 0, xtr2, vS1.ActiveSheet.ColumnCount - 1).BackColor = Color.FromArgb(255, 255, 255)
            ' Column 0 merges equal neighbours everywhere; columns 1–4 merge only inside a merge
            ' of the column to their left, so grouping labels collapse level by level.
            vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(0, FarPoint.Win.Spread.Model.MergePolicy.Always)
            vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(1, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
            vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(2, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
            vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(3, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
            vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(4, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
            For Each xRow In DS01.Tables(0).Rows
                PRG_VALUE(prg, xtr2 + 1)
                ' The progress value follows the sheet row, so it is set only while it stays below
                ' Maximum.
                If ProgressBar1.Maximum > xtr2 Then
                    ProgressBar1.Value = xtr2 + 1
                End If


                ' The first result row reuses the template row itself. Each later row is inserted,
                ' given the template's formatting and height through CopyRange, and then cleared
                ' of the copied data.
                If xtr2 > pROW Then
                    vS1.ActiveSheet.AddRows(xtr2, 1)
                    vS1.ActiveSheet.SetRowHeight(xtr2, RHEIGHT)
                    vS1.ActiveSheet.CopyRange(pROW, 0, xtr2, 0, 1, vS1.ActiveSheet.ColumnCount, False)
                    vS1.ActiveSheet.ClearRange(xtr2, 0, 1, vS1.ActiveSheet.ColumnCount, True)
                End If


                For X = 0 To vS1.ActiveSheet.ColumnCount - 1
                    ' Blank values are written as a single space.
                    If Trim(xRow(X + xRowNum)) = "" Then
                        setData(vS1, X, xtr2, " ")
                    ElseIf IsNumeric(xRow(X + xRowNum)) Then
                        ' Negative numbers get thousands separators and red text, for example
                        ' -1234 becomes "-1,234".
                        If xRow(X + xRowNum) < 0 Then
                            setData(vS1, X, xtr2, Format(CDbl(Trim(xRow(X + xRowNum))), "#,##0"))
                            vS1.Sheets(vS1.ActiveSheetIndex).Cells(xtr2, X, xtr2, X).ForeColor = Color.Red
                        Else
                            ' Zeros on rows whose SEL is 1 are not written and stay empty; zeros
                            ' on other rows show as "0".
                            If xRow(X + xRowNum) = 0 And xRow("SEL") = 1 Then
                            Else
                                setData(vS1, X, xtr2, Format(CDbl(Trim(xRow(X + xRowNum))), "#,##0"))
                            End If

                            vS1.Sheets(vS1.ActiveSheetIndex).Cells(xtr2, X, xtr2, X).ForeColor = Color.Black
                        End If
                    Else
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(xtr2, X, xtr2, X).ForeColor = Color.Black
                        ' One combined label from the procedure is split across two lines at its
                        ' join; all other text is written trimmed.
                        If Trim(xRow(X + xRowNum)) = "수출용1수출용2" Then
                            setData(vS1, X, xtr2, "수출용1" & vbNewLine & "수출용2")
                        Else
                            setData(vS1, X, xtr2, Trim(xRow(X + xRowNum)))
                        End If
                    End If
                Next

                ' SEL codes 2, 4, 6, 8 and 9 mark summary rows. Each higher level starts its
                ' shading one column further left: 2 from column 3, 4 from column 2, 6 from column
                ' 1, and 8 and 9 from column 0. The summary label goes in that first column, and
                ' the label columns to its right are blanked.
                If Trim(xRow("SEL")) = "2" Then
                    vS1.Sheets(vS1.ActiveSheetIndex).Cells(xtr2, 3, xtr2, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT9_TMS
                    vS1.Sheets(vS1.ActiveSheetIndex).Cells(xtr2, 3, xtr2, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
                    setData(vS1, 3, xtr2, "계")
                    setData(vS1, 4, xtr2, " ")
                ElseIf Trim(xRow("SEL")) = "4" Then
                    vS1.Sheets(vS1.ActiveSheetIndex).Cells(xtr2, 2, xtr2, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT10_TMS
                    vS1.Sheets(vS1.ActiveSheetIndex).Cells(xtr2, 2, xtr2, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
                    setData(vS1, 2, xtr2, "소 계")
                    setData(vS1, 3, xtr2, " ")
                    setData(vS1, 4, xtr2, " ")
                ElseIf Trim(xRow("SEL")) = "6" Then
                    vS1.Sheets(vS1.ActiveSheetIndex).Cells(xtr2, 1, xtr2, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT3_TMS
                    vS1.Sheets(vS1.ActiveSheetIndex).Cells(xtr2, 1, xtr2, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
                    ' The grand-total label is written only on the first sheet; other sheets keep
                    ' the value from the result row in column 1.
                    If vS1.ActiveSheetIndex = "0" Then
                        setData(vS1, 1, xtr2, "합 계")
                    End If
                    setData(vS1, 2, xtr2, " ")
                    setData(vS1, 3, xtr2, " ")
                    setData(vS1, 4, xtr2, " ")
                ElseIf Trim(xRow("SEL")) = "8" Then
                    vS1.Sheets(vS1.ActiveSheetIndex).Cells(xtr2, 0, xtr2, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT14_TMS
                    vS1.Sheets(vS1.ActiveSheetIndex).Cells(xtr2, 0, xtr2, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
                    setData(vS1, 1, xtr2, " ")
                    setData(vS1, 2, xtr2, " ")
                    setData(vS1, 3, xtr2, " ")
                    setData(vS1, 4, xtr2, " ")
                ElseIf Trim(xRow("SEL")) = "9" Then
                    vS1.Sheets(vS1.ActiveSheetIndex).Cells(xtr2, 0, xtr2, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT15_TMS
                    vS1.Sheets(vS1.ActiveSheetIndex).Cells(xtr2, 0, xtr2, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
                End If

                If Trim(xRow(xRowNum + 1)) = "" Then
                End If
                ' When the count of written rows (xtr2 - pROW + 1) reaches a multiple of
                ' PAGE_MAX_ROW, rows xtr through xtr2 are closed as one page group. With pROW 18
                ' and 50 rows per page, the first group closes at row 67 and covers rows 18–67.
                If xtr2 > pROW And (xtr2 - pROW + 1) Mod PAGE_MAX_ROW = 0 Then  ''PAGE_MAX_ROW봐서 넣어주기

                    xSpace = ""
                    If (ytr Mod 2) = 0 Then

                        For xStrRow = xtr To xtr2 Step 1
                            setData(vS1, 0, xStrRow, getData(vS1, 0, xStrRow), "", False)
                        Next
                    Else
                        ' Odd-numbered groups get a trailing space in column 0. Because column 0
                        ' always merges equal values, this makes adjacent pages differ, so the
                        ' merge breaks at each page boundary.
                        xSpace = " "
                        For xStrRow = xtr To xtr2 Step 1
                            setData(vS1, 0, xStrRow, getData(vS1, 0, xStrRow) & xSpace, "", False)
                        Next
                    End If
                    ' The next group starts after this row, and ytr counts closed groups to
                    ' alternate the suffix.
                    xtr = xtr2 + 1
                    ytr = ytr + 1
                End If
                xtr2 = xtr2 + 1
            Next

            ' Closes the last, partial group. xtr2 has already moved past the last row, hence the
            ' range ends at xtr2 - 1; when the data filled its last page exactly, xtr exceeds xtr2
            ' - 1 and nothing is rewritten.
            If xtr2 > pROW Then
                xSpace = ""
                If (ytr Mod 2) = 0 Then
                    For xStrRow = xtr To xtr2 - 1 Step 1
                        setData(vS1, 0, xStrRow, getData(vS1, 0, xStrRow), "", False)
                    Next
                Else
                    xSpace = " "
                    For xStrRow = xtr To xtr2 - 1 Step 1
                        setData(vS1, 0, xStrRow, getData(vS1, 0, xStrRow) & xSpace, "", False)
                    Next
                End If
                xtr = xtr2 + 1
                ytr = ytr + 1
            End If

            ' The notes box starts directly after the last data row and is sized from the result
            ' row count.
            Call BOX_MAKE(xtr2, DS01.Tables(0).Rows.Count)

            ' Reapplies the height to every row from pROW down, including the rows BOX_MAKE
            ' inserted.
            For xtr2 = pROW To vS1.ActiveSheet.RowCount - 1 Step 1
                vS1.ActiveSheet.SetRowHeight(xtr2, RHEIGHT)
            Next

            HEADER_SETTING()
            ProgressBar1.Visible = False : PanelP11.Visible = False
            vS1.ResumeLayout(True) : SPR_END(vS1)

            Return True

        Catch ex As Exception
            ProgressBar1.Visible = False : PanelP11.Visible = False
            vS1.ResumeLayout(True)
            MsgLogBox(ex)
            Return False
        End Try
    End Function

    Private Sub HEADER_SETTING(Optional xTITLE As String = "")
        Dim vS1_TITLE As String
        Dim vSLeftHeader1 As String = ""        '#### 첫번째 LEFT_Haeder값
        Dim vSTITLE As String = ""
        Dim vSLeftHeader2 As String = ""        '#### 두번째 LEFT_Haeder값
        Dim xTERM As String        '# 기간
        Dim xROW, xCOL As Integer
        Dim X, y As Integer
        xROW = 0 : X = 0
        ' Finds the title anchor: the first non-blank cell in rows 8 through pROW - 4 (8–14 with
        ' pROW 18), columns 1 to the second-to-last. If none is found, xCOL and y keep their
        ' default 0.
        For xROW = 8 To pROW - 4
            For X = 1 To vS1.ActiveSheet.ColumnCount - 2
                If Trim(getData(vS1, X, xROW)) <> "" Then
                    xCOL = X
                    y = xROW
                    Exit For
                End If
            Next
            If Trim(getData(vS1, X, xROW)) <> "" Then Exit For
        Next


        vS1_TITLE = "샘플.본작업"
        ' Month number from characters 6–7 of the yyyy-MM picker text, followed by a fixed suffix.
        xTERM = Mid(objYEAR.cboText.Text, 6, 2) & "월"
        ' GUBUN2 values 1, 2 and 3 each pick a scope word; any other value leaves the scope empty.
        If GUBUN2.SelectIndex = "1" Then
            vSLeftHeader2 = "생산.관리"
        ElseIf GUBUN2.SelectIndex = "2" Then
            vSLeftHeader2 = "생산"
        ElseIf GUBUN2.SelectIndex = "3" Then
            vSLeftHeader2 = "관리"
        End If
        vSLeftHeader1 = cLeftHeader1
        vSTITLE = "매출내역"

        ' Each non-empty part gets one leading space, so the joined title has single separators
        ' and empty parts add nothing.
        If vS1_TITLE <> "" Then vS1_TITLE = " " & vS1_TITLE
        If xTERM <> "" Then xTERM = " " & xTERM
        If vSTITLE <> "" Then vSTITLE = " " & vSTITLE
        If vSLeftHeader1 <> "" Then vSLeftHeader1 = " " & vSLeftHeader1
        If vSLeftHeader2 <> "" Then vSLeftHeader2 = " " & vSLeftHeader2
        ' Parts are joined in this order: caller prefix, fixed title, site name, month, scope,
        ' fixed report word.
        setData(vS1, xCOL, y, xTITLE & vS1_TITLE & vSLeftHeader1 & xTERM & vSLeftHeader2 & vSTITLE, "", False)
        With vS1.Sheets(vS1.ActiveSheetIndex).Cells(y, xCOL)
            .HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
            .VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
            ' Font size is chosen by REPORT_HEADER_FONT_SIZE from the length of the finished
            ' title.
            .Font = New Font("굴림", REPORT_HEADER_FONT_SIZE(Len(getData(vS1, xCOL, y))), FontStyle.Bold Or FontStyle.Underline)
        End With
        ' Shrink-to-fit keeps a long title inside its cell.
        TextCellType2.ShrinkToFit = True
        vS1.Sheets(vS1.ActiveSheetIndex).Cells(y, xCOL, y, xCOL).CellType = TextCellType2
        Call LEFT_HEADER_SET()
    End Sub

    Private Sub LEFT_HEADER_SET()
        Dim xTERM_D As String = objYEAR.cboText.Text
        Dim xTO_DAY, xTERM_SDATE, xTERM_EDATE As String
        xTO_DAY = "" : xTERM_SDATE = "" : xTERM_EDATE = ""

        ' The period runs from day 1 of the selected month to the day before the first of the next
        ' month; for February of a leap year this gives the 29th.
        xTERM_SDATE = xTERM_D & "-" & "01"
        xTERM_EDATE = Format(DateAdd("d", -1, DateAdd("m", +1, xTERM_SDATE)), "yyyy-MM-dd")
        vS1.Sheets(vS1.ActiveSheetIndex).Cells(0, 0, 0 + 4, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        ' The shared cPRGTAG is set back to the value captured at load before row 11 prints it.
        cPRGTAG = PRGTAG
        ' Rows 11–14 of column 0 hold site, period, creation time and author.
        setData(vS1, 0, 11, WORDCONV_LAN("사업장") & " : " & WORDCONV_LAN(cLeftHeader1) & " (" & cPRGTAG & ")")
        setData(vS1, 0, 12, WORDCONV_LAN("조회일") & " : " & DATE2STRINGDATE2(xTERM_SDATE, "") & " ~ " & DATE2STRINGDATE2(xTERM_EDATE, ""))
        setData(vS1, 0, 13, WORDCONV_LAN("작성일") & " : " & WORDCONV_LAN(SQLServer_Now_Word()))
        ' CALVENEX accounts are printed as cADMIN instead of their own name.
        setData(vS1, 0, 14, WORDCONV_LAN("작성자") & " : " & IIf(Pub.SAN = cPEACESAN, cADMIN, Pub.NAM))

        ' Rows 0–14 of the first two columns get a 4-point font, no top padding and left
        ' alignment.
        vS1.ActiveSheet.Cells(0, 0, 14, 1).CellPadding.Top = 0
        vS1.ActiveSheet.Cells(0, 0, 14, 1).Font = New Font("굴림", 4)
        vS1.ActiveSheet.Cells(0, 0, 14, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left

        ' Each header row 0–14 spans columns 0–4, so its text can run past the width of column 0.
        vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(0, 0, 1, 5)
        vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(1, 0, 1, 5)
        vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(2, 0, 1, 5)
        vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(3, 0, 1, 5)
        vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(4, 0, 1, 5)
        vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(5, 0, 1, 5)
        vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(6, 0, 1, 5)
        vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(7, 0, 1, 5)
        vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(8, 0, 1, 5)
        vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(9, 0, 1, 5)
        vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(10, 0, 1, 5)
        vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(11, 0, 1, 5)
        vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(12, 0, 1, 5)
        vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(13, 0, 1, 5)
        vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(14, 0, 1, 5)
    End Sub
    Private Function DATA_CHECK() As Boolean
        Try
            Select Case vS1.ActiveSheetIndex
                Case 0
                Case 1
                Case 2
            End Select

            Return True
        Catch ex As Exception
            MsgLogBox(ex)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Matches the label that Panel6_Click gives the context menu item.
    ''' </summary>
    Public Overrides Sub cmsMenu_Click(sender As Object, e As EventArgs)
        Select Case CMS_CHK(sender)
            Case "CALVENEX 검색조건"
                clickCount += 1
                ' Odd clicks show the CALVENEX-only panel and even clicks hide it.
                If clickCount Mod 2 = 1 Then
                    CALVENEX_Dedicate.Visible = True
                Else
                    CALVENEX_Dedicate.Visible = False
                End If
        End Select
    End Sub
    Public Overrides Sub tlbMain_Click(btn As ToolStripSplitButton)
        ' Only tsbMain5 acts; the other buttons do nothing here.
        Dim xRow As Integer = vS1.ActiveSheet.ActiveRow.Index
        If btn.Equals(tsbMain1) Then
        ElseIf btn.Equals(tsbMain2) Then
        ElseIf btn.Equals(tsbMain3) Then
        ElseIf btn.Equals(tsbMain5) Then
            ' Print settings go on the sheet before PrintSheet. If the report record is not found,
            ' setup exits early and the sheet keeps its earlier PrintInfo.
            form_print_setting_VS1()
            vS1.PrintSheet(vS1.ActiveSheetIndex)
        End If
    End Sub

    ''' <summary>
    ''' Load errors are shown as a message instead of being thrown, so XML_SET goes on with the
    ''' workbook that is already open.
    ''' </summary>
    Private Sub OpenSpreadFile(ByVal filename As String)
        Dim SpreadXmlFileName As String = filename
        Try
            vS1.Open(SpreadXmlFileName)
        Catch ex As Exception
            MsgBoxEx(ex.Message).ToString()
        End Try
    End Sub

    Private Sub form_print_setting_VS1()

        Try
            ' Looks up the report record for xREPORT_NAME; the margins, repeat-row end,
            ' orientation and centering below come from T_REPORT.D_REPORT after this search.
            If Not T_REPORT.SEARCH_REPORT(True, " WHERE REPORT_NAME = '" & xREPORT_NAME & "' ") Then
                Exit Sub
            End If
            ' Smart printing may scale from 1.0 down to 0.1 in steps of 0.01, best-fits columns
            ' and may switch to landscape. With SmartPrintPagesWide 1 and SmartPrintPagesTall 500,
            ' the sheet is fitted to one page across.
            Dim smartPrintRules As New FarPoint.Win.Spread.SmartPrintRulesCollection
            smartPrintRules.Add(New FarPoint.Win.Spread.ScaleRule(FarPoint.Win.Spread.ResetOption.None, 1.0F, 0.1F, 0.01F))
            smartPrintRules.Add(New FarPoint.Win.Spread.BestFitColumnRule(FarPoint.Win.Spread.ResetOption.None))
            smartPrintRules.Add(New FarPoint.Win.Spread.LandscapeRule(FarPoint.Win.Spread.ResetOption.None))

            pi.SmartPrintRules = smartPrintRules
            With pi
                .ZoomFactor = 1.0F                                  '# 확대 %
                .FirstPageNumber = 1
                .PrintType = CType(1, FarPoint.Win.Spread.PrintType)
                .PageOrder = CType(2, FarPoint.Win.Spread.PrintPageOrder)
                .BestFitCols = False
                .BestFitRows = False
                .PageStart = -1                                     '# 시작페이지
                .PageEnd = -1                                       '# 종료페이지
                .Preview = True                                     '# 미리보기
                '# 아래는 PrintType.All 일경우 적용되지 않음 ################
                .ShowBorder = False                                 '# Border
                .ShowGrid = False                                   '# Grid
                .ShowColor = True                                   '# Back Color
                .ShowShadows = True                                 '# 그림자
                .ShowColumnHeader = CType(2, FarPoint.Win.Spread.PrintHeader)  '# 칼럼 헤더
                .ShowRowHeader = CType(2, FarPoint.Win.Spread.PrintHeader)     '# 로 헤더
                .ShowColumnFooter = CType(0, FarPoint.Win.Spread.PrintHeader)  '# 칼럼 푸더
                .ShowColumnFooterEachPage = True                            '# 페이지마다 칼럼푸더 출력
                .ShowTitle = CType(0, FarPoint.Win.Spread.PrintTitle)       '# 타이틀
                .ShowSubtitle = CType(0, FarPoint.Win.Spread.PrintTitle)    '# 서브타이틀
                .ShowPrintDialog = False                                    '# 다이어로그 출력
                .UseMax = True
                .UseSmartPrint = True '# 스마트출력
                .Opacity = 255                                      '# 투명도
                .PrintNotes = FarPoint.Win.Spread.PrintNotes.None         '# Cell Note
                .PrintShapes = True                                       '# shape export
                .RepeatColStart = -1                                 '# 반복칼럼 시작
                .RepeatColEnd = -1                                   '# 반복칼럼 끝
                .RepeatRowStart = 0                                 '# 반복로
                .SmartPrintPagesTall = 500                          '# 스마트출력페이지
                .SmartPrintPagesWide = 1                            '# 스마트출력페이지
                '# 아래는  사용시 체크필요 ################
                .HeaderHeight = -1                         '# 헤더높이
                .FooterHeight = 10                                  '# 푸더높이
                .PrintToPdf = False
                .PdfWriteMode = CType(0, FarPoint.Win.Spread.PdfWriteMode)
                .PdfWriteTo = CType(0, FarPoint.Win.Spread.PdfWriteTo)       '# PDF
                .Margin.Top = T_REPORT.D_REPORT.MARGIN_TOP                                    '# 상
                .Margin.Bottom = T_REPORT.D_REPORT.MARGIN_BOTTON
                .RepeatRowEnd = T_REPORT.D_REPORT.REPEATROWEND
                .Orientation = T_REPORT.D_REPORT.ORIENTATION
                .Centering = T_REPORT.D_REPORT.CENTERING

                ' FarPoint footer codes: right-aligned text in size 6 reading "Page current of
                ' total".
                .Footer = "/r /fz" & Chr(34) & "6" & Chr(34) & " Page /p of /pc"

                ' This later assignment decides the dialog setting, so the print dialog is shown
                ' together with the preview.
                .ShowPrintDialog = True


            End With
            vS1.Sheets(vS1.ActiveSheetIndex).PrintInfo = pi
        Catch ex As Exception
            MsgLogBox(ex)
        End Try
    End Sub

    ''' <summary>
    ''' An empty argument reloads the layout file
    ''' &lt;startup&gt;\REPORT_XML\&lt;xREPORT_NAME&gt;.xml and clears its data area. If that folder
    ''' is missing, the method returns before touching the sheet. Any other argument keeps the
    ''' workbook and only reapplies the sheet choice and signature image.
    ''' </summary>
    Private Sub XML_SET(Optional NonXML As String = "")
        Dim xRPT_FILE_NAME_DV As String = ""
        Dim xImage_url As String = ""
        If NonXML = "" Then
            If Directory.Exists(Application.StartupPath & "\REPORT_XML\") Then
                xRPT_FILE_NAME_DV = Application.StartupPath & "\REPORT_XML\" & xREPORT_NAME
                If xRPT_FILE_NAME_DV = "" Then
                    MsgBox("레포트가 없습니다.  확인 바랍니다.")
                    Exit Sub
                Else
                    xRPT_FILE_NAME_DV = xRPT_FILE_NAME_DV & ".xml"
                    OpenSpreadFile(xRPT_FILE_NAME_DV)
                    vS1.ActiveSheet.ClearRange(pROW, 0, 1, vS1.ActiveSheet.ColumnCount, True)
                    vS1.ActiveSheet.ClearRange(pROW + 1, 0, vS1.ActiveSheet.RowCount, vS1.ActiveSheet.ColumnCount, False)
                End If
            Else
                Exit Sub
            End If
        End If
        ' Variant 2 always switches to sheet 2, so the image picked by the next test is /SIGN.PNG.
        If GUBUN1.SelectIndex = 2 Then
            vS1.ActiveSheetIndex = 2
            If vS1.ActiveSheetIndex = 0 Or vS1.ActiveSheetIndex = 1 Then
                xImage_url = "/SIGN_JW.PNG"
            Else
                xImage_url = "/SIGN.PNG"
            End If
        Else
            ' For variant 1, sheets 0 and 2 each have a fixed image, and sheet 1 picks one of
            ' three images from objAREAchk2 values 1–3.
            If GUBUN1.SelectIndex = 1 Then
                If vS1.ActiveSheetIndex = 0 Then
                    xImage_url = "/SIGN_JW.PNG"
                ElseIf vS1.ActiveSheetIndex = 1 Then
                    If objAREAchk2.SelectIndex = 1 Then
                        xImage_url = "/SIGN_KR.PNG"
                    ElseIf objAREAchk2.SelectIndex = 2 Then
                        xImage_url = "/SIGN_GT.PNG"
                    ElseIf objAREAchk2.SelectIndex = 3 Then
                        xImage_url = "/SIGN.PNG"
                    End If
                ElseIf vS1.ActiveSheetIndex = 2 Then
                    xImage_url = "/SIGN.PNG"
                End If
            End If
        End If
        vS1.TabStripInsertTab = False
        ' Applies only when the loaded layout contains a shape named "rectangle1". The image is
        ' loaded from the startup folder plus the chosen path and placed at a fixed size and
        ' position.
        If Not IsNothing(vS1.ActiveSheet.GetShape("rectangle1")) Then
            DirectCast(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.ElementWindowless).BackgroundImage = New FarPoint.Win.Picture(System.Drawing.Image.FromFile(Application.StartupPath & xImage_url))
            DirectCast(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.ElementWindowless).BackgroundImage.Style = CType(1, FarPoint.Win.RenderStyle)
            DirectCast(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Width = 276
            DirectCast(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Height = 63
            DirectCast(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Location = New System.Drawing.Point(851, 26)
        End If
        ' Rows 0–10 of column 0 get a 4-point font.
        vS1.Sheets(vS1.ActiveSheetIndex).Cells(0, 0, 10, 0).Font = New Font("굴림", 4)

    End Sub

    ''' <summary>
    ''' Maps variant 1 and variant 2 to their report and layout names; other values leave
    ''' xREPORT_NAME unchanged.
    ''' </summary>
    Private Sub REPORT_NAME_SET()
        If GUBUN1.SelectIndex = 1 Then
            xREPORT_NAME = "F_RPT_PROFIT_LOSS_SALES_AREA"
        ElseIf GUBUN1.SelectIndex = 2 Then
            xREPORT_NAME = "F_RPT_PROFIT_LOSS_SALES_ORD"
        End If

    End Sub

    Private Sub BOX_MAKE(STARTROW As Integer, DATAROW As Integer)
        ' A 1-pixel solid gray side shared by every border below; ComplexBorder takes its sides in
        ' the order left, top, right, bottom.
        Dim sideColor = New FarPoint.Win.ComplexBorderSide(Color.Gray, 1, Drawing2D.DashStyle.Solid)

        'All Cell
        Dim allCellComplexBorder = New FarPoint.Win.ComplexBorder(sideColor, sideColor, sideColor, sideColor)
        'Left
        Dim allCellComplexBorder_LEFT = New FarPoint.Win.ComplexBorder(sideColor, Nothing, Nothing, Nothing)
        'Top
        Dim allCellComplexBorder_TOP = New FarPoint.Win.ComplexBorder(Nothing, sideColor, Nothing, Nothing)
        'right
        Dim allCellComplexBorder_RIGHT = New FarPoint.Win.ComplexBorder(Nothing, Nothing, sideColor, Nothing)
        'Bottom
        Dim allCellComplexBorder_BOTTOM = New FarPoint.Win.ComplexBorder(Nothing, Nothing, Nothing, sideColor)
        'Right+Bottom
        Dim allCellComplexBorder_Left_UNDER = New FarPoint.Win.ComplexBorder(Nothing, Nothing, sideColor, sideColor)

        Dim MIOD As Integer = 0, i As Integer = 0, ROW_MAX As Integer = 0
        ' Rows needed to reach the next full page of data rows. For 120 rows at 50 per page, 120
        ' Mod 50 = 20 and MIOD = 30. A row count that is an exact multiple gives 50, so MIOD
        ' always lies between 1 and PAGE_MAX_ROW.
        MIOD = PAGE_MAX_ROW - (DATAROW Mod PAGE_MAX_ROW)        ' '넘어오는 DataRow값으로 나누어지지않아 남는 ROW가 있는경우

        If MIOD = 0 Then
            ROW_MAX = PAGE_MAX_ROW
        Else
            ROW_MAX = MIOD      ' 여분의 행이 있는 경우 여분의행 전체 출력
        End If
        ' Inserts the padding rows right after the last data row; i stays 0 throughout, so
        ' STARTROW + i is always the box's first row.
        vS1.ActiveSheet.AddRows(STARTROW, ROW_MAX)              ' 행추가

        setData(vS1, 0, STARTROW + i, "특 이 사 항")
        vS1.ActiveSheet.Cells(STARTROW + i, 0, STARTROW + i, 0).Font = New Font("굴림", 6.5)
        ' Columns 1 onward of the box rows are set for handwritten notes: small font, left and
        ' vertically centred.
        vS1.ActiveSheet.Cells(STARTROW, 1, vS1.ActiveSheet.RowCount - 1, vS1.ActiveSheet.ColumnCount - 1).Font = New Font("굴림", 5.5)
        vS1.ActiveSheet.Cells(STARTROW, 1, vS1.ActiveSheet.RowCount - 1, vS1.ActiveSheet.ColumnCount - 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        vS1.ActiveSheet.Cells(STARTROW, 1, vS1.ActiveSheet.RowCount - 1, vS1.ActiveSheet.ColumnCount - 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        ' The label cell in column 0 spans every box row.
        vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(STARTROW + i, 0, ROW_MAX - i, 1)

        '#### BOX에 NOTE 입력
        vS1.Sheets(vS1.ActiveSheetIndex).Cells(STARTROW + i, 0, STARTROW + i, 0).Border = allCellComplexBorder
        ' Together with the full border on the label cell, these outline the box: a bottom edge on
        ' the last row and a right edge on the last column of every box row.
        vS1.Sheets(vS1.ActiveSheetIndex).Cells(vS1.ActiveSheet.RowCount - 1, 1, vS1.ActiveSheet.RowCount - 1, vS1.ActiveSheet.ColumnCount - 1).Border = allCellComplexBorder_BOTTOM
        vS1.Sheets(vS1.ActiveSheetIndex).Cells(STARTROW + i, vS1.ActiveSheet.ColumnCount - 1, STARTROW + i + ROW_MAX - 1, vS1.ActiveSheet.ColumnCount - 1).Border = allCellComplexBorder_RIGHT
        ' Set last, so the corner cell carries both its right and bottom sides.
        vS1.Sheets(vS1.ActiveSheetIndex).Cells(vS1.ActiveSheet.RowCount - 1, vS1.ActiveSheet.ColumnCount - 1, vS1.ActiveSheet.RowCount - 1, vS1.ActiveSheet.ColumnCount - 1).Border = allCellComplexBorder_Left_UNDER

        ' The label cell gets its own text type with shrink-to-fit and the orientation value given
        ' here, then is centred both ways.
        TextCellType3.ShrinkToFit = True
        TextCellType3.TextOrientation = CType(4, FarPoint.Win.TextOrientation)
        vS1.Sheets(vS1.ActiveSheetIndex).Cells(STARTROW + i, 0, STARTROW + i, 0).CellType = TextCellType3

        vS1.ActiveSheet.Cells(STARTROW + i, 0, STARTROW + i, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        vS1.ActiveSheet.Cells(STARTROW + i, 0, STARTROW + i, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

    End Sub
End Class
