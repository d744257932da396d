''' <summary>
''' Builds a printable spreadsheet report comparing production equipment utilization between the
''' selected year and the year before, for a chosen month, quarter, half or full year. On load,
''' XML_SET opens a sheet layout from the REPORT_XML folder, FORM_INIT sets the toolbar and option
''' boxes, and DATA_INIT fills the year and month lists before the first HEADER_SETTING call, which
''' needs both texts. A search clears the sheet back to one template row, calls a stored procedure,
''' and DATA_SEARCH01 writes one sheet row per result row from row pROW down. HEADER_SETTING and
''' LEFT_HEADER_SET then rewrite the title, period labels and the left-hand condition block, and
''' printing applies page settings held in the shared field pi.
''' </summary>
Public Class P_RPT_PRODUCTION_EQUIPMENT_UTILIZATION_RATE
    ''' <summary>
    ''' Result row count plus one, set after each search that returns rows.
    ''' </summary>
    Dim Dsu01 As Int32
    ''' <summary>
    ''' Shared print settings object, refilled by form_print_setting_VS1 before each print and then
    ''' assigned to the active sheet.
    ''' </summary>
    Dim pi As New FarPoint.Win.Spread.PrintInfo
    ''' <summary>
    ''' Base name of both the layout file (REPORT_XML\&lt;name&gt;.xml) and the report settings
    ''' record looked up before printing; XML_SET and the period-change handler stop early while it
    ''' is empty.
    ''' </summary>
    Dim xREPORT_NAME As String = ""

    ''' <summary>
    ''' First data row of the layout and the template row that every added row copies its style
    ''' from. Rows above it hold the header block; pROW - 1 holds the column captions and pROW - 2
    ''' holds the group captions that the value formatting reads.
    ''' </summary>
    Dim pROW As Object = 18

    Dim NUMCOL As Integer = 0
    ''' <summary>
    ''' Row height applied to each data row after a search.
    ''' </summary>
    Dim rHEIGHT As Object = 13.5
    Dim dsT As DataTable
    Dim COL(-1) As Integer
    Dim mCOL_TEXT(-1) As String
    ''' <summary>
    ''' Stored procedure name set in the load handler and passed to M_G_DB.PrcDS by DATA_SEARCH01.
    ''' </summary>
    Dim tCallProcedure As String = ""
    Dim title As String = ""

    Private Sub P_RPT_USP_PRT_PRODUCTION_EQUIPMENT_UTILIZATION_RATE_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = Me.Text & " [" & Me.Name & "]"
        ' Both names must be set before XML_SET runs, because XML_SET builds the layout file path
        ' from xREPORT_NAME.
        tCallProcedure = "USP_RPT_PRODUCTION_EQUIPMENT_UTILIZATION_RATE_VER2"
        xREPORT_NAME = "F_RPT_PRODUCTION_EQUIPMENT_UTILIZATION_RATE"
        ' The layout is loaded first because FORM_INIT and DATA_INIT work on the sheet it opens.
        XML_SET()
        FORM_INIT()
        DATA_INIT()
    End Sub

#Region "--FORM_INIT 화면 기본설정---------------------------------------------------------"
    Private Sub FORM_INIT()
        ' The Boolean arrays take integer literals, so 1 becomes True and 0 becomes False; G_CTL
        ' turns on only the fifth toolbar control.
        Dim G_TAG(4) As Boolean : Dim G_CTL(4) As Boolean

        G_TAG = {1, 1, 1, 1, 1} : G_CTL = {0, 0, 0, 0, 1}
        M_L_CTRL.TLS_SET(tlsMain, G_TAG, G_CTL)
        grpCondHide(vS1)

        ' The two option labels are joined with ";" to give two choices; DATA_SEARCH01 reads
        ' OBJPSEL(0) and OBJPSEL(1) and sends each as "1" or "0".
        OBJPSEL.Data = M_G_FILE.WORDCONV_LAN(M_L_VAR.cPSEL_DTAIL1) + ";" + M_G_FILE.WORDCONV_LAN(M_L_VAR.cPSEL_DTAIL2)
        ' The first option starts checked, so a first search sends Xsel1 as "1".
        OBJPSEL(0) = True

    End Sub
#End Region

#Region "--DATA_INIT 필요자료 미리 읽어오기-----------------------------------------------"
    Private Sub DATA_INIT()
        Call M_L_APP.JDATE_SET()
        M_CTR.TextCellType1.ShrinkToFit = True

        ' The year list runs from 2024 to the server's current year, taken from the first four
        ' characters of SQLServer_Date; if the server year were before 2024 the list would be
        ' empty.
        For i As Int32 = 2024 To CInt(Mid(M_G_DB.SQLServer_Date(), 1, 4))
            Dim xitem As Int32 = i
            OBJYEAR.cboText.Items.Add(CStr(xitem))
        Next

        For i As Int32 = 1 To 12
            OBJMONTH.cboText.Items.Add(Format(i, "00"))
        Next
        ' The defaults come from the server date: characters 1-4 are the year and characters 5-6
        ' the two-digit month, which matches the zero-padded entries added above.
        OBJYEAR.cboText.Text = Mid(M_G_DB.SQLServer_Date(), 1, 4)
        OBJMONTH.cboText.Text = Mid(M_G_DB.SQLServer_Date(), 5, 2)

        ' The headers can be built only now, because HEADER_SETTING converts the year and month
        ' texts with CInt.
        Call HEADER_SETTING()

    End Sub
#End Region

#Region "--검색 이벤트-------------------------------------------------------------------"
    Private Sub btnSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        ' Clears only the values in the template row so that its formatting survives for later row
        ' copies.
        vS1.ActiveSheet.ClearRange(pROW, 0, 1, vS1.ActiveSheet.ColumnCount, True)
        ' Clears values and formatting on every row below the template, then the next line cuts
        ' the sheet back to the template row.
        vS1.ActiveSheet.ClearRange(pROW + 1, 0, vS1.ActiveSheet.RowCount, vS1.ActiveSheet.ColumnCount, False)
        vS1.ActiveSheet.RowCount = pROW + 1

        If DATA_CHECK() = False Then Exit Sub

        Call DATA_SEARCH01()
        Call HEADER_SETTING()

    End Sub
#End Region

#Region "--OBJCombo_btnTitleClick 그래프 사이즈 확인-------------------------------------------"
    Private Sub OBJbtn_btnTitleClick(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub OBJbtn_txtTextKeyDown(ByVal sender As Object, ByVal e As EventArgs)

    End Sub
#End Region

#Region "--스프레드에서 행 위치 변경---------------------------------------------------------"
    Private Sub vS1_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim actRow As Integer = vS1.ActiveSheet.ActiveRow.Index
        M_L_CTRL.TLS_SET(tlsMain, Nothing, {0, 0, 1, 0, 1})
    End Sub

    Private Sub vS1_LostFocus(ByVal sender As Object, ByVal e As EventArgs)
        M_L_CTRL.TLS_SET(tlsMain, Nothing, {0, 0, 0, 0, 1})
    End Sub
#End Region

#Region "--XML 파일 읽기--------------------------------------------------------------------"
    Private Sub vS1_ActiveSheetChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles vS1.ActiveSheetChanged
        XML_SET("1")
    End Sub
#End Region

#Region "--pnlCond_MouseDown 선택조건 마우스 우클릭 효과-----------------------------------------"
    Private Sub grpCond_Click(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grpCond.MouseDown
        ' The right-click menu entry is offered only when Pub.SAN equals cPEACESAN; other users
        ' get no menu from this handler.
        If M_L_VAR.Pub.SAN = M_L_VAR.cPEACESAN Then
            '우클릭
            If e.Button = Windows.Forms.MouseButtons.Right Then
                CMS_SET(cmsMain, grpCond, {"CALVENEX 검색조건"})
            End If
        End If
    End Sub
#End Region

#Region "--데이터 가져오기------------------------------------------------------------------"

    Private Function DATA_SEARCH01() As Boolean
        Try
            Dim di As DataRow : Dim i As Int32 = 0 : Dim Gcnt As Int32 = 0 '스프레드 ROW카운트 변수
            Dim DS_Cnt As Int32 = 0 '데이터 테이블 ROW,COL카운트 변수
            Dim c01 As Int32 = 0 : Dim CntData As Int32 = 0

            Dim CntRow As Int32 = 0 : Dim NEWROW As Int32 = pROW : Dim CNT_1 As Int32 = 0

            Dim Xsel1 As String = "0" : Dim Xsel2 As String = "0" : Dim Xsel3 As String = "0"

            ' Each option box is turned into a "1"/"0" string because the procedure takes the
            ' flags as text.
            If OBJPSEL(0) = True Then
                Xsel1 = "1"
            Else
                Xsel1 = "0"
            End If

            If OBJPSEL(1) = True Then
                Xsel2 = "1"
            Else
                Xsel2 = "0"
            End If

            ' The group caption at column 0 of row pROW - 2 depends on the period mode: 1 month, 2
            ' quarter, 3 half-year, 4 year only; any other index leaves the caption from the
            ' layout.
            If OBJGUBUN.SelectIndex = 1 Then
                setData(vS1, 0, pROW - 2, "월계" + vbCrLf + "년계")
            ElseIf OBJGUBUN.SelectIndex = 2 Then
                setData(vS1, 0, pROW - 2, "분기계" + vbCrLf + "년계")
            ElseIf OBJGUBUN.SelectIndex = 3 Then
                setData(vS1, 0, pROW - 2, "반기계" + vbCrLf + "년계")
            ElseIf OBJGUBUN.SelectIndex = 4 Then
                setData(vS1, 0, pROW - 2, "년계")
            End If

            ' Arguments are the year, the two-digit month, fixed scope values, the three flags,
            ' the period mode index and two fixed trailing values; the first returned table
            ' becomes the sheet body.
            DS01 = M_G_DB.PrcDS(tCallProcedure, cn, Mid(OBJYEAR.cboText.Text, 1, 4), _
                                                    Mid(OBJMONTH.cboText.Text, 1, 2), _
                                                    "전체", "3", Xsel1, Xsel2, Xsel3, OBJGUBUN.SelectIndex, "1", "")

            ' With no rows the sheet stays at the template row; the headers are still refreshed so
            ' the period labels match the chosen conditions.
            If DS01.Tables(0).Rows.Count = 0 Then
                ProgressBar1.Visible = False : PanelP11.Visible = False : SPR_END(vS1)
                MsgBoxEx("[조건]을 만족하는 [자료]가 없습니다.")
                HEADER_SETTING()
                Exit Function
            End If

            Dsu01 = DS01.Tables(0).Rows.Count + 1

            ' The sheet is hidden and its layout suspended while rows are added one at a time;
            ' both the success path and the Catch block undo this.
            vS1.Visible = False : vS1.Enabled = True : vS1.SuspendLayout()
            ProgressBar1.Maximum = DS01.Tables(0).Rows.Count + 1
            Gcnt = pROW

            vS1.ActiveSheet.ClearRange(Gcnt, 0, 1, vS1.ActiveSheet.ColumnCount, True)

            vS1.Sheets(vS1.ActiveSheetIndex).Cells(Gcnt, 0, Gcnt, vS1.ActiveSheet.ColumnCount - 1).BackColor = Color.FromArgb(255, 255, 255)

            vS1.ActiveSheet.Cells(pROW, 0, pROW, vS1.ActiveSheet.ColumnCount - 1).CellType = M_CTR.TextCellType1

            ' Data columns begin one after the column named "SEL", so sheet column c reads result
            ' column c + c01. If "SEL" is missing, IndexOf gives -1 and c01 becomes 0.
            c01 = DS01.Tables(0).Columns.IndexOf("SEL") + 1

            ' Column 0 merges equal neighbouring cells without restriction and column 1 merges
            ' only inside column 0's groups; the space padding further down depends on this.
            vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(0, FarPoint.Win.Spread.Model.MergePolicy.Always)
            vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(1, FarPoint.Win.Spread.Model.MergePolicy.Restricted)

            vS1.ActiveSheet.Cells(pROW, 0, pROW, vS1.ActiveSheet.ColumnCount - 1).CellType = M_CTR.TextCellType1

            vS1.ActiveSheet.Cells(pROW, 0, pROW, vS1.ActiveSheet.ColumnCount - 1).Font = New Font("굴림", 5.5)

            For Each di In DS01.Tables(0).Rows
                ' The guard keeps Value at or below Maximum, since a ProgressBar throws when Value
                ' is set past its Maximum; Gcnt is a sheet row index that starts at pROW, not a
                ' result-row counter.
                If ProgressBar1.Maximum > Gcnt Then
                    ProgressBar1.Value = Gcnt + 1
                End If

                Dim Xremark As String = Trim(di(c01 + 1))


                ' The first result row is written straight into the template row. Each later row
                ' is inserted, given the template's style by copying row pROW with its data, and
                ' then has its values cleared.
                If Gcnt > pROW Then
                    vS1.ActiveSheet.AddRows(Gcnt, 1) : vS1.ActiveSheet.SetRowHeight(Gcnt, rHEIGHT)
                    vS1.ActiveSheet.CopyRange(pROW, 0, Gcnt, 0, 1, vS1.ActiveSheet.ColumnCount, False)  '전체마스타 COPY
                    vS1.ActiveSheet.ClearRange(Gcnt, 0, 1, vS1.ActiveSheet.ColumnCount, True)
                End If

                For c As Int32 = 0 To vS1.ActiveSheet.ColumnCount - 1
                    ' Blank values are written as a single space.
                    If Trim(di(c + c01)) = "" Then
                        setData(vS1, c, Gcnt, " ")
                    Else
                        If IsNumeric(di(c + c01)) = True Then

                            ' A column whose caption cell in row pROW - 1 has white text is
                            ' skipped for numeric values, so nothing is written to that cell.
                            If vS1.Sheets(vS1.ActiveSheetIndex).Cells(pROW - 1, c).ForeColor <> Color.White Then
                                '값이 '-'가 들어간 값인경우 빨간색
                                If di(c + c01) < 0 Then

                                    ' A "%" in the column caption makes the value show with a
                                    ' trailing percent sign; negative values are then coloured
                                    ' red.
                                    If InStr(getData(vS1, c, pROW - 1), "%") >= 1 Then
                                        setData(vS1, c, Gcnt, di(c + c01) + "%")
                                    Else
                                        setData(vS1, c, Gcnt, di(c + c01))
                                    End If

                                    vS1.Sheets(vS1.ActiveSheetIndex).Cells(Gcnt, c, Gcnt, c).ForeColor = Color.Red
                                Else
                                    ' Positive values in a column whose caption (row pROW - 1 or
                                    ' pROW - 2) contains "차이" get a leading "+" and blue text. For
                                    ' example, 3.5 under a "%" difference caption becomes "+3.5%".
                                    ' Zero is not positive, so it falls through to the plain black
                                    ' branch.
                                    If di(c + c01) > 0 And (InStr(getData(vS1, c, pROW - 1), "차이") >= 1 Or InStr(getData(vS1, c, pROW - 2), "차이") >= 1) Then
                                        If InStr(getData(vS1, c, pROW - 1), "%") >= 1 Then
                                            setData(vS1, c, Gcnt, "+" + di(c + c01) + "%")
                                        Else
                                            setData(vS1, c, Gcnt, "+" + di(c + c01))
                                        End If
                                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(Gcnt, c, Gcnt, c).ForeColor = Color.Blue
                                    Else
                                        If InStr(getData(vS1, c, pROW - 1), "%") >= 1 Then
                                            setData(vS1, c, Gcnt, di(c + c01) + "%")
                                        Else
                                            setData(vS1, c, Gcnt, di(c + c01))
                                        End If
                                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(Gcnt, c, Gcnt, c).ForeColor = Color.Black
                                    End If
                                End If
                            End If

                        Else
                            setData(vS1, c, Gcnt, Trim(di(c + c01)))
                        End If
                    End If
                Next

                Xremark = Trim(di(c01 + 1))

                ' Every 60th data row closes a block. With pROW = 18 the first block ends at Gcnt
                ' = 77, where (77 - 18 + 1) Mod 60 = 0, and covers rows 18 through 77.
                If Gcnt > pROW And ((Gcnt - pROW + 1) Mod 60) = 0 Then
                    Dim xSpace As String = ""

                    ' Blocks with an even CntRow (the first, third and so on) get a trailing space
                    ' on each column 0 value, so equal text in adjacent blocks no longer matches
                    ' and the Always merge on column 0 cannot run across a block boundary. Odd
                    ' blocks are rewritten unchanged.
                    If CntRow Mod 2 = 0 Then
                        xSpace = " "
                        For aaa As Int32 = NEWROW To Gcnt
                            setData(vS1, 0, aaa, getData(vS1, 0, aaa) & xSpace)
                        Next
                    Else
                        For aaa As Int32 = NEWROW To Gcnt
                            setData(vS1, 0, aaa, getData(vS1, 0, aaa))
                        Next
                    End If
                    ' The next block starts on the row after this one, and CntRow flips the
                    ' padding for the next block.
                    NEWROW = Gcnt + 1
                    CntRow = CntRow + 1
                End If

                Gcnt = Gcnt + 1
            Next

            ' The last, shorter block gets the same alternating treatment. Gcnt now points one
            ' past the last written row, hence Gcnt - 1.
            If Gcnt > pROW Then
                Dim xSpace As String = ""

                If CntRow Mod 2 = 0 Then
                    xSpace = " "
                    For aaa As Int32 = NEWROW To Gcnt - 1
                        setData(vS1, 0, aaa, getData(vS1, 0, aaa) & xSpace)
                    Next
                Else
                    For aaa As Int32 = NEWROW To Gcnt - 1
                        setData(vS1, 0, aaa, getData(vS1, 0, aaa))
                    Next
                End If
                NEWROW = Gcnt + 1
                CntRow = CntRow + 1
            End If

            '행 높이 설정
            For i = pROW To vS1.ActiveSheet.NonEmptyRowCount - 1
                vS1.ActiveSheet.SetRowHeight(i, rHEIGHT)
            Next

            ' Headers are rebuilt after the data so the title and period labels match the
            ' conditions just searched.
            Call HEADER_SETTING()
            ProgressBar1.Visible = False : PanelP11.Visible = False : vS1.ResumeLayout(True)
            vS1.Enabled = True : vS1.Visible = True : SPR_END(vS1)

            Return True
        Catch ex As Exception
            ' The sheet is made visible and its layout resumed on failure as well, so an error
            ' does not leave the report hidden.
            vS1.ResumeLayout(True) : vS1.Visible = True
            MsgLogBox(ex) : Return False
        End Try

    End Function


#End Region

#Region "--제목/조회일/작성일/작성자 설정해주는 프로시저---------------------------------------"
    Private Sub HEADER_SETTING(Optional ByVal xTITLE As String = "", _
                               Optional ByVal FLAG As Integer = 0, _
                               Optional ByVal H_FLAG() As Integer = Nothing)

        Dim xtitle1 As String : Dim xtitle2 As String : Dim xtitle3 As String : Dim xtitle4 As String
        Dim xFIRST_COL As Integer
        Dim xFIRST_ROW As Integer

        Dim HEAD_ROW As Integer = 3
        Dim HEAD_ROW1 As Integer = 7
        Dim HEAD_ROW2 As Integer = 11
        Dim cnt As Int32 = 0
        Dim cnt2 As Int32 = 0
        Dim all_gubun As String = ""
        Dim occur_gubun As String = ""
        Dim dtl_gubun As String = ""

        ' Finds the title cell: the first non-empty cell scanned row by row from row 4 to pROW - 4
        ' (rows 4-14), over columns 1 to ColumnCount - 2. If none is found, both positions stay 0
        ' and the title lands in cell (0,0), which LEFT_HEADER_SET then overwrites.
        For cnt = 4 To pROW - 4
            For cnt2 = 1 To vS1.ActiveSheet.ColumnCount - 2
                If Trim(getData(vS1, cnt2, cnt)) <> "" Then
                    xFIRST_COL = cnt2
                    xFIRST_ROW = cnt
                    Exit For
                End If
            Next
            If Trim(getData(vS1, cnt2, cnt)) <> "" Then
                Exit For
            End If
        Next

        xtitle2 = " 생산 설비대비 가동비율"

        ' Mode 1 labels the period by month number, e.g. "02" gives "2월". Modes 2 and 3 map the
        ' month onto a quarter or half-year. Any other mode leaves all_gubun empty and uses the
        ' yearly difference caption.
        If OBJGUBUN.SelectIndex = 1 Then
            all_gubun = CInt(OBJMONTH.cboText.Text) & "월"
            xtitle4 = "월차이"
        ElseIf OBJGUBUN.SelectIndex = 2 Then

            If OBJMONTH.cboText.Text = "01" Or OBJMONTH.cboText.Text = "02" Or OBJMONTH.cboText.Text = "03" Then
                all_gubun = "1분기"
            ElseIf OBJMONTH.cboText.Text = "04" Or OBJMONTH.cboText.Text = "05" Or OBJMONTH.cboText.Text = "06" Then
                all_gubun = "2분기"
            ElseIf OBJMONTH.cboText.Text = "07" Or OBJMONTH.cboText.Text = "08" Or OBJMONTH.cboText.Text = "09" Then
                all_gubun = "3분기"
            ElseIf OBJMONTH.cboText.Text = "10" Or OBJMONTH.cboText.Text = "11" Or OBJMONTH.cboText.Text = "12" Then
                all_gubun = "4분기"
            End If
            xtitle4 = "분기차이"
        ElseIf OBJGUBUN.SelectIndex = 3 Then

            If OBJMONTH.cboText.Text = "01" Or OBJMONTH.cboText.Text = "02" Or OBJMONTH.cboText.Text = "03" Or _
               OBJMONTH.cboText.Text = "04" Or OBJMONTH.cboText.Text = "05" Or OBJMONTH.cboText.Text = "06" Then
                all_gubun = "상반기"
            Else
                all_gubun = "하반기"
            End If
            xtitle4 = "반기차이"
        Else
            xtitle4 = "년차이"
        End If

        ' The title always spans the previous year to the selected year, e.g. 2025 gives "
        ' (2024년-2025년)".
        xtitle3 = " (" & (CInt(OBJYEAR.cboText.Text) - 1) & "년-" & OBJYEAR.cboText.Text & "년)"

        xtitle1 = " 편직부"

        xtitle = M_L_VAR.cLeftHeader1 & xtitle1 & xtitle3 & " " & all_gubun & xtitle2

        setData(vS1, xFIRST_COL, xFIRST_ROW, xtitle)

        Dim xtitle_year1 As String
        Dim xtitle_year2 As String

        ' The two year captions pair each year with the same period label, e.g. "2024년1분기" and
        ' "2025년1분기".
        xtitle_year1 = CInt(OBJYEAR.cboText.Text) - 1 & "년" & all_gubun
        xtitle_year2 = OBJYEAR.cboText.Text & "년" & all_gubun

        ' HEAD_ROW, HEAD_ROW1 and HEAD_ROW2 are used as column indexes here: the captions go to
        ' columns 3, 7 and 11 of row pROW - 2.
        setData(vS1, HEAD_ROW, pROW - 2, xtitle_year1)
        setData(vS1, HEAD_ROW1, pROW - 2, xtitle_year2)
        setData(vS1, HEAD_ROW2, pROW - 2, xtitle4)

        ''가운데 조정
        With vS1.Sheets(vS1.ActiveSheetIndex).Cells(xFIRST_ROW, xFIRST_COL)
            .HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
            .VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
            .Font = New Font("굴림", 10.5, CType(FontStyle.Bold + FontStyle.Underline, FontStyle))
        End With

        ' These settings change the shared TextCellType1 object, which DATA_SEARCH01 also assigns
        ' to the template row, so the wrap setting carries over to those cells as well.
        M_CTR.TextCellType1.ShrinkToFit = True
        M_CTR.TextCellType1.WordWrap = False
        vS1.Sheets(vS1.ActiveSheetIndex).Cells(xFIRST_ROW, xFIRST_COL).CellType = M_CTR.TextCellType1

        LEFT_HEADER_SET()
    End Sub
#End Region

#Region "--LEFT HEADER---------------------------------------------------------"
    Private Sub LEFT_HEADER_SET()
        ' xDATE has the form yyyy-MM, so Mid(xDATE, 6, 2) is the two-digit month; the string
        ' comparisons below work because the month list is zero-padded.
        Dim xDATE As String = OBJYEAR.cboText.Text & "-" & OBJMONTH.cboText.Text
        Dim sdate As String = ""
        Dim edate As String = ""

        If OBJGUBUN.SelectIndex = 1 Then
            sdate = xDATE & "-" & "01"
            ' Month mode takes the first day, adds a month and steps back one day. For example,
            ' 2024-02 gives 2024-02-01 to 2024-02-29.
            edate = Format(DateAdd("d", -1, DateAdd("m", 1, sdate)), "yyyy-MM-dd")
        ElseIf OBJGUBUN.SelectIndex = 2 Then

            ' Each quarter ends on the day before the next quarter's first day, e.g. month 05
            ' gives 2024-04-01 to 2024-06-30. The fourth quarter steps back from 1 January of the
            ' following year.
            If Mid(xDATE, 6, 2) >= "01" And Mid(xDATE, 6, 2) <= "03" Then
                sdate = Mid(xDATE, 1, 4) & "-" & "01-01"
                edate = Format(DateAdd("d", -1, Mid(xDATE, 1, 4) & "-" & "04-01"), "yyyy-MM-dd")

            ElseIf Mid(xDATE, 6, 2) >= "04" And Mid(xDATE, 6, 2) <= "06" Then
                sdate = Mid(xDATE, 1, 4) & "-" & "04-01"
                edate = Format(DateAdd("d", -1, Mid(xDATE, 1, 4) & "-" & "07-01"), "yyyy-MM-dd")

            ElseIf Mid(xDATE, 6, 2) >= "07" And Mid(xDATE, 6, 2) <= "09" Then
                sdate = Mid(xDATE, 1, 4) & "-" & "07-01"
                edate = Format(DateAdd("d", -1, Mid(xDATE, 1, 4) & "-" & "10-01"), "yyyy-MM-dd")

            ElseIf Mid(xDATE, 6, 2) >= "10" And Mid(xDATE, 6, 2) <= "12" Then
                sdate = Mid(xDATE, 1, 4) & "-" & "10-01"
                edate = Format(DateAdd("d", -1, DateAdd("yyyy", 1, Mid(xDATE, 1, 4) & "-" & "01-01")), "yyyy-MM-dd")
            End If
        ElseIf OBJGUBUN.SelectIndex = 3 Then

            ' Months 01-06 give the first half, ending on the day before 1 July; any other month
            ' gives the second half, ending on 31 December.
            If Mid(xDATE, 6, 2) >= "01" And Mid(xDATE, 6, 2) <= "06" Then

                sdate = Mid(xDATE, 1, 4) & "-" & "01-01"
                edate = Format(DateAdd("d", -1, Mid(xDATE, 1, 4) & "-" & "07-01"), "yyyy-MM-dd")
            Else

                sdate = Mid(xDATE, 1, 4) & "-" & "07-01"
                edate = Format(DateAdd("d", -1, DateAdd("yyyy", 1, Mid(xDATE, 1, 4) & "-" & "01-01")), "yyyy-MM-dd")
            End If
        ElseIf OBJGUBUN.SelectIndex = 4 Then

            sdate = Mid(xDATE, 1, 4) & "-" & "01-01"
            edate = Format(DateAdd("d", -1, DateAdd("yyyy", 1, Mid(xDATE, 1, 4) & "-" & "01-01")), "yyyy-MM-dd")


        End If


        ' Rows 0 to 14 of column 0 hold the condition block: site, period, creation time, author
        ' and fixed criterion labels. Rows 0-3 are rebuilt from current values on each call.
        setData(vS1, 0, 0, M_G_FILE.WORDCONV_LAN("사업장") & " :  " & M_L_VAR.cLeftHeader1 & " (" & M_L_VAR.cPRGTAG & ")")
        setData(vS1, 0, 1, M_G_FILE.WORDCONV_LAN("조회일") & " : " & M_G_CONV.DATE2STRINGDATE2(sdate) & " ~ " & M_G_CONV.DATE2STRINGDATE2(edate))
        setData(vS1, 0, 2, M_G_FILE.WORDCONV_LAN("작성일") & " : " & M_G_FILE.WORDCONV_LAN(M_G_DB.SQLServer_Now_Word()))
        ' The author line shows cADMIN instead of the user's name when Pub.SAN equals cPEACESAN.
        setData(vS1, 0, 3, M_G_FILE.WORDCONV_LAN("작성자") & " : " & IIf(M_L_VAR.Pub.SAN = M_L_VAR.cPEACESAN, M_L_VAR.cADMIN, M_L_VAR.Pub.NAM))

        setData(vS1, 0, 4, M_G_FILE.WORDCONV_LAN("기준①") & " : " & M_L_VAR.cSALES1)
        setData(vS1, 0, 5, M_G_FILE.WORDCONV_LAN("기준②") & " : " & M_L_VAR.cNATION3)
        setData(vS1, 0, 6, M_G_FILE.WORDCONV_LAN("기준③") & " : " & M_L_VAR.cJSEL4)
        setData(vS1, 0, 7, M_G_FILE.WORDCONV_LAN("기준④") & " : " & M_L_VAR.cOSEL3)

        setData(vS1, 0, 8, M_G_FILE.WORDCONV_LAN("구분①") & " : " & M_L_VAR.cPsel1)
        setData(vS1, 0, 9, M_G_FILE.WORDCONV_LAN("구분②") & " : " & M_L_VAR.cWSEL3)
        setData(vS1, 0, 10, M_G_FILE.WORDCONV_LAN("구분③") & " : " & M_L_VAR.cWCHK3)
        setData(vS1, 0, 11, M_G_FILE.WORDCONV_LAN("구분④") & " : " & M_L_VAR.cSCHK2)

        setData(vS1, 0, 12, M_G_FILE.WORDCONV_LAN("세부①") & " : " & M_L_VAR.cOCCUR3)
        setData(vS1, 0, 13, M_G_FILE.WORDCONV_LAN("세부②") & " : " & M_L_VAR.cDTL3)
        setData(vS1, 0, 14, M_G_FILE.WORDCONV_LAN("원산지") & " : 전체")

        vS1.ActiveSheet.Cells(0, 0, 14, 0).CellPadding.Top = 0
        vS1.ActiveSheet.Cells(0, 0, 14, 0).Font = New Font("굴림", 4)
        vS1.ActiveSheet.Cells(0, 0, 14, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        vS1.Sheets(vS1.ActiveSheetIndex).Cells(0, 0, 14, 0).ForeColor = Color.Black

        ' Rows 5, 7, 11 and 14 are shown in light grey, while the rest of the block stays black.
        vS1.Sheets(vS1.ActiveSheetIndex).Cells(5, 0).ForeColor = Color.LightGray
        vS1.Sheets(vS1.ActiveSheetIndex).Cells(7, 0).ForeColor = Color.LightGray
        vS1.Sheets(vS1.ActiveSheetIndex).Cells(11, 0).ForeColor = Color.LightGray
        vS1.Sheets(vS1.ActiveSheetIndex).Cells(14, 0).ForeColor = Color.LightGray

    End Sub
#End Region

#Region "--필수입력, 허용자리수 확인 함수---------------------------------------------------"
    Private Function DATA_CHECK() As Boolean
        Try

            Return True
        Catch ex As Exception
            MsgLogBox(ex)
            Return False
        End Try
    End Function
#End Region

#Region "--OBJGUBUN_SelectedIndexChanged 조회구분에 따른 몇 분기인지뜨게하기--------------------------"
    Private Sub OBJGUBUN_SelectedIndexChanged(sender As Object, e As EventArgs) Handles OBJGUBUN.SelectIndexChange

        ' Year mode fixes the month to "12" and locks the month box, so LEFT_HEADER_SET and the
        ' procedure always get the whole year.
        If OBJGUBUN.SelectIndex = 4 Then
            OBJMONTH.cboText.Text = "12"
            OBJMONTH.Enabled = False
        Else
            OBJMONTH.Enabled = True
        End If

        If xREPORT_NAME = "" Then
            MsgBoxEx("해당 레포트는 없습니다.")
            Exit Sub
        End If

        ' The layout is reopened and cleared on each period change, so results from an earlier
        ' search are removed before the headers are rebuilt for the new period.
        XML_SET()

        HEADER_SETTING()


    End Sub

#End Region

    Public Overrides Sub tlbMain_Click(btn As System.Windows.Forms.ToolStripSplitButton)
        Dim xTITLE As String = ""
        Dim iROW As Integer = vS1.ActiveSheet.ActiveRow.Index

        If btn.Equals(tsbMain1) Then '추가
        ElseIf btn.Equals(tsbMain2) Then '삭제
        ElseIf btn.Equals(tsbMain3) Then '임시저장 

        ElseIf btn.Equals(tsbMain5) Then '출력

            ' Page settings are written to the sheet's PrintInfo first, and PrintSheet then prints
            ' the active sheet using that PrintInfo.
            form_print_setting_VS1()
            vS1.PrintSheet(vS1.ActiveSheetIndex)

        End If
    End Sub

#Region "--XML 파일 읽기--------------------------------------------------------------------"
    Private Sub OpenSpreadFile(ByVal filename As String)
        Dim temp As String = filename

        Try
            ' Opening a layout replaces the sheets in vS1; errors are shown in a message box and
            ' are not rethrown, so XML_SET carries on with whatever sheet is present.
            vS1.Open(temp)
        Catch ex As Exception
            MsgBoxEx(ex.Message).ToString()
        End Try
    End Sub

    Private Sub XML_SET(Optional NonXML As String = "")

        Dim XML_DIR As String = ""
        Dim XML_FILE_NAME As String = ""

        ' An empty argument reloads the layout file and clears its data rows. Any other value,
        ' such as "1" from the sheet-change handler, skips the reload and only reapplies the shape
        ' image, fonts and position.
        If NonXML = "" Then
            ' If the REPORT_XML folder does not exist, the sub returns before any shape or font
            ' setup.
            If System.IO.Directory.Exists(Application.StartupPath & "\REPORT_XML\") = True Then
                XML_DIR = Application.StartupPath & "\REPORT_XML\"
                XML_FILE_NAME = XML_DIR & xREPORT_NAME

                If XML_FILE_NAME = "" Then
                    MsgBox("레포트가 없습니다.  확인 바랍니다.")
                    Exit Sub
                End If
                XML_FILE_NAME = XML_FILE_NAME & ".xml"
                OpenSpreadFile(XML_FILE_NAME)

                vS1.ActiveSheet.ClearRange(pROW, 0, 1, vS1.ActiveSheet.ColumnCount, True)
                vS1.ActiveSheet.ClearRange(pROW + 1, 0, vS1.ActiveSheet.RowCount, vS1.ActiveSheet.ColumnCount, False)
            Else
                Exit Sub
            End If
        End If

        vS1.TabStripInsertTab = False

        ' The shape named "rectangle1" gets SIGN.PNG from the application folder as its
        ' background. When the sheet has no such shape, the image and resize steps are skipped.
        If Not IsNothing(vS1.ActiveSheet.GetShape("rectangle1")) Then
            CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.ElementWindowless).BackgroundImage = New FarPoint.Win.Picture(Image.FromFile(Application.StartupPath & "/SIGN.PNG"))
            CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.ElementWindowless).BackgroundImage.Style = 1
        End If

        vS1.Sheets(vS1.ActiveSheetIndex).Cells(0, 0, 10, 0).Font = New Font("굴림", 4)

        If Not IsNothing(vS1.ActiveSheet.GetShape("rectangle1")) Then
            ' Fixed size and position for the same shape, set after the background so both changes
            ' apply to one object.
            CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Width = 276
            CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Height = 63
            CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Location = New Point(851, 26)
        End If

    End Sub
#End Region

#Region "인쇄설정 보고서 설정 관련"
    Private Sub form_print_setting_VS1()
        Try

            ' Printing settings come from the report record found by xREPORT_NAME; if the lookup
            ' returns False, the shared settings are left as they were.
            If Not T_REPORT.SEARCH_REPORT(True, " WHERE REPORT_NAME = '" & xREPORT_NAME & "' ") Then Return

            Dim smartPrintRules As New FarPoint.Win.Spread.SmartPrintRulesCollection()
            ' These smart-print rules are stored in pi, but UseSmartPrint is set to False further
            ' down.
            smartPrintRules.Add(New FarPoint.Win.Spread.ScaleRule(CType(0, FarPoint.Win.Spread.ResetOption), 1.0F, 0.1F, 0.01F))
            smartPrintRules.Add(New FarPoint.Win.Spread.BestFitColumnRule(CType(0, FarPoint.Win.Spread.ResetOption)))
            smartPrintRules.Add(New FarPoint.Win.Spread.LandscapeRule(CType(0, FarPoint.Win.Spread.ResetOption)))

            pi.SmartPrintRules = smartPrintRules
            With pi
                .ZoomFactor = 1
                .FirstPageNumber = 1
                .PrintType = CType(1, FarPoint.Win.Spread.PrintType)
                .PageOrder = CType(2, FarPoint.Win.Spread.PrintPageOrder)

                .BestFitCols = False
                .BestFitRows = False
                .PageStart = -1
                .PageEnd = -1

                .Preview = True
                .ShowBorder = False
                .ShowGrid = False
                .ShowColor = True
                .ShowShadows = True

                .ShowColumnHeader = CType(2, FarPoint.Win.Spread.PrintHeader)
                .ShowRowHeader = CType(2, FarPoint.Win.Spread.PrintHeader)
                .ShowColumnFooter = CType(0, FarPoint.Win.Spread.PrintHeader)
                .ShowColumnFooterEachPage = True
                .ShowTitle = CType(0, FarPoint.Win.Spread.PrintTitle)
                .ShowSubtitle = CType(0, FarPoint.Win.Spread.PrintTitle)

                ' ShowPrintDialog is set again to True near the end of this block; the later
                ' assignment is the one in effect.
                .ShowPrintDialog = False
                .UseMax = True
                .UseSmartPrint = False
                .Opacity = 255
                .PrintNotes = CType(0, FarPoint.Win.Spread.PrintNotes)
                .PrintShapes = True

                '보고서마다 다르게...
                .RepeatColStart = -1
                .RepeatColEnd = -1
                .RepeatRowStart = 0
                .SmartPrintPagesTall = 100
                .SmartPrintPagesWide = 1
                .HeaderHeight = -1
                .FooterHeight = 10

                .PrintToPdf = False

                .PdfWriteMode = CType(0, FarPoint.Win.Spread.PdfWriteMode)
                .PdfWriteTo = CType(0, FarPoint.Win.Spread.PdfWriteTo)


                '보고서마다 설정파일에서 읽어올 것.
                .Margin.Top = T_REPORT.D_REPORT.MARGIN_TOP
                .Margin.Bottom = T_REPORT.D_REPORT.MARGIN_BOTTON
                .RepeatRowEnd = T_REPORT.D_REPORT.REPEATROWEND
                .Orientation = T_REPORT.D_REPORT.ORIENTATION
                .Centering = T_REPORT.D_REPORT.CENTERING

                .Margin.Right = 15
                .Margin.Left = 15

                ' Spread header codes: a right-aligned footer in 7-point type showing "Page No :"
                ' followed by the page number.
                .Footer = "/r /fz""7"" Page No : /p"

                .ShowPrintDialog = True
            End With
            vS1.Sheets(vS1.ActiveSheetIndex).PrintInfo = pi
        Catch ex As Exception
            MsgLogBox(ex)
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Counts clicks on the menu entry; its parity decides whether the panel is hidden or shown.
    ''' </summary>
    Dim clickCount As Integer = 0
    Public Overrides Sub cmsMenu_Click(sender As Object, e As EventArgs)
        Dim ss As String = M_L_CTRL.CMS_CHK(sender)

        Select Case ss
            Case "CALVENEX 검색조건"
                clickCount += 1
                ' Odd counts hide the panel and even counts show it, so the first click hides it
                ' and the next one brings it back.
                If clickCount Mod 2 = 1 Then
                    CALVENEX_PANEL.Visible = False
                Else
                    CALVENEX_PANEL.Visible = True
                End If
        End Select
    End Sub
End Class
