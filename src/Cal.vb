' A date picker that lays out one month as a 6-row by 7-column grid in a FarPoint Spread sheet and
' returns the chosen date through str_DATE before closing. The constructor turns the incoming date
' into yyyyMMdd text, and Load fills the year and month combos, then draws the grid around that
' date. Each cell keeps its full yyyyMMdd value through setCell and shows only the day number
' through setData. Navigation handlers read the active cell's value, shift it and redraw with
' Cal_Display, while FormLOAD keeps the combo handlers idle until the first draw is done.
Imports FarPoint.Win.Spread

Public Class Cal
	''' <summary>
	''' tmpTCal is the date passed in, tmpScal is the cursor that walks the grid, and tmpECal is the
	''' padded end of the month.
	''' </summary>
	Dim tmpTCal As String
	Dim tmpScal As String
	Dim tmpECal As String


	Dim Pipe As New C_Pipe(1)
	Dim FormLOAD As Boolean = False

	''' <summary>
	''' Strips "/" and "-", so "2024/03/15" becomes "20240315"; a result that is empty or shorter
	''' than 8 characters falls back to Pub.DAT.
	''' </summary>
	Public Sub New(ByRef Value As C_Pipe, Optional ByVal cal As String = "")

		InitializeComponent()

		tmpTCal = Replace(Replace(cal, "/", ""), "-", "")
		If tmpTCal = "" Then
			tmpTCal = Pub.DAT
		End If
		If Len(tmpTCal) < 8 Then
			tmpTCal = Pub.DAT
		End If

		Pipe = Value
		Pipe.Response = Me

	End Sub
	''' <summary>
	''' FORM_INIT must fill the combos before Cal_Display sets their text, and FormLOAD is raised
	''' last so combo events fired during setup don't redraw.
	''' </summary>
	Private Sub CAL_DB_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		FORM_INIT()
		Cal_Display(tmpTCal)
		FormLOAD = True
	End Sub

	Private Sub FORM_INIT()
		Dim i As Int32 = 0
		Dim j As String = ""

		objYear.Clear()
		j = ""
		' Builds "2000;2001;...;2030" and then cuts the trailing semicolon; the month list below
		' is built the same way.
		For i = 2000 To 2030
			j = j & CStr(i) & ";"
		Next i
		j = Mid(j, 1, Len(j) - 1)
		objYear.Data = j
		objYear.cboText.SelectedIndex = 0

		objMonth.Clear()
		j = ""
		For i = 1 To 12
			j = j & CStr(i) & ";"
		Next i
		j = Mid(j, 1, Len(j) - 1)
		objMonth.Data = j
		objMonth.cboText.SelectedIndex = 0

		'MODE 설정
		btnBL1.Visible = False
	End Sub

	''' <summary>
	''' Draws 42 days starting from the Sunday on or before the 1st, colours and highlights them,
	''' and selects Cal. Errors are logged and give False.
	''' </summary>
	Private Function Cal_Display(ByVal Cal As String) As Boolean
		Dim i As Integer = 0
		Dim n As Integer = 0
		Dim m As Integer = 0
		Dim j As Integer = 0

		Try
			objYear.cboText.Text = Mid(Cal, 1, 4)
			objMonth.cboText.Text = Int(Mid(Cal, 5, 2))
			tmpScal = Mid(Cal, 1, 6) & "01"

			' Weekday counts Sunday as 1, so a 1st on Wednesday (4) gives n = -3, stepping back to
			' Sunday.
			n = (Int(Weekday(CDate(Format(Int(tmpScal), "####/##/##")), FirstDayOfWeek.Sunday)) - 1) * -1
			' Assigning the Date to a String uses the current short date format, so stripping "-"
			' and "/" gives yyyyMMdd only when that format is year-month-day.
			tmpScal = DateAdd(DateInterval.Day, CDbl(n), CDate(Format(Int(tmpScal), "####/##/##")))
			tmpScal = Replace(Replace(tmpScal, "-", ""), "/", "")

			' First of the next month minus one day gives the last day, then n moves forward to
			' Saturday; a Thursday (5) end gives n = 2.
			tmpECal = DateAdd(DateInterval.Month, 1, CDate(Format(Int(Mid(Cal, 1, 6) & "01"), "####/##/##")))
			tmpECal = Replace(Replace(tmpECal, "-", ""), "/", "")
			tmpECal = DateAdd(DateInterval.Day, -1, CDate(Format(Int(tmpECal), "####/##/##")))
			tmpECal = Replace(Replace(tmpECal, "-", ""), "/", "")
			n = 7 - Int(Weekday(CDate(Format(Int(tmpECal), "####/##/##")), FirstDayOfWeek.Sunday))
			tmpECal = DateAdd(DateInterval.Day, CDbl(n), CDate(Format(Int(tmpECal), "####/##/##")))
			tmpECal = Replace(Replace(tmpECal, "-", ""), "/", "")

			' The cursor starts one day early because the loop adds a day before using it.
			j = -1  '열
			m = 0   '행
			tmpScal = DateAdd(DateInterval.Day, -1, CDate(Format(Int(tmpScal), "####/##/##")))
			tmpScal = Replace(Replace(tmpScal, "-", ""), "/", "")
			For i = 1 To 42
				tmpScal = DateAdd(DateInterval.Day, 1, CDate(Format(Int(tmpScal), "####/##/##")))
				tmpScal = Replace(Replace(tmpScal, "-", ""), "/", "")
				' j runs 0 to 6, and the cell after column 6 wraps to row m+1, column 0, so 42
				' cells fill exactly six rows.
				If j <> 0 And (j Mod 6) = 0 Then
					m = m + 1
					j = -1
				End If
				j = j + 1
				' Days in the month are red on Sunday, blue on Saturday and black otherwise; days
				' from the neighbouring months are gray.
				If Mid(tmpScal, 5, 2) = Mid(Cal, 5, 2) Then
					Select Case Weekday(CDate(Format(Int(tmpScal), "####/##/##")), FirstDayOfWeek.Sunday)

						Case 1
							vS1.Sheets(0).Cells(m, j, m, j).ForeColor = Color.Red
						Case 7
							vS1.Sheets(0).Cells(m, j, m, j).ForeColor = Color.Blue
						Case Else
							vS1.Sheets(0).Cells(m, j, m, j).ForeColor = Color.Black
					End Select
				Else
					vS1.Sheets(0).Cells(m, j, m, j).ForeColor = Color.Gray
				End If
				'VAL값에 날짜
				setCell(vS1, j, m, tmpScal, "")
				'TEXT에 표시할 일자
				setData(vS1, j, m, Int(Mid(tmpScal, 7, 2)), "", False)
				' The date being shown is yellow-green and becomes the active cell, which the
				' buttons and handlers below read; today (Pub.DAT) is yellow.
				If tmpScal = Cal Then
					vS1.Sheets(0).Cells(m, j, m, j).BackColor = Color.YellowGreen
					vS1.ActiveSheet.SetActiveCell(m, j)
				Else
					vS1.Sheets(0).Cells(m, j, m, j).BackColor = Color.White
					If Pub.DAT = tmpScal Then
						vS1.Sheets(0).Cells(m, j, m, j).BackColor = Color.Yellow
					End If
				End If
			Next i
			Cal_Display = True
		Catch ex As Exception
			MsgLogBox(ex)
			Cal_Display = False
		End Try
	End Function

	''' <summary>
	''' Returns the active cell's date.
	''' </summary>
	Private Sub btnBR1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBR1.Click
		Dim Row As Integer = vS1.ActiveSheet.ActiveRowIndex
		Dim Col As Integer = vS1.ActiveSheet.ActiveColumnIndex
		str_DATE = CStr(getCell(vS1, Col, Row))
		Me.Close()
	End Sub

	''' <summary>
	''' Returns the date the form was opened with, unchanged.
	''' </summary>
	Private Sub btnBR2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBR2.Click
		str_DATE = tmpTCal
		Me.Close()
	End Sub

	''' <summary>
	''' Clears both results; FORM_INIT hides this button.
	''' </summary>
	Private Sub btnBL1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBL1.Click
		str_DATE = ""
		str_DATE_DB = ""
		Me.Close()
	End Sub

	''' <summary>
	''' Moves one month back from the active cell. DateAdd clamps the day, so 20240331 becomes
	''' 20240229.
	''' </summary>
	Private Sub objDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles objDown.Click
		Dim Row As Integer = vS1.ActiveSheet.ActiveRowIndex
		Dim Col As Integer = vS1.ActiveSheet.ActiveColumnIndex
		Dim val As String
		val = CStr(getCell(vS1, Col, Row))
		val = DateAdd(DateInterval.Month, -1, CDate(Format(Int(val), "####/##/##")))
		val = Replace(Replace(val, "/", ""), "-", "")
		objYear.cboText.Text = Mid(val, 1, 4)
		objMonth.cboText.Text = Int(Mid(val, 5, 2))
		Cal_Display(val)
	End Sub

	''' <summary>
	''' Moves one month forward from the active cell, with the same day clamping.
	''' </summary>
	Private Sub objUP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles objUP.Click
		Dim Row As Integer = vS1.ActiveSheet.ActiveRowIndex
		Dim Col As Integer = vS1.ActiveSheet.ActiveColumnIndex
		Dim val As String
		val = CStr(getCell(vS1, Col, Row))
		val = DateAdd(DateInterval.Month, 1, CDate(Format(Int(val), "####/##/##")))
		val = Replace(Replace(val, "/", ""), "-", "")
		objYear.cboText.Text = Mid(val, 1, 4)
		objMonth.cboText.Text = Int(Mid(val, 5, 2))
		Cal_Display(val)
	End Sub

	''' <summary>
	''' A negative row is the day-name header. The grid is redrawn around the clicked cell when the
	''' combo year and month text differs from the cell value's first six characters.
	''' </summary>
	Private Sub vS1_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles vS1.CellClick
		Dim Row As Integer = e.Row
		Dim Col As Integer = e.Column
		Dim Value As String = ""

		If Row < 0 Then
			'DAY TITLE
		Else
			vS1.Sheets(0).Cells(Row, Col, Row, Col).BackColor = Color.YellowGreen
			If objYear.cboText.Text & objMonth.cboText.Text <> Mid(CStr(getCell(vS1, Col, Row)), 1, 6) Then
				Value = CStr(getCell(vS1, Col, Row))
				objYear.cboText.Text = Mid(Value, 1, 4)
				objMonth.cboText.Text = Int(Mid(Value, 5, 2))
				Cal_Display(Value)
			End If
		End If
	End Sub

	''' <summary>
	''' A double-click picks the cell's date and closes the form.
	''' </summary>
	Private Sub vS1_CellDoubleClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles vS1.CellDoubleClick
		Dim Row As Integer = e.Row
		Dim Col As Integer = e.Column

		If Row < 0 Then
			'DAY TITLE
		Else
			str_DATE = CStr(getCell(vS1, Col, Row))
			Me.Close()
		End If
	End Sub

	''' <summary>
	''' The active index is still the cell being left. Its colour goes back to yellow for today or
	''' white otherwise, and it stays yellow-green when the move leaves the grid (negative index).
	''' </summary>
	Private Sub vS1_LeaveCell(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.LeaveCellEventArgs) Handles vS1.LeaveCell
		Dim Row As Integer = vS1.ActiveSheet.ActiveRowIndex
		Dim Col As Integer = vS1.ActiveSheet.ActiveColumnIndex

		If Row < 0 Then
			'DAY TITLE
		Else
			If getCell(vS1, Col, Row) = Pub.DAT Then
				vS1.Sheets(0).Cells(Row, Col, Row, Col).BackColor = Color.Yellow
			Else
				vS1.Sheets(0).Cells(Row, Col, Row, Col).BackColor = Color.White
			End If
			If e.NewColumn < 0 Or e.NewRow < 0 Then
				vS1.Sheets(0).Cells(Row, Col, Row, Col).BackColor = Color.YellowGreen
			End If
		End If
	End Sub

	''' <summary>
	''' Rebuilds the date from the combo year, the zero-padded month and the active cell's day. An
	''' impossible date is moved to the month's last day: year 2023, month 2, day 30 gives 20230301
	''' minus one day, 20230228.
	''' </summary>
	Private Sub objYear_cboTextSelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles objYear.cboTextSelectedIndexChanged
		Dim Row As Integer
		Dim Col As Integer
		Dim Value As String

		If FormLOAD = True Then
			Row = vS1.ActiveSheet.ActiveRowIndex
			Col = vS1.ActiveSheet.ActiveColumnIndex
			Value = ""
			If getCell(vS1, Col, Row) = "" Then

			Else
				Value = objYear.cboText.Text & Format(Int(objMonth.cboText.Text), "00") & Mid(CStr(getCell(vS1, Col, Row)), 7, 2)
				If IsDate(Format(Int(Value), "####/##/##")) = False Then
					Value = DateAdd(DateInterval.Month, 1, CDate(Format(Int(Mid(Value, 1, 6) & "01"), "####/##/##")))
					Value = Replace(Replace(Value, "/", ""), "-", "")
					Value = DateAdd(DateInterval.Day, -1, CDate(Format(Int(Value), "####/##/##")))
					Value = Replace(Replace(Value, "/", ""), "-", "")
				End If
				Cal_Display(Value)
			End If
		End If
	End Sub

	''' <summary>
	''' Works the same way as the year handler, firing when the month changes.
	''' </summary>
	Private Sub objMonth_cboTextSelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles objMonth.cboTextSelectedIndexChanged
		Dim Row As Integer
		Dim Col As Integer
		Dim Value As String

		If FormLOAD = True Then
			Row = vS1.ActiveSheet.ActiveRowIndex
			Col = vS1.ActiveSheet.ActiveColumnIndex
			Value = ""
			If getCell(vS1, Col, Row) = "" Then

			Else
				Value = objYear.cboText.Text & Format(Int(objMonth.cboText.Text), "00") & Mid(CStr(getCell(vS1, Col, Row)), 7, 2)
				If IsDate(Format(Int(Value), "####/##/##")) = False Then
					Value = DateAdd(DateInterval.Month, 1, CDate(Format(Int(Mid(Value, 1, 6) & "01"), "####/##/##")))
					Value = Replace(Replace(Value, "/", ""), "-", "")
					Value = DateAdd(DateInterval.Day, -1, CDate(Format(Int(Value), "####/##/##")))
					Value = Replace(Replace(Value, "/", ""), "-", "")
				End If
				Cal_Display(Value)
			End If
		End If
	End Sub
End Class
