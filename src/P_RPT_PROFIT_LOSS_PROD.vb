''' <summary>
''' Builds a printable report sheet in a FarPoint spread from an XML spreadsheet template and the
''' rows returned by one stored procedure. On load, the procedure and template names are chosen,
''' XML_SET opens the template into vS1, and DATA_INIT fills the year and month pickers before
''' HEADER_SETTING writes the title and LEFT_HEADER_SET writes the left-hand info block. A search
''' clears everything from template row pROW down. DATA_SEARCH01 then copies that row's formatting
''' for each result row, formats values according to the caption rows above it, and splits column 0
''' merges into page blocks. The quantity/amount selector swaps templates, the period selector
''' changes both the query and the header text, and printing applies stored page settings before
''' PrintSheet.
''' </summary>
Public Class P_RPT_PROFIT_LOSS_PROD

    Dim Dsu01 As Integer
    ''' <summary>
    ''' Print settings object shared across prints; form_print_setting_VS1 fills it and assigns it
    ''' to the active sheet before each print.
    ''' </summary>
    Dim pi As New FarPoint.Win.Spread.PrintInfo
    ''' <summary>
    ''' Base name of the XML template in the REPORT_XML folder, and also the key SEARCH_REPORT uses
    ''' to look up margins and orientation; the quantity/amount selector switches it.
    ''' </summary>
    Dim xREPORT_NAME As String = ""
    ''' <summary>
    ''' Index of the template data row. Results are written from this row down, pROW - 1 holds the
    ''' column captions that pick number formats, pROW - 2 holds the minus marker, and pROW - 3
    ''' holds the period label in column 0.
    ''' </summary>
    Dim pROW As Object = 19
    Dim NUMCOL As Integer = 0
    ''' <summary>
    ''' Row height applied to every data row after filling.
    ''' </summary>
    Dim rHEIGHT As Object = 10
    Dim dsT As DataTable
    Dim COL() As Integer = {}
    Dim mCOL_TEXT() As String = {}
    ''' <summary>
    ''' Stored procedure that DATA_SEARCH01 runs; set once on load.
    ''' </summary>
    Dim tCallProcedure As String = ""
    Dim title As String = ""
    ''' <summary>
    ''' Number of data rows per block when column 0 is re-marked so that merged cells break at block
    ''' edges; with pROW 19, rows 19 to 77 form the first block.
    ''' </summary>
    Dim PAGE_MAX_ROW As Integer = 59

    Private Sub P_RPT_PROFIT_LOSS_PROD_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Text = Me.Text & " [" & Me.Name & "]"
        tCallProcedure = "USP_RPT_PROFIT_LOSS_PROD_VER1"
        xREPORT_NAME = "F_RPT_PROFIT_LOSS_PROD_WGT"
        ' The template has to be open before DATA_INIT runs, because HEADER_SETTING and
        ' LEFT_HEADER_SET write into its cells.
        XML_SET()

        FORM_INIT()
        DATA_INIT()

    End Sub

    Private Sub FORM_INIT()

        M_L_CTRL.TLS_SET(Me.tlsMain, New Boolean() {True, True, True, True, True}, New Boolean() {False, False, False, False, True})
        grpCondHide(vS1)
        ' Builds the two option captions from language-converted constants, joined by a semicolon;
        ' the first option starts checked and becomes xPSEL1 in the query.
        OBJPSEL.Data = WORDCONV_LAN(cPSEL_DTAIL1) & ";" & WORDCONV_LAN(cPSEL_DTAIL2)

        OBJPSEL(0) = True

    End Sub

    Private Sub DATA_INIT()

        JDATE_SET()
        TextCellType1.ShrinkToFit = True
        Dim i As Integer
        ' Years run from 2024 up to the year in the first four characters of the server date; a
        ' server date starting with 2026 gives 2024, 2025 and 2026. If the server year were before
        ' 2024, the list would stay empty, but the year text is still set below.
        For i = 2024 To CInt(Mid(SQLServer_Date(), 1, 4))
            Dim y As Integer = i
            Me.OBJYEAR.cboText.Items.Add(CStr(y))
        Next

        ' Months are two-digit strings, which the quarter and half-year checks in HEADER_SETTING
        ' and LEFT_HEADER_SET compare as text.
        For i = 1 To 12
            Me.OBJMONTH.cboText.Items.Add(Format(i, "00"))
        Next

        ' Defaults to the server's current year and month, taken from characters 1-4 and 5-6 of
        ' the server date string.
        Me.OBJYEAR.cboText.Text = Mid(SQLServer_Date(), 1, 4)
        Me.OBJMONTH.cboText.Text = Mid(SQLServer_Date(), 5, 2)

        HEADER_SETTING()

    End Sub

    Private Sub btnSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSearch.Click

        ' Keeps the template row's formatting but drops its values, then removes values and
        ' formatting from every row below. The sheet is then trimmed to end at the template row,
        ' so DATA_SEARCH01 starts from a single formatted row.
        vS1.ActiveSheet.ClearRange(pROW, 0, 1, vS1.ActiveSheet.ColumnCount, True)
        vS1.ActiveSheet.ClearRange(pROW + 1, 0, vS1.ActiveSheet.RowCount, vS1.ActiveSheet.ColumnCount, False)

        vS1.ActiveSheet.RowCount = pROW + 1
        If DATA_CHECK() = False Then Exit Sub

        ' The header is redrawn after the search whether or not rows came back.
        DATA_SEARCH01()

        HEADER_SETTING()

    End Sub

    Private Sub OBJbtn_btnTitleClick(ByVal sender As Object, ByVal e As System.EventArgs)

        Exit Sub

    End Sub

    Private Sub OBJbtn_txtTextKeyDown(ByVal sender As Object, ByVal e As System.EventArgs)

        Exit Sub

    End Sub

    Private Sub vS1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim iRow As Integer = vS1.ActiveSheet.ActiveRow.Index
        ' Passes a flag array whose third entry is True; the LostFocus handler passes the same
        ' array with that entry False again.
        M_L_CTRL.TLS_SET(Me.tlsMain, , New Boolean() {False, False, True, False, True}, )

    End Sub

    Private Sub vS1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)

        M_L_CTRL.TLS_SET(Me.tlsMain, , New Boolean() {False, False, False, False, True}, )

    End Sub

    Private Sub vS1_ActiveSheetChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles vS1.ActiveSheetChanged

        ' Passing a value skips reopening the template, so switching sheets only reapplies the
        ' tab, signature-shape and font settings to the new active sheet.
        XML_SET("1")

    End Sub

    Private Sub grpCond_Click(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grpCond.MouseDown

        ' The context menu is offered only on a right-click by the user whose code equals
        ' cPEACESAN; its caption is the one cmsMenu_Click matches.
        If Pub.SAN = cPEACESAN AndAlso e.Button = Windows.Forms.MouseButtons.Right Then
            CMS_SET(Me.cmsMain, Me.grpCond, "CALVENEX 검색조건")
        End If
    End Sub

    ''' <summary>
    ''' Fills the sheet from the stored procedure and returns True, or returns False when there are
    ''' no rows or an exception occurs; the caller must already have cut the sheet back to the
    ''' template row.
    ''' </summary>
    Private Function DATA_SEARCH01() As Boolean

        Try
            Dim dR As DataRow = Nothing
            ' i marks the first row of the current page block and j counts finished blocks;
            ' together they drive the trailing-space marking of column 0.
            Dim i As Integer = pROW
            Dim j As Integer = 0
            Dim COL As Integer = 0
            Dim xROW As Integer = pROW
            Dim CHK_ROW As Integer = 0
            Dim xMINUS_CHK As String = "0"
            Dim xPSEL1 As String = "0"
            Dim xPSEL2 As String = "0"
            Dim xPSEL3 As String = "0"

            ' Each option becomes a "1"/"0" flag for the procedure; the third flag is always sent
            ' as "0".
            If OBJPSEL(0) = True Then xPSEL1 = "1" Else xPSEL1 = "0"
            If OBJPSEL(1) = True Then xPSEL2 = "1" Else xPSEL2 = "0"

            ' The period label above the data depends on the period selector; index 0 writes
            ' nothing here.
            If OBJGUBUN.SelectIndex = 1 Then
                setData(vS1, 0, pROW - 3, "월계" & vbNewLine & "년계")
            ElseIf OBJGUBUN.SelectIndex = 2 Then
                setData(vS1, 0, pROW - 3, "분기계" & vbNewLine & "년계")
            ElseIf OBJGUBUN.SelectIndex = 3 Then
                setData(vS1, 0, pROW - 3, "반기계" & vbNewLine & "년계")
            ElseIf OBJGUBUN.SelectIndex = 4 Then
                setData(vS1, 0, pROW - 3, "년계")
            End If

            ' Arguments in order: year and month from the combos, a fixed "3", the three option
            ' flags, the period index, an empty string and the quantity/amount index.
            DS01 = PrcDS(tCallProcedure, cn,
                         Mid(Me.OBJYEAR.cboText.Text, 1, 4),
                         Mid(Me.OBJMONTH.cboText.Text, 1, 2),
                         "3", xPSEL1, xPSEL2, xPSEL3, Me.OBJGUBUN.SelectIndex, "", Me.OBJQTYAMT.SelectIndex)
            ' With no rows, the sheet keeps only the cleared template row, and the header is still
            ' refreshed so the title matches the current choices.
            If DS01.Tables(0).Rows.Count = 0 Then
                ProgressBar1.Visible = False
                PanelP11.Visible = False
                SPR_END(vS1)
                MsgBoxEx("[조건]을 만족하는 [자료]가 없습니다.")

                HEADER_SETTING()

                Return False
            End If
            Dsu01 = DS01.Tables(0).Rows.Count + 1

            ' Hiding the grid and suspending layout while rows are added avoids a repaint for each
            ' row; both are undone at the end and in the Catch block.
            vS1.Visible = False
            vS1.Enabled = True
            vS1.SuspendLayout()
            ProgressBar1.Maximum = DS01.Tables(0).Rows.Count + 1

            xROW = pROW


            vS1.ActiveSheet.ClearRange(xROW, 0, 1, vS1.ActiveSheet.ColumnCount, True)
            vS1.Sheets(vS1.ActiveSheetIndex).Cells(xROW, 0, xROW, vS1.ActiveSheet.ColumnCount - 1).BackColor = Color.FromArgb(255, 255, 255)

            vS1.ActiveSheet.Cells(pROW, 0, pROW, vS1.ActiveSheet.ColumnCount - 1).CellType = TextCellType1
            ' Spread columns map to the table columns that follow SEL: spread column COL reads
            ' table column COL + CHK_ROW. With SEL at index 2, CHK_ROW is 3 and spread column 0
            ' reads table column 3. The table therefore needs at least ColumnCount columns after
            ' SEL.
            CHK_ROW = DS01.Tables(0).Columns.IndexOf("SEL") + 1


            ' Column 0 merges equal adjacent cells, while column 1 merges only inside ranges where
            ' column 0 is merged, so the trailing spaces added below also split column 1.
            vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(0, FarPoint.Win.Spread.Model.MergePolicy.Always)
            vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(1, FarPoint.Win.Spread.Model.MergePolicy.Restricted)

            vS1.ActiveSheet.Cells(pROW, 0, pROW, vS1.ActiveSheet.ColumnCount - 1).CellType = TextCellType1
            vS1.ActiveSheet.Cells(pROW, 0, pROW, vS1.ActiveSheet.ColumnCount - 1).Font = New Font("굴림", 5.5)
            For Each dR In DS01.Tables(0).Rows
                ' Progress tracks the sheet row index rather than a row count, and is set only
                ' while that index is below the maximum.
                If ProgressBar1.Maximum > xROW Then ProgressBar1.Value = xROW + 1
                ' The first result reuses the template row itself. Each later result inserts a
                ' row, copies the template's formatting into it, then clears the copied values so
                ' that only the format carries over.
                If xROW > pROW Then
                    vS1.ActiveSheet.AddRows(xROW, 1)
                    vS1.ActiveSheet.SetRowHeight(xROW, rHEIGHT)
                    vS1.ActiveSheet.CopyRange(pROW, 0, xROW, 0, 1, vS1.ActiveSheet.ColumnCount, False)
                    vS1.ActiveSheet.ClearRange(xROW, 0, 1, vS1.ActiveSheet.ColumnCount, True)
                End If

                For COL = 0 To vS1.ActiveSheet.ColumnCount - 1
                    ' Blank values become a single space rather than an empty cell.
                    If Trim(dR(COL + CHK_ROW)) = "" Then
                        setData(vS1, COL, xROW, " ")
                    ElseIf IsNumeric(dR(COL + CHK_ROW)) = True Then
                        ' Numbers are written only under captions not coloured white; a zero, or a
                        ' caption without any of the four keywords, leaves the cell empty. For
                        ' example, 1234.5 shows as 1,235 under a quantity or amount caption and as
                        ' 1,234.5000 under a kg or $ caption.
                        If vS1.Sheets(vS1.ActiveSheetIndex).Cells(pROW - 1, COL).ForeColor <> Color.White Then
                            If dR(COL + CHK_ROW) <> 0 Then
                                If InStr(getData(vS1, COL, pROW - 1), "수량") >= 1 Or InStr(getData(vS1, COL, pROW - 1), "금액") >= 1 Then
                                    setData(vS1, COL, xROW, Trim(Format(dR(COL + CHK_ROW), "#,##0")))
                                ElseIf InStr(getData(vS1, COL, pROW - 1), "kg") >= 1 Or InStr(getData(vS1, COL, pROW - 1), "$") >= 1 Then
                                    setData(vS1, COL, xROW, Trim(Format(dR(COL + CHK_ROW), "#,##0.0000")))
                                End If
                                ' When the caption two rows above the data contains the minus
                                ' keyword, values of 1 or more turn red, and any other non-zero
                                ' value, negatives included, turns blue.
                                If InStr(getData(vS1, COL, pROW - 2), "마이너스") >= 1 Then
                                    If dR(COL + CHK_ROW) >= 1 Then
                                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(xROW, COL, xROW, COL).ForeColor = Color.Red
                                    Else
                                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(xROW, COL, xROW, COL).ForeColor = Color.Blue
                                    End If
                                End If
                            End If


                        End If

                    Else

                        setData(vS1, COL, xROW, Trim(dR(COL + CHK_ROW)))

                    End If
                Next

                If Trim(dR("SEL")) = "6" Then  '합계이면 
                    ' Rows whose SEL is 6 get the total background, a blank column 0 and the total
                    ' caption in column 1, overwriting the values just written.
                    vS1.Sheets(vS1.ActiveSheetIndex).Cells(xROW, 0, xROW, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT2
                    vS1.Sheets(vS1.ActiveSheetIndex).Cells(xROW, 0, xROW, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
                    setData(vS1, 0, xROW, "  ")
                    setData(vS1, 1, xROW, "합계")

                End If
                xMINUS_CHK = Trim(dR(CHK_ROW + 1))  '마이너스 체크 


                ' Every PAGE_MAX_ROW rows a block closes, and alternate blocks get a trailing
                ' space appended to column 0. Equal labels in neighbouring blocks then no longer
                ' match, so the column 0 merge breaks at block edges. With pROW 19, row 77 gives
                ' 77 - 19 + 1 = 59, so rows 19 to 77 get the space and the next block starts at
                ' row 78.
                If xROW > pROW And (xROW - pROW + 1) Mod PAGE_MAX_ROW = 0 Then

                    Dim xSpace As String = ""
                    If j Mod 2 = 0 Then
                        xSpace = " "
                        For i = i To xROW
                            setData(vS1, 0, i, getData(vS1, 0, i) & xSpace)
                        Next
                    Else
                        ' Odd-numbered blocks are rewritten with their text unchanged.
                        For i = i To xROW
                            setData(vS1, 0, i, getData(vS1, 0, i))
                        Next
                    End If
                    i = xROW + 1
                    j += 1

                End If

                xROW += 1
            Next
            ' Closes the last partial block the same way, ending at the last filled row.
            If xROW > pROW Then

                Dim xSpace As String = ""
                If j Mod 2 = 0 Then
                    xSpace = " "
                    For i = i To xROW - 1
                        setData(vS1, 0, i, getData(vS1, 0, i) & xSpace)
                    Next
                Else
                    For i = i To xROW - 1
                        setData(vS1, 0, i, getData(vS1, 0, i))
                    Next
                End If
                i = xROW + 1
                j += 1

            End If


            ' Inserted rows already have this height; the loop also applies it to the template
            ' row.
            For xROW = pROW To vS1.ActiveSheet.RowCount - 1
                vS1.ActiveSheet.SetRowHeight(xROW, rHEIGHT)
            Next

            ' Rewrites the title and info block so they match the choices used for this search.
            HEADER_SETTING()

            ProgressBar1.Visible = False
            PanelP11.Visible = False

            vS1.ResumeLayout(True)
            vS1.Enabled = True
            vS1.Visible = True
            SPR_END(vS1)

            Return True
        Catch ex As Exception
            ' On failure the grid is shown again so it is not left hidden, but any rows already
            ' written stay on the sheet.
            vS1.ResumeLayout(True)
            vS1.Visible = True
            MsgLogBox(ex)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Writes the report title into the template's title cell, then refreshes the left info block.
    ''' </summary>
    Private Sub HEADER_SETTING(Optional xTITLE As String = "", Optional FLAG As Integer = 0, Optional H_FLAG() As Integer = Nothing)

        Dim ItemName As String
        Dim Guname As String
        Dim FullName As String
        Dim i As Integer = 0
        Dim j As Integer = 0
        Dim xCOLUMN As Integer
        Dim xROW As Integer
        Dim xMONTH As String = ""
        Dim xQTYAMT As String = ""


        ' The title cell is the first non-blank cell, scanning row by row, in rows 4 to pROW - 4
        ' and columns 1 to ColumnCount - 2. Because the title is written back into that cell,
        ' later calls find the same cell. If none is found, xCOLUMN and xROW stay 0 and the title
        ' lands in cell 0,0, which LEFT_HEADER_SET then overwrites.
        For i = 4 To pROW - 4
            For j = 1 To vS1.ActiveSheet.ColumnCount - 2

                If Trim(getData(vS1, j, i)) <> "" Then
                    xCOLUMN = j
                    xROW = i
                    Exit For 'xCOLUMN, xROW (xCOLOMN,xROW)
                End If
            Next
            If Trim(getData(vS1, j, i)) <> "" Then Exit For 'xCOLUMN, xROW (xCOLOMN,xROW)
        Next


        ItemName = "생산 관리"

        ' Period text is the month for index 1, the quarter for index 2 and the half-year for
        ' index 3; other indexes leave it empty, so no period appears in the title.
        If OBJGUBUN.SelectIndex = 1 Then
            xMONTH = Me.OBJMONTH.cboText.Text & "월"
        ElseIf OBJGUBUN.SelectIndex = 2 Then
            If Me.OBJMONTH.cboText.Text = "01" Or Me.OBJMONTH.cboText.Text = "02" Or Me.OBJMONTH.cboText.Text = "03" Then
                xMONTH = "1분기"
            ElseIf Me.OBJMONTH.cboText.Text = "04" Or Me.OBJMONTH.cboText.Text = "05" Or Me.OBJMONTH.cboText.Text = "06" Then
                xMONTH = "2분기"
            ElseIf Me.OBJMONTH.cboText.Text = "07" Or Me.OBJMONTH.cboText.Text = "08" Or Me.OBJMONTH.cboText.Text = "09" Then
                xMONTH = "3분기"
            ElseIf Me.OBJMONTH.cboText.Text = "10" Or Me.OBJMONTH.cboText.Text = "11" Or Me.OBJMONTH.cboText.Text = "12" Then
                xMONTH = "4분기"
            End If
        ElseIf OBJGUBUN.SelectIndex = 3 Then
            If Me.OBJMONTH.cboText.Text = "01" Or Me.OBJMONTH.cboText.Text = "02" Or Me.OBJMONTH.cboText.Text = "03" Or Me.OBJMONTH.cboText.Text = "04" Or Me.OBJMONTH.cboText.Text = "05" Or Me.OBJMONTH.cboText.Text = "06" Then
                xMONTH = "상반기"
            Else
                xMONTH = "하반기"
            End If
        End If

        If OBJQTYAMT.SelectIndex = 1 Then
            xQTYAMT = "(수량)"
        Else
            xQTYAMT = "(금액)"

        End If

        If xMONTH <> "" Then xMONTH = " " & xMONTH
        If ItemName <> "" Then ItemName = " " & ItemName


        Guname = " 편직부"


        ' For example, year 2025, month 05, period index 1 and quantity index 1 give cLeftHeader1
        ' followed by " 편직부 2025년 05월 생산 관리(수량)".
        FullName = cLeftHeader1 & Guname & " " & Me.OBJYEAR.cboText.Text & "년" & xMONTH & ItemName & xQTYAMT
        '타이틀 셋팅 
        setData(vS1, xCOLUMN, xROW, FullName)
        With vS1.Sheets(vS1.ActiveSheetIndex).Cells(xROW, xCOLUMN)
            .HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
            .VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
            .Font = New Font("굴림", 10.5, FontStyle.Bold Or FontStyle.Underline)
        End With
        ' TextCellType1 is set to shrink text to fit without wrapping before it is given to the
        ' title cell.
        TextCellType1.ShrinkToFit = True
        TextCellType1.WordWrap = False
        vS1.Sheets(vS1.ActiveSheetIndex).Cells(xROW, xCOLUMN).CellType = TextCellType1

        LEFT_HEADER_SET()

    End Sub

    ''' <summary>
    ''' Fills column 0 of rows 0 to 14 with the label-and-value lines of the info block, including
    ''' the date range covered by the selected period.
    ''' </summary>
    Private Sub LEFT_HEADER_SET()

        Dim xDate As String = Me.OBJYEAR.cboText.Text & "-" & Me.OBJMONTH.cboText.Text
        Dim xFDATE As String = ""
        Dim xTDATE As String = ""

        ' The end date is the day before the next period starts. For monthly 2024-02, the start is
        ' 2024-02-01; adding one month gives 2024-03-01, and subtracting one day gives 2024-02-29.
        If OBJGUBUN.SelectIndex = 1 Then
            xFDATE = xDate & "-01"
            xTDATE = Format(DateAdd("d", -1, DateAdd("m", 1, xFDATE)), "yyyy-MM-dd")
        ElseIf OBJGUBUN.SelectIndex = 2 Then
            ' Months are compared as two-digit text, so "05" falls between "04" and "06" and gives
            ' 04-01 to 06-30.
            If Mid(xDate, 6, 2) >= "01" And Mid(xDate, 6, 2) <= "03" Then
                xFDATE = Mid(xDate, 1, 4) & "-01-01"
                xTDATE = Format(DateAdd("d", -1, Mid(xDate, 1, 4) & "-04-01"), "yyyy-MM-dd")
            ElseIf Mid(xDate, 6, 2) >= "04" And Mid(xDate, 6, 2) <= "06" Then
                xFDATE = Mid(xDate, 1, 4) & "-04-01"
                xTDATE = Format(DateAdd("d", -1, Mid(xDate, 1, 4) & "-07-01"), "yyyy-MM-dd")
            ElseIf Mid(xDate, 6, 2) >= "07" And Mid(xDate, 6, 2) <= "09" Then
                xFDATE = Mid(xDate, 1, 4) & "-07-01"
                xTDATE = Format(DateAdd("d", -1, Mid(xDate, 1, 4) & "-10-01"), "yyyy-MM-dd")
            ElseIf Mid(xDate, 6, 2) >= "10" And Mid(xDate, 6, 2) <= "12" Then
                xFDATE = Mid(xDate, 1, 4) & "-10-01"
                ' The last quarter ends the day before January 1 of the next year, that is, 12-31.
                xTDATE = Format(DateAdd("d", -1, DateAdd("yyyy", 1, Mid(xDate, 1, 4) & "-01-01")), "yyyy-MM-dd")
            End If

        ElseIf OBJGUBUN.SelectIndex = 3 Then
            If Mid(xDate, 6, 2) >= "01" And Mid(xDate, 6, 2) <= "06" Then
                xFDATE = Mid(xDate, 1, 4) & "-01-01"
                xTDATE = Format(DateAdd("d", -1, Mid(xDate, 1, 4) & "-07-01"), "yyyy-MM-dd")
            Else
                xFDATE = Mid(xDate, 1, 4) & "-07-01"
                xTDATE = Format(DateAdd("d", -1, DateAdd("yyyy", 1, Mid(xDate, 1, 4) & "-01-01")), "yyyy-MM-dd")
            End If
        ElseIf OBJGUBUN.SelectIndex = 4 Then
            xFDATE = Mid(xDate, 1, 4) & "-01-01"
            xTDATE = Format(DateAdd("d", -1, DateAdd("yyyy", 1, Mid(xDate, 1, 4) & "-01-01")), "yyyy-MM-dd")
        End If



        ' With period index 0, no branch above matches, so both dates are still empty when the
        ' range line is written.
        setData(vS1, 0, 0, WORDCONV_LAN("사업장") & " : " & cLeftHeader1 & " (" & cPRGTAG & ")")
        setData(vS1, 0, 1, WORDCONV_LAN("조회일") & " : " & DATE2STRINGDATE2(xFDATE) & " ~ " & DATE2STRINGDATE2(xTDATE))
        setData(vS1, 0, 2, WORDCONV_LAN("작성일") & " : " & WORDCONV_LAN(SQLServer_Now_Word))
        ' Shows cADMIN instead of the user's name when the user code equals cPEACESAN.
        setData(vS1, 0, 3, WORDCONV_LAN("작성자") & " : " & IIf(Pub.SAN = cPEACESAN, cADMIN, Pub.NAM))
        setData(vS1, 0, 4, WORDCONV_LAN("기준①") & " : " & cSALES7)
        setData(vS1, 0, 5, WORDCONV_LAN("기준②") & " : " & cNATION3)
        setData(vS1, 0, 6, WORDCONV_LAN("기준③") & " : " & cJSEL4)
        setData(vS1, 0, 7, WORDCONV_LAN("기준④") & " : " & cOSEL3)

        setData(vS1, 0, 8, WORDCONV_LAN("구분①") & " : " & cPsel1)
        setData(vS1, 0, 9, WORDCONV_LAN("구분②") & " : " & cWSEL1)
        setData(vS1, 0, 10, WORDCONV_LAN("구분③") & " : " & cWCHK3)
        setData(vS1, 0, 11, WORDCONV_LAN("구분④") & " : " & cSCHK2)
        setData(vS1, 0, 12, WORDCONV_LAN("세부①") & " : " & cOCCUR3)
        setData(vS1, 0, 13, WORDCONV_LAN("세부②") & " : " & cDTL3)
        setData(vS1, 0, 14, WORDCONV_LAN("원산지") & " : " & "전체")

        ' The info block is printed in a 4-point font, left aligned and black; rows 5, 7 and 11 to
        ' 14 are then dimmed to light gray.
        vS1.ActiveSheet.Cells(0, 0, 14, 0).CellPadding.Top = 0
        vS1.ActiveSheet.Cells(0, 0, 14, 0).Font = New Font("굴림", 4)
        vS1.ActiveSheet.Cells(0, 0, 14, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        vS1.Sheets(vS1.ActiveSheetIndex).Cells(0, 0, 14, 0).ForeColor = Color.Black

        vS1.Sheets(vS1.ActiveSheetIndex).Cells(5, 0).ForeColor = Color.LightGray
        vS1.Sheets(vS1.ActiveSheetIndex).Cells(7, 0).ForeColor = Color.LightGray
        vS1.Sheets(vS1.ActiveSheetIndex).Cells(11, 0).ForeColor = Color.LightGray
        vS1.Sheets(vS1.ActiveSheetIndex).Cells(12, 0).ForeColor = Color.LightGray
        vS1.Sheets(vS1.ActiveSheetIndex).Cells(13, 0).ForeColor = Color.LightGray
        vS1.Sheets(vS1.ActiveSheetIndex).Cells(14, 0).ForeColor = Color.LightGray

    End Sub

    ''' <summary>
    ''' btnSearch_Click stops before querying when this returns False.
    ''' </summary>
    Private Function DATA_CHECK() As Boolean

        Try

            Return True
        Catch ex As Exception
            MsgLogBox(ex)
            Return False
        End Try

    End Function
    Private Sub OBJGUBUN_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles OBJGUBUN.SelectIndexChange
        ' The yearly period forces the month to 12 and locks it, so the procedure receives month
        ' 12; other periods unlock the month without changing it.
        If OBJGUBUN.SelectIndex = 4 Then
            Me.OBJMONTH.cboText.Text = "12"
            Me.OBJMONTH.Enabled = False
        Else
            Me.OBJMONTH.Enabled = True
        End If

    End Sub

    Private Sub OBJQTYAMT_SelectedIndexChanged(sender As Object, e As EventArgs) Handles OBJQTYAMT.SelectIndexChange
        ' Index 1 selects the weight template and anything else selects the amount template.
        ' Reopening the template through XML_SET clears any results on screen, so the user has to
        ' search again.
        If OBJQTYAMT.SelectIndex = 1 Then
            xREPORT_NAME = "F_RPT_PROFIT_LOSS_PROD_WGT"
        Else
            xREPORT_NAME = "F_RPT_PROFIT_LOSS_PROD_AMT"
        End If

        XML_SET()
        HEADER_SETTING()
    End Sub
    ''' <summary>
    ''' Only the fifth toolbar button acts in this method: it applies the print settings and prints
    ''' the active sheet.
    ''' </summary>
    Public Overrides Sub tlbMain_Click(ByVal btn As System.Windows.Forms.ToolStripSplitButton)
        Dim iRow As Integer = vS1.ActiveSheet.ActiveRow.Index

        If btn.Equals(Me.tsbMain1) Then
        ElseIf btn.Equals(Me.tsbMain2) Then
        ElseIf btn.Equals(Me.tsbMain3) Then
        ElseIf btn.Equals(Me.tsbMain5) Then
            form_print_setting_VS1()
            vS1.PrintSheet(vS1.ActiveSheetIndex)
        End If

    End Sub

    ''' <summary>
    ''' Errors opening the file are shown in a message box and swallowed, so XML_SET carries on with
    ''' whatever the sheet held before.
    ''' </summary>
    Private Sub OpenSpreadFile(filename As String)
        Dim retval As String
        retval = filename
        Try
            vS1.Open(retval)
        Catch ex As Exception
            MsgBoxEx(ex.Message).ToString()
        End Try
    End Sub

    ''' <summary>
    ''' With no argument, reloads the template named by xREPORT_NAME from the REPORT_XML folder
    ''' under the startup path and clears its data rows; with any argument, only the sheet settings
    ''' below are reapplied. If the folder is missing, the method returns without touching the
    ''' sheet.
    ''' </summary>
    Private Sub XML_SET(Optional NonXML As String = "")

        Dim xFile As String = ""

        If NonXML = "" Then


            If IO.Directory.Exists(Application.StartupPath & "\REPORT_XML\") = True Then

                xFile = Application.StartupPath & "\REPORT_XML\" & xREPORT_NAME
                If xFile = "" Then
                    MsgBox("레포트가 없습니다.  확인 바랍니다.")
                    Exit Sub
                End If
                xFile = xFile & ".xml"
                OpenSpreadFile(xFile)
                ' Same clearing as a new search: the template row keeps its formatting, and the
                ' rows below lose everything.
                vS1.ActiveSheet.ClearRange(pROW, 0, 1, vS1.ActiveSheet.ColumnCount, True)
                vS1.ActiveSheet.ClearRange(pROW + 1, 0, vS1.ActiveSheet.RowCount, vS1.ActiveSheet.ColumnCount, False)
            Else
                Exit Sub
            End If


        End If
        vS1.TabStripInsertTab = False

        ' The signature image SIGN.PNG from the startup folder fills the shape named rectangle1,
        ' stretched. If that file is missing, Image.FromFile throws, and this method does not
        ' catch it.
        If IsNothing(vS1.ActiveSheet.GetShape("rectangle1")) = False Then
            CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.ElementWindowless).BackgroundImage = New FarPoint.Win.Picture(Image.FromFile(Application.StartupPath & "/SIGN.PNG"))
            CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.ElementWindowless).BackgroundImage.Style = FarPoint.Win.RenderStyle.Stretch
        End If

        vS1.Sheets(vS1.ActiveSheetIndex).Cells(0, 0, 10, 0).Font = New Font("굴림", 4)

        ' The shape gets a fixed size and location, applied only when the template contains it.
        If IsNothing(vS1.ActiveSheet.GetShape("rectangle1")) = False Then
            CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Width = 276
            CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Height = 63
            CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Location = New System.Drawing.Point(851, 26)
        End If

    End Sub

    ''' <summary>
    ''' Loads the stored page settings for xREPORT_NAME through SEARCH_REPORT, doubling single
    ''' quotes in the SQL filter, and copies them into pi. If the lookup returns False, pi and the
    ''' sheet's PrintInfo are left as they were, and tlbMain_Click still prints.
    ''' </summary>
    Private Sub form_print_setting_VS1()

        Try

            If SEARCH_REPORT(True, " WHERE REPORT_NAME = '" & Replace(xREPORT_NAME, "'", "''") & "' ") = False Then
                Exit Sub
            End If
            Dim pr As New FarPoint.Win.Spread.SmartPrintRulesCollection()
            pr.Add(New FarPoint.Win.Spread.ScaleRule(FarPoint.Win.Spread.ResetOption.All, 1.0F, 0.1F, 0.01F))
            pr.Add(New FarPoint.Win.Spread.BestFitColumnRule(FarPoint.Win.Spread.ResetOption.All))
            pr.Add(New FarPoint.Win.Spread.LandscapeRule(FarPoint.Win.Spread.ResetOption.All))
            pi.SmartPrintRules = pr
            With pi
                .ZoomFactor = 1.0F : .FirstPageNumber = 1 : .PrintType = FarPoint.Win.Spread.PrintType.All
                .PageOrder = FarPoint.Win.Spread.PrintPageOrder.Auto : .BestFitCols = False : .BestFitRows = False : .PageStart = -1 : .PageEnd = -1 : .Preview = True : .ShowBorder = False : .ShowGrid = False : .ShowColor = True : .ShowShadows = True
                .ShowColumnHeader = FarPoint.Win.Spread.PrintHeader.Show : .ShowRowHeader = FarPoint.Win.Spread.PrintHeader.Show : .ShowColumnFooter = FarPoint.Win.Spread.PrintHeader.Hide : .ShowColumnFooterEachPage = True
                .ShowTitle = FarPoint.Win.Spread.PrintTitle.ShowFloating : .ShowSubtitle = FarPoint.Win.Spread.PrintTitle.ShowFloating : .ShowPrintDialog = False : .UseMax = True
                .UseSmartPrint = False : .Opacity = 255 : .PrintNotes = FarPoint.Win.Spread.PrintNotes.NoNotes : .PrintShapes = True : .RepeatColStart = -1 : .RepeatColEnd = -1 : .RepeatRowStart = 0
                .SmartPrintPagesTall = 100 : .SmartPrintPagesWide = 1 : .HeaderHeight = -1 : .FooterHeight = 10 : .PrintToPdf = False
                .PdfWriteMode = FarPoint.Win.Spread.PdfWriteMode.NewFile : .PdfWriteTo = FarPoint.Win.Spread.PdfWriteTo.PrintDialog

                ' Top and bottom margins, the last repeated row, orientation and centering come
                ' from the D_REPORT record loaded by SEARCH_REPORT; rows 0 through REPEATROWEND
                ' repeat on each page.
                .Margin.Top = CInt(D_REPORT.MARGIN_TOP) : .Margin.Bottom = CInt(D_REPORT.MARGIN_BOTTON)
                .RepeatRowEnd = CInt(D_REPORT.REPEATROWEND) : .Orientation = CInt(D_REPORT.ORIENTATION) : .Centering = CInt(D_REPORT.CENTERING)
                .Margin.Right = 15 : .Margin.Left = 15
                ' FarPoint footer codes for right alignment, a 7-point font and the page number.
                .Footer = "/r /fz" & """" & "7" & """" & " Page No : /p"
                ' Overrides the earlier False, so the print dialog is shown.
                .ShowPrintDialog = True
            End With
            vS1.Sheets(vS1.ActiveSheetIndex).PrintInfo = pi

        Catch ex As Exception
            MsgLogBox(ex)
        End Try


    End Sub

    Public Overrides Sub cmsMenu_Click(sender As Object, e As System.EventArgs)
        ' CMS_CHK yields the menu caption, which is compared with the text grpCond_Click passed to
        ' CMS_SET.
        Dim strMenu As String = CMS_CHK(sender)
        Select Case strMenu
            Case "CALVENEX 검색조건"
                ' The Static counter lasts as long as the form. Odd-numbered clicks hide
                ' CALVENEX_PANEL and even-numbered clicks show it, so the first click hides it.
                Static clickCount As Integer = 0
                clickCount += 1
                If clickCount Mod 2 = 1 Then
                    Me.CALVENEX_PANEL.Visible = False
                Else
                    Me.CALVENEX_PANEL.Visible = True
                End If


        End Select
    End Sub

End Class
