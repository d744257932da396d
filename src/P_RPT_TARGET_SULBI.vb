' Builds a printable sales-order comparison report in a FarPoint Spread sheet. A template XML file
' is loaded into the sheet, a stored procedure is queried with the chosen year, month, period,
' comparison kind and quantity/amount choice, and each result row is written below the template's
' header rows, with formatting picked from the header text. The period and quantity/amount
' selectors choose the template file, the header row count pROW and the rows per printed page, so
' OBJGUBUN_SelectedIndexChanged must have set these before a search. After the data, BOX_MAKE pads
' the last page with a remarks box, and HEADER_SETTING rewrites the title and the left-side header
' block. The print button applies page settings from a stored report record before printing.
Imports System.IO
Imports System.Data.SqlClient
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports CrystalDecisions.CrystalReports.Engine
Imports FarPoint.Win.Spread.CellType

Public Class P_RPT_TARGET_SULBI
	Inherits B_PFP1
	Dim Dsu01 As Integer
	''' <summary>
	''' Print settings object filled by form_print_setting_VS1 and then assigned to the active
	''' sheet's PrintInfo.
	''' </summary>
	Dim pi As New PrintInfo
	Private xREPORT_NAME As String = ""
	''' <summary>
	''' Number of template header rows. Data starts at this row index, and row pROW doubles as the
	''' formatting template for every data row. It is 19 for the yearly layouts and 20 otherwise.
	''' </summary>
	Dim pROW As Object = 20
	Dim NUMCOL As Integer = 0
	''' <summary>
	''' Height applied to every data row and to every remarks-box row.
	''' </summary>
	Dim rHEIGHT As Object = 10
	Dim dsT As DataTable
	Dim COL() As Integer = {}
	Dim mCOL_TEXT() As String = {}
	Dim tCallProcedure As String = ""
	Dim title As String = ""
	''' <summary>
	''' Rows per printed page. It drives the page-block marking in DATA_SEARCH01 and the padding in
	''' BOX_MAKE, and it is switched together with pROW in OBJGUBUN_SelectedIndexChanged.
	''' </summary>
	Dim PAGE_MAX_ROW As Integer = 58
	''' <summary>
	''' Counts clicks on the context-menu entry, so its parity decides whether FlowLayoutPanel2 is
	''' shown.
	''' </summary>
	Dim clickCount As Integer = 0


#Region "컨트롤 상태 설정 Overrides"
	Private Sub P_RPT_TARGET_SULBI_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
		Me.Text = Me.Text & " [" & Me.Name & "]"

		tCallProcedure = "USP_RPT_PRODUCTION_EQUIPMENT_UTILIZATION_RATE_VER2"
		xREPORT_NAME = "F_RPT_PROCESS_SALES_ORDER"

		' The form caption decides which comparison kind GUBUN2 starts on, so one form serves
		' several menu entries. If no phrase matches, GUBUN2 keeps its designer default.
		If InStr(Me.Text, "설비대비 목표수주") <> 0 Then
			GUBUN2.SelectIndex = 1
		ElseIf InStr(Me.Text, "설비대비 오더수주") <> 0 Then
			GUBUN2.SelectIndex = 2
		ElseIf InStr(Me.Text, "목표대비 오더수주") <> 0 Then
			GUBUN2.SelectIndex = 3
		ElseIf InStr(Me.Text, "전년대비 오더수주") <> 0 Then
			GUBUN2.SelectIndex = 4
		End If

		XML_SET()
		FORM_INIT()
		DATA_INIT()
	End Sub
	Private Sub FORM_INIT()
		Dim xTlsEnable() As Boolean = {True, True, True, True, True}
		' Only the fifth toolbar button is visible, and tlbMain_Click treats it as print.
		Dim xTlsVisable() As Boolean = {False, False, False, False, True}
		Call M_L_CTRL.TLS_SET(tlsMain, xTlsEnable, xTlsVisable, Nothing)

		Call grpCondHide(vS1)

		OBJPSEL.Data = WORDCONV_LAN(cPSEL_DTAIL1) & ";" & WORDCONV_LAN(cPSEL_DTAIL2)
		OBJPSEL(0) = True
	End Sub

	Private Sub DATA_INIT()
		Call M_L_APP.JDATE_SET()

		CType(TextCellType1, CellType.EditBaseCellType).ShrinkToFit = True

		' Takes the year from the first four characters of the server date. The year list always
		' starts at 2024, so if the server year were earlier the list would be empty.
		Dim Y As Integer = CInt(Mid(SQLServer_Date(), 1, 4))
		For J As Integer = 2024 To Y
			Dim YY As Integer = J
			OBJYEAR.cboText.Items.Add(CStr(YY))
		Next

		Dim i As Integer
		For i = 1 To 12
			OBJMONTH.cboText.Items.Add(Format(i, "00"))
		Next

		' Defaults the selectors to the server's current year and month, read as characters 1–4
		' and 5–6 of the same date string.
		OBJYEAR.cboText.Text = Mid(SQLServer_Date(), 1, 4)
		OBJMONTH.cboText.Text = Mid(SQLServer_Date(), 5, 2)

		HEADER_SETTING()
	End Sub

	Private Sub btnSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSearch.Click
		' Wipes only the values on the template row, keeping its formatting for reuse, then
		' removes everything after it and cuts the sheet back to pROW + 1 rows. This way each
		' search starts from the bare template.
		vS1.ActiveSheet.ClearRange(CInt(pROW), 0, 1, vS1.ActiveSheet.ColumnCount, True)
		vS1.ActiveSheet.ClearRange(CInt(pROW + 1), 0, vS1.ActiveSheet.RowCount, vS1.ActiveSheet.ColumnCount, False)
		vS1.ActiveSheet.RowCount = pROW + 1

		If DATA_CHECK() = False Then Exit Sub
		DATA_SEARCH01()
		HEADER_SETTING()
	End Sub

	Private Sub OBJbtn_btnTitleClick(ByVal sender As Object, ByVal e As EventArgs)

	End Sub

	Private Sub OBJbtn_txtTextKeyDown(ByVal sender As Object, ByVal e As EventArgs)

	End Sub

	Private Sub vS1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
		Dim ROW = vS1.ActiveSheet.ActiveRow.Index

		Call M_L_CTRL.TLS_SET(tlsMain, Nothing, {False, False, True, False, True}, Nothing)

	End Sub

	Private Sub vS1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
		Call M_L_CTRL.TLS_SET(tlsMain, Nothing, {False, False, False, False, True}, Nothing)
	End Sub

	Private Sub vS1_ActiveSheetChanged(sender As Object, e As EventArgs) Handles vS1.ActiveSheetChanged
		' A non-empty argument makes XML_SET skip reloading the template file. Switching sheets
		' therefore only reapplies the shape and label settings.
		XML_SET("1")
	End Sub
	Private Sub grpCond_Click(sender As Object, e As MouseEventArgs) Handles grpCond.MouseDown
		' Only for the user whose Pub.SAN equals cPEACESAN: a right click on the condition group
		' opens a menu with the entry handled in cmsMenu_Click.
		If Pub.SAN = cPEACESAN AndAlso e.Button = MouseButtons.Right Then
			Call CMS_SET(cmsMain, grpCond, {"CALVENEX 검색조건"})
		End If
	End Sub

#End Region

#Region "자료 검색"
	''' <summary>
	''' Fills the sheet from the stored procedure result. Sheet column c takes result column SEL_COL
	''' + c, so the columns after "SEL" must line up with the template's sheet columns. Column 0
	''' holds a running group number. Returns False on no data or on an exception.
	''' </summary>
	Private Function DATA_SEARCH01() As Boolean
		Dim BKEY1 As String
		Try
			Dim DR As DataRow = Nothing
			Dim i As Integer = 0
			Dim NUM_ROW As Integer = 1
			Dim ColCnt As Integer = 0
			Dim SEL_COL As Integer = 0

			Dim ROW As Integer = 0
			Dim ROWCNT As Integer = 0
			Dim NEXT_PAGE_CHK As Integer = 0
			Dim NEXT_ROW As Integer = pROW

			Dim PSEL As String = "0"
			Dim WSEL As String = "0"
			Dim JSEL2 As String = "0"

			' The two OBJPSEL check states go to the procedure as "1"/"0" flags, in the same order
			' as the two labels set in FORM_INIT.
			If OBJPSEL(0) = True Then PSEL = "1" Else PSEL = "0"
			If OBJPSEL(1) = True Then WSEL = "1" Else WSEL = "0"

			' Parameter order matters to the procedure. GUBUN2 is passed as its index plus one,
			' while OBJGUBUN and OBJQTYAMT go as raw indexes. "전체" and "3" are fixed arguments.
			DS01 = PrcDS(tCallProcedure, cn, Mid(OBJYEAR.cboText.Text, 1, 4),
						 Mid(OBJMONTH.cboText.Text, 1, 2), "전체", "3", PSEL, WSEL, JSEL2,
						 OBJGUBUN.SelectIndex,
						 GUBUN2.SelectIndex + 1,
						 OBJQTYAMT.SelectIndex
						 )

			' With no rows, it hides the progress UI, shows the message and refreshes the header,
			' leaving the template cleared by the caller.
			If DS01.Tables(0).Rows.Count = 0 Then
				ProgressBar1.Visible = False
				Me.PanelP11.Visible = False
				Call SPR_END(vS1)
				MsgBoxEx("[조건]을 만족하는 [자료]가 없습니다.", 0, Nothing, Nothing, Nothing, "", "", "")
				Call HEADER_SETTING()
				Return False
			End If

			Dsu01 = DS01.Tables(0).Rows.Count + 1

			vS1.Visible = False
			vS1.Enabled = True

			vS1.SuspendLayout()

			ProgressBar1.Maximum = DS01.Tables(0).Rows.Count + 1

			ROW = pROW
			' Row pROW is the template row. Its values are cleared and its background set to
			' white, so the rows copied from it below start blank and white.
			vS1.ActiveSheet.ClearRange(ROW, 0, 1, vS1.ActiveSheet.ColumnCount, True)
			vS1.Sheets(vS1.ActiveSheetIndex).Cells(ROW, 0, ROW, vS1.ActiveSheet.ColumnCount - 1).BackColor = Color.FromArgb(255, 255, 255)

			vS1.ActiveSheet.Cells(pROW, 0, pROW, vS1.ActiveSheet.ColumnCount - 1).CellType = TextCellType1

			SEL_COL = DS01.Tables(0).Columns.IndexOf("SEL")

			' Column 0 merges equal neighbours freely. Column 1 merges only within the spans of
			' column 0, so equal names in different groups stay separate.
			vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(0, FarPoint.Win.Spread.Model.MergePolicy.Always)
			vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(1, FarPoint.Win.Spread.Model.MergePolicy.Restricted)

			' Only the yearly layout has the extra merged block. Its position depends on the
			' template: columns 16–18 for amount (index 1), columns 29–31 otherwise.
			If OBJGUBUN.SelectIndex = 4 Then
				If OBJQTYAMT.SelectIndex = 1 Then
					vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(16, FarPoint.Win.Spread.Model.MergePolicy.Always)
					vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(17, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
					vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(18, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
				Else
					vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(29, FarPoint.Win.Spread.Model.MergePolicy.Always)
					vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(30, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
					vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(31, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
				End If
			End If
			vS1.ActiveSheet.Cells(pROW, 0, pROW, vS1.ActiveSheet.ColumnCount - 1).CellType = TextCellType1
			vS1.ActiveSheet.Cells(pROW, 0, pROW, vS1.ActiveSheet.ColumnCount - 1).Font = New Font("굴림", 5.5!)

			For Each DR In DS01.Tables(0).Rows

				If ProgressBar1.Maximum > ROW Then ProgressBar1.Value = ROW + 1

				' The first data row reuses the template row itself. Later rows are inserted after
				' it.
				If ROW = pROW Then Call setData(vS1, 0, ROW, NUM_ROW, "", False)

				' The group number goes up when the key column right after "SEL" changes on a row
				' whose SEL is 1. Rows with another SEL value, such as total rows, keep the
				' current number.
				If ROW > pROW And BKEY1 <> Trim(DR(SEL_COL + 1)) And DR("SEL") = 1 Then
					NUM_ROW += 1
				End If

				If ROW > pROW Then
					' Each new row is inserted, copies the template row's formatting and cell
					' types, and has its values cleared. It then gets the current group number.
					vS1.ActiveSheet.AddRows(ROW, 1)
					vS1.ActiveSheet.SetRowHeight(ROW, rHEIGHT)
					vS1.ActiveSheet.CopyRange(pROW, 0, ROW, 0, 1, vS1.ActiveSheet.ColumnCount, False)
					vS1.ActiveSheet.ClearRange(ROW, 0, 1, vS1.ActiveSheet.ColumnCount, True)
					Call setData(vS1, 0, ROW, NUM_ROW, "", False)
				End If

				For ColCnt = 1 To vS1.ActiveSheet.ColumnCount - 1
					' Blank values are written as a single space, not left empty.
					If Trim(DR(ColCnt + SEL_COL)) = "" Then
						Call setData(vS1, ColCnt, ROW, " ", "", False)
					Else
						If IsNumeric(DR(ColCnt + SEL_COL)) Then
							' Numeric values are written only when the header cell just above the
							' data is not white-texted. In white-headed columns, numeric results
							' are left blank, while text results are still written.
							If vS1.Sheets(vS1.ActiveSheetIndex).Cells(pROW - 1, ColCnt).ForeColor <> Color.White Then '전년대비 일 때
								If DR(ColCnt + SEL_COL) < 0 Then
									' The kind of a column is read from the four header rows above
									' the data. "비율" selects the percent branch, "단가" writes the
									' value unformatted, and anything else is formatted as
									' "#,##0". Negative values turn red in every kind of column.
									If InStr(getData(vS1, ColCnt, pROW - 1), "비율") >= 1 Or
									   InStr(getData(vS1, ColCnt, pROW - 2), "비율") >= 1 Or
									   InStr(getData(vS1, ColCnt, pROW - 3), "비율") >= 1 Or
									   InStr(getData(vS1, ColCnt, pROW - 4), "비율") >= 1 Then
										Call setData(vS1, ColCnt, ROW, DR(ColCnt + SEL_COL) + "%", "", False)
									ElseIf InStr(getData(vS1, ColCnt, pROW - 1), "단가") >= 1 Or
										   InStr(getData(vS1, ColCnt, pROW - 2), "단가") >= 1 Or
										   InStr(getData(vS1, ColCnt, pROW - 3), "단가") >= 1 Or
											InStr(getData(vS1, ColCnt, pROW - 4), "단가") >= 1 Then
										Call setData(vS1, ColCnt, ROW, DR(ColCnt + SEL_COL), "", False)
									Else
										Call setData(vS1, ColCnt, ROW, Trim(Format(CDec(DR(ColCnt + SEL_COL)), "#,##0")), "", False)
									End If
									vS1.Sheets(vS1.ActiveSheetIndex).Cells(ROW, ColCnt, ROW, ColCnt).ForeColor = Color.Red
								ElseIf DR(ColCnt + SEL_COL) > 0 And (InStr(getData(vS1, ColCnt, pROW - 1), "차이") >= 1 Or
																	InStr(getData(vS1, ColCnt, pROW - 2), "차이") >= 1 Or
																	InStr(getData(vS1, ColCnt, pROW - 3), "차이") >= 1 Or
																	InStr(getData(vS1, ColCnt, pROW - 4), "차이") >= 1) Then
									If InStr(getData(vS1, ColCnt, pROW - 1), "비율") >= 1 Or
									   InStr(getData(vS1, ColCnt, pROW - 2), "비율") >= 1 Or
									   InStr(getData(vS1, ColCnt, pROW - 3), "비율") >= 1 Or
									   InStr(getData(vS1, ColCnt, pROW - 4), "비율") >= 1 Then
										Call setData(vS1, ColCnt, ROW, "+" + DR(ColCnt + SEL_COL) + "%", "", False)
									ElseIf InStr(getData(vS1, ColCnt, pROW - 1), "단가") >= 1 Or
											InStr(getData(vS1, ColCnt, pROW - 2), "단가") >= 1 Or
											InStr(getData(vS1, ColCnt, pROW - 3), "단가") >= 1 Or
											InStr(getData(vS1, ColCnt, pROW - 4), "단가") >= 1 Then
										Call setData(vS1, ColCnt, ROW, "+" + DR(ColCnt + SEL_COL), "", False)
									Else
										Call setData(vS1, ColCnt, ROW, "+" + Trim(Format(CDec(DR(ColCnt + SEL_COL)), "#,##0")), "", False)
									End If
									vS1.Sheets(vS1.ActiveSheetIndex).Cells(ROW, ColCnt, ROW, ColCnt).ForeColor = Color.Blue
								Else
									If InStr(getData(vS1, ColCnt, pROW - 1), "비율") >= 1 Or
										   InStr(getData(vS1, ColCnt, pROW - 2), "비율") >= 1 Or
										   InStr(getData(vS1, ColCnt, pROW - 3), "비율") >= 1 Or
										   InStr(getData(vS1, ColCnt, pROW - 4), "비율") >= 1 Then
										Call setData(vS1, ColCnt, ROW, DR(ColCnt + SEL_COL) + "%", "", False)
									ElseIf InStr(getData(vS1, ColCnt, pROW - 1), "단가") >= 1 Or
									   InStr(getData(vS1, ColCnt, pROW - 2), "단가") >= 1 Or
									   InStr(getData(vS1, ColCnt, pROW - 3), "단가") >= 1 Or
										   InStr(getData(vS1, ColCnt, pROW - 4), "단가") >= 1 Then
										Call setData(vS1, ColCnt, ROW, DR(ColCnt + SEL_COL), "", False)
									Else
										Call setData(vS1, ColCnt, ROW, Trim(Format(CDec(DR(ColCnt + SEL_COL)), "#,##0")), "", False)
									End If
									vS1.Sheets(vS1.ActiveSheetIndex).Cells(ROW, ColCnt, ROW, ColCnt).ForeColor = Color.Black
								End If
							End If
						Else
							Call setData(vS1, ColCnt, ROW, Trim(DR(ColCnt + SEL_COL)), "", False)
						End If
					End If
				Next

				' SEL 6 marks a subtotal row and SEL 8 a grand total. Each gets its own background
				' colour, column 0 is overwritten with spaces so it does not merge into the group
				' above, and column 1 gets the label.
				If Trim(DR("SEL")) = "6" Then
					vS1.Sheets(vS1.ActiveSheetIndex).Cells(ROW, 0, ROW, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT2
					vS1.Sheets(vS1.ActiveSheetIndex).Cells(ROW, 0, ROW, 0).HorizontalAlignment = CellHorizontalAlignment.Center
					Call setData(vS1, 0, ROW, "  ", "", False)
					Call setData(vS1, 1, ROW, "부서계", "", False)
				ElseIf Trim(DR("SEL")) = "8" Then
					vS1.Sheets(vS1.ActiveSheetIndex).Cells(ROW, 0, ROW, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT3
					vS1.Sheets(vS1.ActiveSheetIndex).Cells(ROW, 0, ROW, 0).HorizontalAlignment = CellHorizontalAlignment.Center
					' The subtotal and grand-total rows use different space counts, so under
					' column 0's Always merge the two kinds do not merge with each other.
					Call setData(vS1, 0, ROW, "       ", "", False)
					Call setData(vS1, 1, ROW, "전체합계", "", False)
				End If

				BKEY1 = Trim(DR(SEL_COL + 1))

				' Marks the end of each printed page. For example, with pROW 20 and PAGE_MAX_ROW
				' 58, row 77 gives (77 − 20 + 1) mod 58 = 0, so rows 20–77 form the first block.
				If ROW > pROW And ((ROW - pROW) + 1) Mod PAGE_MAX_ROW = 0 Then
					Dim xSpace As String = ""
					' Even-numbered page blocks get a trailing space in column 0. Values at a page
					' boundary then differ in text, so the Always merge on column 0 cannot join a
					' group across two printed pages.
					If NEXT_PAGE_CHK Mod 2 = 0 Then
						xSpace = " "
						For index = NEXT_ROW To ROW
							Call setData(vS1, 0, index, getData(vS1, 0, index) & xSpace, "", False)
						Next
					Else
						For index = NEXT_ROW To ROW
							Call setData(vS1, 0, index, getData(vS1, 0, index), "", False)
						Next
					End If
					NEXT_ROW = ROW + 1
					NEXT_PAGE_CHK += 1
				End If

				ROW += 1
			Next

			' Applies the same alternating mark to the last, partial page block, which ends at ROW
			' − 1 because ROW has already moved past the last data row.
			If ROW > pROW Then
				Dim xSpace As String = ""
				If NEXT_PAGE_CHK Mod 2 = 0 Then
					xSpace = " "
					For index = NEXT_ROW To ROW - 1
						Call setData(vS1, 0, index, getData(vS1, 0, index) & xSpace, "", False)
					Next
				Else
					For index = NEXT_ROW To ROW - 1
						Call setData(vS1, 0, index, getData(vS1, 0, index), "", False)
					Next
				End If
				NEXT_ROW = ROW + 1
				NEXT_PAGE_CHK += 1
			End If

			' ROW now points just below the data. The result row count lets BOX_MAKE pad to the
			' next page boundary.
			Call BOX_MAKE(ROW, DS01.Tables(0).Rows.Count)

			' Row heights are reset from the first data row to the new end of the sheet, so the
			' remarks-box rows match the data rows.
			For ROW = pROW To vS1.ActiveSheet.RowCount - 1
				vS1.ActiveSheet.SetRowHeight(ROW, rHEIGHT)
			Next

			Call HEADER_SETTING()

			ProgressBar1.Visible = False
			PanelP11.Visible = False

			vS1.ResumeLayout(True)
			vS1.Enabled = True
			vS1.Visible = True

			Call SPR_END(vS1)

			Return True

		Catch ex As Exception
			vS1.ResumeLayout(True)
			vS1.Visible = True
			MsgLogBox(ex)
			Return False
		End Try
	End Function

	''' <summary>
	''' Finds the title cell as the first non-blank cell in rows 4 to pROW − 4, scanning columns 1
	''' to ColumnCount − 2. It then overwrites that cell with a title built from the selectors and
	''' calls LEFT_HEADER_SET. None of the optional parameters are read.
	''' </summary>
	Private Sub HEADER_SETTING(Optional xTITLE As String = "", Optional FLAG As Integer = 0, Optional H_FLAG() As Integer = Nothing)

		Dim RTN As String
		Dim total_title As String
		Dim row As Integer = 0
		Dim colum As Integer = 0
		Dim month_kind As String = ""
		Dim sheet_kind As String = ""
		Dim unit_kind As String = ""

		Dim START_ROW As Integer = 0
		Dim START_COL As Integer = 0

		'TITLE

		For row = 4 To pROW - 4

			For colum = 1 To vS1.ActiveSheet.ColumnCount - 2

				If Trim(getData(vS1, colum, row)) <> "" Then
					START_COL = colum
					START_ROW = row
					Exit For
				End If
			Next

			If Trim(getData(vS1, colum, row)) <> "" Then Exit For
		Next


		If GUBUN2.SelectIndex = 1 Then

			sheet_kind = "영업 설비대비 목표수주 현황"

		ElseIf GUBUN2.SelectIndex = 2 Then

			sheet_kind = "영업 설비대비 오더수주 현황"

		ElseIf GUBUN2.SelectIndex = 3 Then

			sheet_kind = "영업 목표대비 오더수주 현황"

		ElseIf GUBUN2.SelectIndex = 4 Then

			sheet_kind = "영업 전년대비 오더수주 현황"

		End If

		' OBJGUBUN picks the period wording. Index 1 gives the month without its leading zero
		' ("05" becomes "5월"), 2 gives the quarter of the month, 3 the half-year, and 4 adds no
		' period text.
		If OBJGUBUN.SelectIndex = 1 Then
			month_kind = CInt(OBJMONTH.cboText.Text) & "월"
		ElseIf OBJGUBUN.SelectIndex = 2 Then
			If OBJMONTH.cboText.Text = "01" Or OBJMONTH.cboText.Text = "02" Or OBJMONTH.cboText.Text = "03" Then
				month_kind = "1분기"
			ElseIf OBJMONTH.cboText.Text = "04" Or OBJMONTH.cboText.Text = "05" Or OBJMONTH.cboText.Text = "06" Then
				month_kind = "2분기"
			ElseIf OBJMONTH.cboText.Text = "07" Or OBJMONTH.cboText.Text = "08" Or OBJMONTH.cboText.Text = "09" Then
				month_kind = "3분기"
			ElseIf OBJMONTH.cboText.Text = "10" Or OBJMONTH.cboText.Text = "11" Or OBJMONTH.cboText.Text = "12" Then
				month_kind = "4분기"
			End If
		ElseIf OBJGUBUN.SelectIndex = 3 Then
			If OBJMONTH.cboText.Text = "01" Or OBJMONTH.cboText.Text = "02" Or OBJMONTH.cboText.Text = "03" Or OBJMONTH.cboText.Text = "04" Or OBJMONTH.cboText.Text = "05" Or OBJMONTH.cboText.Text = "06" Then
				month_kind = "상반기"
			Else
				month_kind = "하반기"
			End If
		End If


		If OBJGUBUN.SelectIndex = 4 Then
			If OBJQTYAMT.SelectIndex = 1 Then
				unit_kind = "(금액)"
			Else
				unit_kind = "(수량)"
			End If
		End If

		If month_kind <> "" Then
			month_kind = " " & month_kind
		End If

		If sheet_kind <> "" Then
			sheet_kind = " " & sheet_kind
		End If

		If unit_kind <> "" Then
			unit_kind = " " & unit_kind
		End If

		' When both OBJPSEL options are checked, the second label comes first, joined by a dot, as
		' cPSEL_DTAIL2 & "." & cPSEL_DTAIL1.
		If OBJPSEL(1) = True Then
			If total_title = "" Then
				total_title += cPSEL_DTAIL2
			Else
				total_title += "." & cPSEL_DTAIL2
			End If
		End If

		If OBJPSEL(0) = True Then
			If total_title = "" Then
				total_title += cPSEL_DTAIL1
			Else
				total_title += "." & cPSEL_DTAIL1
			End If
		End If


		' Each optional part already carries its own leading space, so parts left empty add no
		' double spaces.
		total_title = total_title & " 편직부 " & OBJYEAR.cboText.Text & "년" & month_kind & sheet_kind & unit_kind

		Call setData(vS1, START_COL, START_ROW, total_title, "", False)
		vS1.Sheets(vS1.ActiveSheetIndex).Cells(START_ROW, START_COL).HorizontalAlignment = CellHorizontalAlignment.Center
		vS1.Sheets(vS1.ActiveSheetIndex).Cells(START_ROW, START_COL).VerticalAlignment = CellVerticalAlignment.Bottom
		vS1.Sheets(vS1.ActiveSheetIndex).Cells(START_ROW, START_COL).Font = New Font("굴림", 10.5!, FontStyle.Bold Or FontStyle.Underline)

		CType(TextCellType1, CellType.EditBaseCellType).ShrinkToFit = True
		CType(TextCellType1, CellType.EditBaseCellType).WordWrap = False

		vS1.Sheets(vS1.ActiveSheetIndex).Cells(START_ROW, START_COL).CellType = TextCellType1
		Call LEFT_HEADER_SET()
	End Sub
	Private Sub LEFT_HEADER_SET()
		' Builds the "YYYY-MM" date string, whose characters 6–7 are the month that the period
		' branches below compare as text.
		Dim xDATE_STR As String = OBJYEAR.cboText.Text + "-" + OBJMONTH.cboText.Text
		Dim xDATE_STR1 As String = ""
		Dim xDATE_STR2 As String = ""

		If OBJGUBUN.SelectIndex = 1 Then
			xDATE_STR1 = xDATE_STR & "-01"
			' Month period: from the first of the month to one day before the first of the next
			' month. This handles month lengths and leap years.
			xDATE_STR2 = Format(DateAdd("d", -1, DateAdd("m", 1, xDATE_STR1)), "yyyy-MM-dd")
		ElseIf OBJGUBUN.SelectIndex = 2 Then
			If Mid(xDATE_STR, 6, 2) >= "01" And Mid(xDATE_STR, 6, 2) <= "03" Then
				xDATE_STR1 = Mid(xDATE_STR, 1, 4) + "-01-01"
				xDATE_STR2 = Format(DateAdd("d", -1, (Mid(xDATE_STR, 1, 4) + "-04-01")), "yyyy-MM-dd")
			ElseIf Mid(xDATE_STR, 6, 2) >= "04" And Mid(xDATE_STR, 6, 2) <= "06" Then
				xDATE_STR1 = Mid(xDATE_STR, 1, 4) + "-04-01"
				xDATE_STR2 = Format(DateAdd("d", -1, (Mid(xDATE_STR, 1, 4) + "-07-01")), "yyyy-MM-dd")
			ElseIf Mid(xDATE_STR, 6, 2) >= "07" And Mid(xDATE_STR, 6, 2) <= "09" Then
				xDATE_STR1 = Mid(xDATE_STR, 1, 4) + "-07-01"
				xDATE_STR2 = Format(DateAdd("d", -1, (Mid(xDATE_STR, 1, 4) + "-10-01")), "yyyy-MM-dd")
			ElseIf Mid(xDATE_STR, 6, 2) >= "10" And Mid(xDATE_STR, 6, 2) <= "12" Then
				xDATE_STR1 = Mid(xDATE_STR, 1, 4) + "-10-01"
				' Fourth quarter: the end is one day before 1 January of the following year. With
				' month "11", the range runs from Y-10-01 to Y-12-31.
				xDATE_STR2 = Format(DateAdd("d", -1, DateAdd("yyyy", 1, (Mid(xDATE_STR, 1, 4) + "-01-01"))), "yyyy-MM-dd")
			End If
		ElseIf OBJGUBUN.SelectIndex = 3 Then
			If Mid(xDATE_STR, 6, 2) >= "01" And Mid(xDATE_STR, 6, 2) <= "06" Then
				xDATE_STR1 = Mid(xDATE_STR, 1, 4) & "-01-01"
				xDATE_STR2 = Format(DateAdd("d", -1, (Mid(xDATE_STR, 1, 4) & "-07-01")), "yyyy-MM-dd")
			Else
				xDATE_STR1 = Mid(xDATE_STR, 1, 4) & "-07-01"
				xDATE_STR2 = Format(DateAdd("d", -1, DateAdd("yyyy", 1, Mid(xDATE_STR, 1, 4) & "-01-01")), "yyyy-MM-dd")
			End If
		ElseIf OBJGUBUN.SelectIndex = 4 Then
			' Yearly period always covers the whole selected year, which matches OBJMONTH being
			' fixed to "12" in this mode.
			xDATE_STR1 = Mid(xDATE_STR, 1, 4) & "-01-01"
			xDATE_STR2 = Format(DateAdd("d", -1, DateAdd("yyyy", 1, Mid(xDATE_STR, 1, 4) & "-01-01")), "yyyy-MM-dd")
		End If

		Call setData(vS1, 0, 0, WORDCONV_LAN("사업장") & " :  " & cLeftHeader1 & " (" & cPRGTAG & ")", "", False)
		Call setData(vS1, 0, 1, WORDCONV_LAN("조회일") & " : " & DATE2STRINGDATE2(xDATE_STR1, "") & " ~ " & DATE2STRINGDATE2(xDATE_STR2, ""), "", False)
		Call setData(vS1, 0, 2, WORDCONV_LAN("작성일") & " : " & WORDCONV_LAN(SQLServer_Now_Word()), "", False)
		' The writer is shown as cADMIN for the user matching cPEACESAN, and as the user's own
		' name otherwise.
		Call setData(vS1, 0, 3, WORDCONV_LAN("작성자") & " : " & IIf(Pub.SAN = cPEACESAN, cADMIN, Pub.NAM), "", False)

		Call setData(vS1, 0, 4, WORDCONV_LAN("기준①") & " : " & cSALES1, "", False)
		Call setData(vS1, 0, 5, WORDCONV_LAN("기준②") & " : " & cNATION3, "", False)
		Call setData(vS1, 0, 6, WORDCONV_LAN("기준③") & " : " & cJSEL4, "", False)
		Call setData(vS1, 0, 7, WORDCONV_LAN("기준④") & " : " & cOSEL3, "", False)

		Call setData(vS1, 0, 8, WORDCONV_LAN("구분①") & " : " & cPsel1, "", False)
		Call setData(vS1, 0, 9, WORDCONV_LAN("구분②") & " : " & cWSEL3, "", False)
		Call setData(vS1, 0, 10, WORDCONV_LAN("구분③") & " : " & cWCHK3, "", False)
		Call setData(vS1, 0, 11, WORDCONV_LAN("구분④") & " : " & cSCHK2, "", False)

		Call setData(vS1, 0, 12, WORDCONV_LAN("세부①") & " : " & cOCCUR3, "", False)
		Call setData(vS1, 0, 13, WORDCONV_LAN("세부②") & " : " & cDTL3, "", False)

		Call setData(vS1, 0, 14, WORDCONV_LAN("원산지") & " : " & "전체", "", False)

		' Rows 0–14 of column 0 form the small left header block. Rows 5, 7, 11 and 14 are then
		' greyed out.
		vS1.ActiveSheet.Cells(0, 0, 14, 0).CellPadding.Top = 0

		vS1.ActiveSheet.Cells(0, 0, 14, 0).Font = New Font("굴림", 4) ' left
		vS1.ActiveSheet.Cells(0, 0, 14, 0).HorizontalAlignment = CellHorizontalAlignment.Left

		vS1.Sheets(vS1.ActiveSheetIndex).Cells(0, 0, 14, 0).ForeColor = Color.Black
		vS1.Sheets(vS1.ActiveSheetIndex).Cells(5, 0).ForeColor = Color.LightGray
		vS1.Sheets(vS1.ActiveSheetIndex).Cells(7, 0).ForeColor = Color.LightGray
		vS1.Sheets(vS1.ActiveSheetIndex).Cells(11, 0).ForeColor = Color.LightGray
		vS1.Sheets(vS1.ActiveSheetIndex).Cells(14, 0).ForeColor = Color.LightGray
	End Sub

	Private Function DATA_CHECK() As Boolean
		Try
			Return True
		Catch ex As Exception
			MsgLogBox(ex)
			Return False
		End Try
	End Function

#End Region

	''' <summary>
	''' Also handles Load. It fixes the layout per period choice: the yearly index 4 locks the month
	''' to "12" and selects an amount or quantity template with 19 header rows and 59 rows per page.
	''' Other periods use the order template with 20 header rows and 58 rows per page.
	''' </summary>
	Private Sub OBJGUBUN_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load, OBJGUBUN.SelectIndexChange, OBJQTYAMT.SelectIndexChange, GUBUN2.SelectIndexChange
		If OBJGUBUN.SelectIndex = 4 Then
			OBJMONTH.cboText.Text = "12"
			OBJMONTH.Enabled = False
			If OBJQTYAMT.SelectIndex = 1 Then
				xREPORT_NAME = "F_RPT_PROCESS_SALES_TARGET_AMT"
				pROW = 19 '타이틀 개수
				PAGE_MAX_ROW = 59 '페이지 라인수
			Else
				xREPORT_NAME = "F_RPT_PROCESS_SALES_TARGET_YEAR"
				pROW = 19 '타이틀 개수
				PAGE_MAX_ROW = 59 '페이지 라인수
			End If
		Else
			OBJMONTH.Enabled = True
			xREPORT_NAME = "F_RPT_PROCESS_SALES_ORDER"
			pROW = 20 '타이틀 개수
			PAGE_MAX_ROW = 58 '페이지 라인수
		End If

		If xREPORT_NAME = "" Then
			MsgBoxEx("해당 레포트는 없습니다.", 0, Nothing, Nothing, Nothing, "", "", "")
			Exit Sub
		End If

		' Outside the yearly layout, the quantity/amount choice is forced to index 1 and hidden,
		' so later code reads a fixed value.
		If OBJGUBUN.SelectIndex <> 4 Then
			OBJQTYAMT.SelectIndex = 1
			OBJQTYAMT.Enabled = False
			OBJQTYAMT.Visible = False

		Else
			OBJQTYAMT.Enabled = True
			OBJQTYAMT.Visible = True
		End If

		If GUBUN2.SelectIndex = 4 Then
			FlowLayoutPanel2.Visible = False
		Else
			FlowLayoutPanel2.Visible = True
		End If

		' Reloading the template discards any earlier results, because a layout change can alter
		' pROW and the column meaning.
		XML_SET()
		Call HEADER_SETTING()
	End Sub

	Overrides Sub tlbMain_Click(ByVal btn As System.Windows.Forms.ToolStripSplitButton)
		' Reading ActiveRow assumes the sheet has an active row.
		Dim ROW As Integer = vS1.ActiveSheet.ActiveRow.Index

		If btn.Equals(tsbMain1) Then
		ElseIf btn.Equals(tsbMain2) Then
		ElseIf btn.Equals(tsbMain3) Then
		ElseIf btn.Equals(tsbMain5) Then
			Call form_print_setting_VS1()
			vS1.PrintSheet(vS1.ActiveSheetIndex)
		End If
	End Sub

	Private Sub OpenSpreadFile(ByVal filename As String)
		Dim cFILENAME As String = filename

		Try
			vS1.Open(cFILENAME)
		Catch ex As Exception
			MsgBoxEx(ex.Message, 0, Nothing, Nothing, Nothing, "", "", "").ToString()
		End Try
	End Sub

	''' <summary>
	''' An empty NonXML reloads the template file for xREPORT_NAME and clears the data area. Any
	''' other value keeps the current sheet content. If the REPORT_XML folder is missing, nothing at
	''' all is changed.
	''' </summary>
	Private Sub XML_SET(Optional NonXML As String = "")
		Dim File_Name As String = ""

		If NonXML = "" Then
			If Directory.Exists(Application.StartupPath & "\REPORT_XML\") = False Then
				Exit Sub
			End If

			File_Name = Application.StartupPath & "\REPORT_XML\" & xREPORT_NAME

			If (File_Name = "") Then
				MsgBox("레포트가 없습니다.  확인 바랍니다.")
				Exit Sub
			End If

			File_Name = File_Name & ".xml"
			Call OpenSpreadFile(File_Name)


			' Clears the template row's values and everything after it, so the freshly opened file
			' keeps only its header rows and the formatted template row.
			vS1.ActiveSheet.ClearRange(pROW, 0, 1, vS1.ActiveSheet.ColumnCount, True)
			vS1.ActiveSheet.ClearRange(pROW + 1, 0, vS1.ActiveSheet.RowCount, vS1.ActiveSheet.ColumnCount, False)
		End If


		vS1.TabStripInsertTab = False '버튼 만들지마셈

		' If the template has a shape named "rectangle1", it gets SIGN.PNG from the startup
		' folder, stretched, and a fixed size and position.
		If IsNothing(vS1.ActiveSheet.GetShape("rectangle1")) = False Then

			CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.ElementWindowless).BackgroundImage =
				New FarPoint.Win.Picture(System.Drawing.Image.
				FromFile(Application.StartupPath + "/SIGN.PNG"))

			CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.ElementWindowless).BackgroundImage.Style =
				FarPoint.Win.RenderStyle.Stretch
		End If
		vS1.Sheets(vS1.ActiveSheetIndex).Cells(0, 0, 10, 0).Font = New Font("굴림", 4)
		If IsNothing(vS1.ActiveSheet.GetShape("rectangle1")) = False Then
			CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Width = 276
			CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Height = 63
			CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Location = New Point(851, 26)
		End If

		' Outside the yearly layout, the two comparison labels in row 16 (columns 3 and 8) name
		' the two sides compared for the current GUBUN2 choice.
		If OBJGUBUN.SelectIndex <> 4 Then

			Dim xFROM As String = ""
			Dim xTO As String = ""
			If GUBUN2.SelectIndex = 1 Then
				xFROM = "설비"
				xTO = "목표"
			ElseIf GUBUN2.SelectIndex = 2 Then
				xFROM = "설비"
				xTO = "수주"
			ElseIf GUBUN2.SelectIndex = 3 Then
				xFROM = "목표"
				xTO = "수주"
			ElseIf GUBUN2.SelectIndex = 4 Then
				xFROM = "전년"
				xTO = "금년"
			End If

			Call setData(vS1, 3, 16, xFROM, "", False)
			Call setData(vS1, 8, 16, xTO, "", False)
		End If
	End Sub

	Private Sub form_print_setting_VS1()
		Try

			' Looks up the print record by report name, doubling single quotes inside the name so
			' it fits the SQL string literal. If no record is found, the sheet keeps its previous
			' print settings.
			If Not T_REPORT.SEARCH_REPORT(True, " WHERE REPORT_NAME = '" + xREPORT_NAME.Replace("'", "''") + "' ") Then
				Exit Sub
			End If

			Dim rules As New SmartPrintRulesCollection
			rules.Add(New ScaleRule(ResetOption.None, 1, 0.1, 0.01))
			rules.Add(New BestFitColumnRule(ResetOption.None))
			rules.Add(New LandscapeRule(ResetOption.None))

			pi.SmartPrintRules = rules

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
				.ShowPrintDialog = False
				.UseMax = True
				.UseSmartPrint = False
				.Opacity = 255
				.PrintNotes = PrintNotes.None
				.PrintShapes = True
				.RepeatColStart = -1
				.RepeatColEnd = -1
				.RepeatRowStart = 0
				.SmartPrintPagesTall = 100
				.SmartPrintPagesWide = 1
				.HeaderHeight = -1
				.FooterHeight = 10
				.PrintToPdf = False
				.PdfWriteMode = 0
				.PdfWriteTo = 0

				' Top and bottom margins, the repeated header rows, orientation and centering come
				' from the stored report record. Left and right margins and the footer are fixed
				' here.
				.Margin.Top = T_REPORT.D_REPORT.MARGIN_TOP
				.Margin.Bottom = T_REPORT.D_REPORT.MARGIN_BOTTON
				.RepeatRowEnd = T_REPORT.D_REPORT.REPEATROWEND
				.Orientation = T_REPORT.D_REPORT.ORIENTATION
				.Centering = T_REPORT.D_REPORT.CENTERING

				.Margin.Right = 15
				.Margin.Left = 15
				' Spread footer codes: right-aligned, font size 7, followed by the page number.
				.Footer = "/r /fz""7"" Page No : /p"
				.ShowPrintDialog = True
			End With

			vS1.Sheets(vS1.ActiveSheetIndex).PrintInfo = pi

		Catch ex As Exception
			MsgLogBox(ex)
		End Try
	End Sub

	Public Overrides Sub cmsMenu_Click(sender As Object, e As EventArgs)
		Dim 메뉴명 As String = CMS_CHK(sender)

		If 메뉴명 = "CALVENEX 검색조건" Then
			clickCount += 1

			' Odd click counts hide the panel and even counts show it, so each click toggles it.
			If clickCount Mod 2 = 1 Then
				FlowLayoutPanel2.Visible = False
			Else
				FlowLayoutPanel2.Visible = True
			End If
		End If
	End Sub

	''' <summary>
	''' Pads the sheet after the data with a remarks box that fills the last printed page. Column 0
	''' spans the added rows vertically with rotated "특 이 사 항" text, and gray borders outline the
	''' box.
	''' </summary>
	Private Sub BOX_MAKE(STARTROW As Integer, DATAROW As Integer)
		Dim CPB1 As New ComplexBorderSide(Color.Gray, 1, Drawing.Drawing2D.DashStyle.Solid)
		Dim CBP1 As New ComplexBorder(CPB1, CPB1, CPB1, CPB1)
		Dim CPB2 As New ComplexBorder(CPB1, Nothing, Nothing, Nothing)
		Dim CBP2 As New ComplexBorder(Nothing, CPB1, Nothing, Nothing)
		Dim CPB3 As New ComplexBorder(Nothing, Nothing, CPB1, Nothing)
		Dim CPB4 As New ComplexBorder(Nothing, Nothing, Nothing, CPB1)
		Dim CPB5 As New ComplexBorder(Nothing, Nothing, CPB1, CPB1)

		Dim TOTAL_PROW As Integer = 0
		Dim SECOND_PROW As Integer = 0
		Dim TOTROW As Integer = 0

		' Mod binds before subtraction, so the result lies between 1 and PAGE_MAX_ROW. For
		' example, 100 result rows with 58 per page give 58 − 42 = 16 added rows, making 116 rows,
		' exactly two pages. A count that is already a multiple gets a full extra page.
		TOTAL_PROW = PAGE_MAX_ROW - DATAROW Mod PAGE_MAX_ROW

		If TOTAL_PROW = 0 Then
			TOTROW = PAGE_MAX_ROW
		Else
			TOTROW = TOTAL_PROW
		End If

		' Rows are inserted at STARTROW, just below the data, so RowCount − 1 below is the last
		' row of the box.
		vS1.ActiveSheet.AddRows(STARTROW, TOTROW)

		Call setData(vS1, 0, STARTROW + SECOND_PROW, "특 이 사 항", "", False)

		vS1.ActiveSheet.Cells(STARTROW + SECOND_PROW, 0, STARTROW + SECOND_PROW, 0).Font = New Font("굴림", 6.5)
		vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(STARTROW + SECOND_PROW, 0, TOTROW - SECOND_PROW, 1)
		vS1.Sheets(vS1.ActiveSheetIndex).Cells(STARTROW + SECOND_PROW, 0, STARTROW + SECOND_PROW, 0).Border = CBP1

		vS1.ActiveSheet.Cells(STARTROW + SECOND_PROW, 1, vS1.ActiveSheet.RowCount - 1, vS1.ActiveSheet.ColumnCount - 1).Font = New Font("굴림", 6.5)
		vS1.ActiveSheet.Cells(STARTROW + SECOND_PROW, 1, vS1.ActiveSheet.RowCount - 1, vS1.ActiveSheet.ColumnCount - 1).HorizontalAlignment = CellHorizontalAlignment.Left
		vS1.ActiveSheet.Cells(STARTROW + SECOND_PROW, 1, vS1.ActiveSheet.RowCount - 1, vS1.ActiveSheet.ColumnCount - 1).VerticalAlignment = CellVerticalAlignment.Center

		' Bottom border on the last box row, right border down the last column, and both at the
		' corner cell, which closes the box outline.
		vS1.Sheets(vS1.ActiveSheetIndex).Cells(vS1.ActiveSheet.RowCount - 1, 1, vS1.ActiveSheet.RowCount - 1, vS1.ActiveSheet.ColumnCount - 1).Border = CPB4
		vS1.Sheets(vS1.ActiveSheetIndex).Cells(STARTROW + SECOND_PROW, vS1.ActiveSheet.ColumnCount - 1, STARTROW + SECOND_PROW + TOTROW - 1, vS1.ActiveSheet.ColumnCount - 1).Border = CPB3
		vS1.Sheets(vS1.ActiveSheetIndex).Cells(vS1.ActiveSheet.RowCount - 1, vS1.ActiveSheet.ColumnCount - 1, vS1.ActiveSheet.RowCount - 1, vS1.ActiveSheet.ColumnCount - 1).Border = CPB5

		CType(TextCellType3, CellType.EditBaseCellType).ShrinkToFit = True
		' TextCellType3 is shared, so these settings also affect any other cell that uses it.
		CType(TextCellType3, CellType.EditBaseCellType).TextOrientation = CType(4, FarPoint.Win.TextOrientation)
		vS1.Sheets(vS1.ActiveSheetIndex).Cells(STARTROW + SECOND_PROW, 0, STARTROW + SECOND_PROW, 0).CellType = TextCellType3

		vS1.ActiveSheet.Cells(STARTROW + SECOND_PROW, 0, STARTROW + SECOND_PROW, 0).HorizontalAlignment = CellHorizontalAlignment.Center
		vS1.ActiveSheet.Cells(STARTROW + SECOND_PROW, 0, STARTROW + SECOND_PROW, 0).VerticalAlignment = CellVerticalAlignment.Center
	End Sub
End Class
