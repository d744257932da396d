''' <summary>
''' Shows two month calendars side by side in FarPoint spread grids, each six weeks of seven days,
''' and returns a pair of yyyyMMdd dates through str_DATE and str_DATE_DB when the form closes. The
''' constructor normalizes the two starting dates and binds the form to the caller's C_Pipe. Load
''' fills the year and month combos, draws both grids through Cal_Display and only then sets
''' FormLOAD, so combo change events raised during setup do not redraw. Every navigation path (arrow
''' buttons, clicks on another month's day, combo changes) reads the active cells of both grids,
''' builds new dates and calls Cal_Display again with both, so the other calendar keeps its month
''' and selection. Dates travel between steps as 8-digit strings: they become Date values through
''' Format(Int(x), "####/##/##") and CDate, and turn back into strings by stripping separators from
''' the converted text.
''' </summary>
Public Class Cal_DB

    ''' <summary>
    ''' tmpTCal holds the first calendar's starting date as a separator-free string; it is set once
    ''' in the constructor, drawn on Load and handed back unchanged by btnBR2.
    ''' </summary>
    Dim tmpTCal As String
    ''' <summary>
    ''' tmpScal is the cursor day for the first grid: Cal_Display moves it back to the Sunday on or
    ''' before the 1st, then steps it forward one day per cell.
    ''' </summary>
    Dim tmpScal As String
    Dim tmpECal As String

    ''' <summary>
    ''' The _DB fields mirror the ones above for the second calendar (vS2), and each is used in the
    ''' same places as its partner.
    ''' </summary>
    Dim tmpTCal_DB As String
    Dim tmpScal_DB As String
    Dim tmpECal_DB As String
    '---------------------------------------------------------------------------------------------------
    Private Pipe As New C_Pipe(1)
    ''' <summary>
    ''' Stays False until Load has drawn both grids; the four combo handlers ignore selection
    ''' changes while it is False, so FORM_INIT's SelectedIndex = 0 assignments and the first
    ''' Cal_Display do not trigger redraws with half-set combos.
    ''' </summary>
    Private FormLOAD As Boolean = False
    '---------------------------------------------------------------------------------------------------
    Public Sub New(ByRef Value As C_Pipe, Optional ByVal cal As String = "", Optional ByVal cal_db As String = "")
        ' InitializeComponent must run first so the designer controls exist before anything else
        ' touches the form.
        Me.InitializeComponent()

        ' Removing / and - turns both 2024-05-01 and 2024/05/01 into 20240501; later code reads
        ' year, month and day by position from this 8-character form.
        tmpTCal = Replace(Replace(cal, "/", ""), "-", "")
        tmpTCal_DB = Replace(Replace(cal_db, "/", ""), "-", "")

        If tmpTCal = "" Then tmpTCal = Pub.DAT
        If tmpTCal_DB = "" Then tmpTCal_DB = Pub.DAT

        ' Only the length is checked. 2024/5/1 strips to 202451 (6 characters) and is replaced by
        ' Pub.DAT, while any string of 8 or more characters is kept as given.
        If Len(tmpTCal) < 8 Then tmpTCal = Pub.DAT
        If Len(tmpTCal_DB) < 8 Then tmpTCal_DB = Pub.DAT

        '---------------------------------------------------------------------------------------------------
        Pipe = Value
        ' Registers this form as the Response of the pipe received from the caller.
        Pipe.Response = Me
        '---------------------------------------------------------------------------------------------------
    End Sub
    '
    Private Sub CAL_DB_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '------------------------------------------------------------------------------------------------------------
        FORM_INIT()
        ' Draws both grids from the normalized dates before FormLOAD is set, so combo events fired
        ' by Cal_Display's own combo assignments are ignored on this first pass.
        Cal_Display(tmpTCal, tmpTCal_DB)
        '------------------------------------------------------------------------------------------------------------
        FormLOAD = True
        '------------------------------------------------------------------------------------------------------------
    End Sub
    ''' <summary>
    ''' Loads both year combos with 2000 to 2030 and both month combos with 1 to 12 as
    ''' semicolon-separated lists, then selects the first entry of each.
    ''' </summary>
    Private Sub FORM_INIT()
        Dim i As Integer = 0

        Dim tmpData As String = ""
        ' 년 Data
        objYear1.Clear()

        tmpData = ""
        ' Builds 2000;2001;...;2030; with a trailing semicolon, which the Mid call below removes.
        For i = 2000 To 2030
            tmpData = tmpData & CStr(i) & ";"
        Next
        ' Mid keeps Len - 1 characters, so the string ends with the last year instead of a
        ' separator.
        tmpData = Mid(tmpData, 1, Len(tmpData) - 1)
        objYear1.Data = tmpData
        ' 년을 첫번째 항목으로 선택
        objYear1.cboText.SelectedIndex = 0

        '====================================================================================================================
        ' 년 Data
        objYear2.Clear()

        tmpData = ""
        For i = 2000 To 2030
            tmpData = tmpData & CStr(i) & ";"
        Next
        tmpData = Mid(tmpData, 1, Len(tmpData) - 1)
        objYear2.Data = tmpData
        ' 년을 첫번째 항목으로 선택
        objYear2.cboText.SelectedIndex = 0
        '====================================================================================================================
        ' 월별 Data
        objMonth1.Clear()

        tmpData = ""
        ' Month items are unpadded (5, not 05), which is why month text is always set through
        ' Int(Mid(...)) elsewhere in the form.
        For i = 1 To 12
            tmpData = tmpData & CStr(i) & ";"
        Next
        tmpData = Mid(tmpData, 1, Len(tmpData) - 1)
        objMonth1.Data = tmpData
        ' 월을 첫번째로 선택
        objMonth1.cboText.SelectedIndex = 0
        ' btnBL1, which clears both results, is hidden from the start; the same assignment is
        ' repeated at the end of this method.
        btnBL1.Visible = False
        '----------------------------------------------------------------------------------------------------
        ' 월별 Data
        objMonth2.Clear()

        tmpData = ""
        For i = 1 To 12
            tmpData = tmpData & CStr(i) & ";"
        Next
        tmpData = Mid(tmpData, 1, Len(tmpData) - 1)
        objMonth2.Data = tmpData
        ' 월을 첫번째로 선택
        objMonth2.cboText.SelectedIndex = 0
        btnBL1.Visible = False

    End Sub
    '
    Private Function Cal_Display(ByVal Cal As String, ByVal Cal_DB As String) As Boolean
        Dim i As Integer = 0

        Dim kr As Integer = 0
        Dim kc As Integer = 0

        Dim ir As Integer = 0
        Dim ic As Integer = 0

        ' wc and wc_DB are the current row index of each grid; wn and wn_DB hold day offsets.
        Dim wc As Integer = 0
        Dim wn As Integer = 0

        Dim wc_DB As Integer = 0
        Dim wn_DB As Integer = 0

        Try
            '----------------------------------------------------------------------------------------------------
            objYear1.cboText.Text = Mid(Cal, 1, 4)              '년도
            objMonth1.cboText.Text = Int(Mid(Cal, 5, 2))        '월

            objYear2.cboText.Text = Mid(Cal_DB, 1, 4)              '년도
            objMonth2.cboText.Text = Int(Mid(Cal_DB, 5, 2))        '월
            '----------------------------------------------------------------------------------------------------
            '처음 일자 구하기(Starting)
            tmpScal = Mid(Cal, 1, 6) & "01"                         'Cal의 년월을 과거로 조합해라
            tmpScal_DB = Mid(Cal_DB, 1, 6) & "01"                         'Cal의 년월을 과거로 조합해라

            ' Format(Int(...), "####/##/##") renders 20240501 as 2024/05/01. Weekday with vbSunday
            ' returns 1 for Sunday through 7 for Saturday, so the offset is 0 for a Sunday and
            ' reaches back to the previous Sunday otherwise. 2024/05/01 is a Wednesday (4), giving
            ' -3 and a start of 20240428.
            wn = -1 * (Int(Weekday(Format(Int(tmpScal), "####/##/##"), vbSunday)) - 1)
            wn_DB = -1 * (Int(Weekday(Format(Int(tmpScal_DB), "####/##/##"), vbSunday)) - 1)
            ' DateAdd returns a Date, and assigning it to a String uses the current culture's
            ' short date. The Replace calls below yield yyyyMMdd only when that form is
            ' year-month-day, with two-digit month and day and - or / separators.
            tmpScal = DateAdd(DateInterval.Day, wn, CDate(Format(Int(tmpScal), "####/##/##")))
            tmpScal_DB = DateAdd(DateInterval.Day, wn_DB, CDate(Format(Int(tmpScal_DB), "####/##/##")))

            tmpScal = Replace(Replace(tmpScal, "-", ""), "/", "")
            tmpScal_DB = Replace(Replace(tmpScal_DB, "-", ""), "/", "")


            '-------------------------------------------------------------------------------------------------
            '마지막 구하기(Ending)

            '한달후
            tmpECal = DateAdd(DateInterval.Month, 1, CDate(Format(Int(Mid(Cal, 1, 6) & "01"), "####/##/##")))
            tmpECal_DB = DateAdd(DateInterval.Month, 1, CDate(Format(Int(Mid(Cal_DB, 1, 6) & "01"), "####/##/##")))
            'Cal의 년월을 과거로 조합해라
            tmpECal = Replace(Replace(tmpECal, "-", ""), "/", "")

            tmpECal_DB = Replace(Replace(tmpECal_DB, "-", ""), "/", "")

            'Ending day
            tmpECal = DateAdd(DateInterval.Day, -1, CDate(Format(Int(tmpECal), "####/##/##")))
            tmpECal_DB = DateAdd(DateInterval.Day, -1, CDate(Format(Int(tmpECal_DB), "####/##/##")))

            tmpECal = Replace(Replace(tmpECal, "-", ""), "/", "")
            tmpECal_DB = Replace(Replace(tmpECal_DB, "-", ""), "/", "")


            '요일 구하기
            wn = 7 - Int(Weekday(Format(Int(tmpECal), "####/##/##"), vbSunday))
            wn_DB = 7 - Int(Weekday(Format(Int(tmpECal_DB), "####/##/##"), vbSunday))


            '날자더하기
            tmpECal = DateAdd(DateInterval.Day, wn, CDate(Format(Int(tmpECal), "####/##/##")))
            tmpECal_DB = DateAdd(DateInterval.Day, wn_DB, CDate(Format(Int(tmpECal_DB), "####/##/##")))


            tmpECal = Replace(Replace(tmpECal, "-", ""), "/", "")
            tmpECal_DB = Replace(Replace(tmpECal_DB, "-", ""), "/", "")

            '
            wc = 0
            wc_DB = 0
            ' ic and kc start at -1 so the first increment inside the loop puts the first day in
            ' column 0.
            ic = -1
            kc = -1
            '시작날자에서...
            tmpScal = DateAdd(DateInterval.Day, -1, CDate(Format(Int(tmpScal), "####/##/##")))
            tmpScal_DB = DateAdd(DateInterval.Day, -1, CDate(Format(Int(tmpScal_DB), "####/##/##")))

            tmpScal = Replace(Replace(tmpScal, "-", ""), "/", "")
            tmpScal_DB = Replace(Replace(tmpScal_DB, "-", ""), "/", "")


            ' 42 iterations give six full weeks, enough for any month. A 31-day month starting on
            ' Saturday needs 6 + 31 = 37 cells.
            For i = 1 To 42
                '하루를 더하고
                tmpScal = DateAdd(DateInterval.Day, 1, CDate(Format(Int(tmpScal), "####/##/##")))
                tmpScal_DB = DateAdd(DateInterval.Day, 1, CDate(Format(Int(tmpScal_DB), "####/##/##")))

                tmpScal = Replace(Replace(tmpScal, "-", ""), "/", "")
                tmpScal_DB = Replace(Replace(tmpScal_DB, "-", ""), "/", "")

                ' Wraps to the next row after Saturday. When the previous cell left the counter at
                ' 6, it resets to -1 and the row advances, so the increment below lands the new
                ' day in column 0. Trace: cells 1 to 7 take columns 0 to 6 on row 0, and cell 8
                ' sees 6 and moves to row 1, column 0. The ic <> 0 test matters because 0 Mod 6 is
                ' also 0.
                If ic <> 0 And ic Mod 6 = 0 Then wc = wc + 1 : ic = -1
                If kc <> 0 And kc Mod 6 = 0 Then wc_DB = wc_DB + 1 : kc = -1

                ic = ic + 1
                kc = kc + 1

                ' Only the month digits are compared, which is enough because the 42 days span at
                ' most three consecutive months. Days of the shown month are red on Sunday, blue
                ' on Saturday and black otherwise; days of other months are gray.
                If Mid(tmpScal, 5, 2) = Mid(Cal, 5, 2) Then

                    Select Case Weekday(Format(Int(tmpScal), "####/##/##"), vbSunday)
                        Case 1
                            vS1.Sheets(0).Cells(wc, ic, wc, ic).ForeColor = Color.Red
                        Case 7
                            vS1.Sheets(0).Cells(wc, ic, wc, ic).ForeColor = Color.Blue
                        Case Else
                            vS1.Sheets(0).Cells(wc, ic, wc, ic).ForeColor = Color.Black
                    End Select
                Else
                    vS1.Sheets(0).Cells(wc, ic, wc, ic).ForeColor = Color.Gray
                End If

                If Mid(tmpScal_DB, 5, 2) = Mid(Cal_DB, 5, 2) Then

                    Select Case Weekday(Format(Int(tmpScal_DB), "####/##/##"), vbSunday)
                        Case 1
                            vS2.Sheets(0).Cells(wc_DB, kc, wc_DB, kc).ForeColor = Color.Red
                        Case 7
                            vS2.Sheets(0).Cells(wc_DB, kc, wc_DB, kc).ForeColor = Color.Blue
                        Case Else
                            vS2.Sheets(0).Cells(wc_DB, kc, wc_DB, kc).ForeColor = Color.Black
                    End Select
                Else
                    vS2.Sheets(0).Cells(wc_DB, kc, wc_DB, kc).ForeColor = Color.Gray
                End If
                '---------------------------------------------------------------------------------------------------
                setCell(vS1, ic, wc, tmpScal, "")
                setData(vS1, ic, wc, Int(Mid(tmpScal, 7, 2)), "")

                setCell(vS2, kc, wc_DB, tmpScal_DB, "")
                setData(vS2, kc, wc_DB, Int(Mid(tmpScal_DB, 7, 2)), "")

                ' The requested date is painted YellowGreen and made the active cell, which is
                ' what the buttons and handlers later read. Every other cell is reset to white, or
                ' to yellow when it equals Pub.DAT, which clears highlights left by the previous
                ' draw.
                If tmpScal = Cal Then
                    vS1.Sheets(0).Cells(wc, ic, wc, ic).BackColor = Color.YellowGreen
                    vS1.ActiveSheet.SetActiveCell(wc, ic)
                Else
                    vS1.Sheets(0).Cells(wc, ic, wc, ic).BackColor = Color.White
                    If Pub.DAT = tmpScal Then
                        vS1.Sheets(0).Cells(wc, ic, wc, ic).BackColor = Color.Yellow
                    End If
                End If

                If tmpScal_DB = Cal_DB Then
                    vS2.Sheets(0).Cells(wc_DB, kc, wc_DB, kc).BackColor = Color.YellowGreen
                    vS2.ActiveSheet.SetActiveCell(wc_DB, kc)
                Else
                    vS2.Sheets(0).Cells(wc_DB, kc, wc_DB, kc).BackColor = Color.White
                    If Pub.DAT = tmpScal_DB Then
                        vS2.Sheets(0).Cells(wc_DB, kc, wc_DB, kc).BackColor = Color.Yellow
                    End If
                End If

            Next
            Cal_Display = True
        Catch ex As Exception
            MsgLogBox(ex)
            Cal_Display = False
        End Try
    End Function

    ''' <summary>
    ''' Returns the active date of each grid as yyyyMMdd in str_DATE and str_DATE_DB, then closes
    ''' the form.
    ''' </summary>
    Private Sub btnBR1_Click(sender As Object, e As EventArgs) Handles btnBR1.Click

        Dim wr As Integer = vS1.ActiveSheet.ActiveRowIndex
        Dim wc As Integer = vS1.ActiveSheet.ActiveColumnIndex
        Dim wr_DB As Integer = vS2.ActiveSheet.ActiveRowIndex
        Dim wc_DB As Integer = vS2.ActiveSheet.ActiveColumnIndex

        str_DATE = CStr(getCell(vS1, wc, wr))
        ' The second date comes from vS2's own active cell, so the two results need not share a
        ' month.
        str_DATE_DB = CStr(getCell(vS2, wc_DB, wr_DB))

        Me.Close()
    End Sub

    ''' <summary>
    ''' Hands back the starting dates as normalized in the constructor, not the cells currently
    ''' selected.
    ''' </summary>
    Private Sub btnBR2_Click(sender As Object, e As EventArgs) Handles btnBR2.Click
        str_DATE = tmpTCal
        str_DATE_DB = tmpTCal_DB
        Me.Close()

    End Sub

    ''' <summary>
    ''' Sets both results to empty strings before closing; FORM_INIT hides this button.
    ''' </summary>
    Private Sub btnBL1_Click(sender As Object, e As EventArgs) Handles btnBL1.Click
        str_DATE = ""
        str_DATE_DB = ""
        Me.Close()
    End Sub

    ''' <summary>
    ''' Moves the first calendar one month back from its active date, while the second keeps its
    ''' active date. DateAdd clamps to the month's end, so 20240331 becomes 20240229.
    ''' </summary>
    Private Sub objDown1_Click(sender As Object, e As EventArgs) Handles objDown1.Click
        Dim wCal As String
        Dim wCal_DB As String

        Dim wr As Integer = vS1.ActiveSheet.ActiveRowIndex
        Dim wc As Integer = vS1.ActiveSheet.ActiveColumnIndex
        Dim wr_DB As Integer = vS2.ActiveSheet.ActiveRowIndex
        Dim wc_DB As Integer = vS2.ActiveSheet.ActiveColumnIndex

        ' The active cell can be a gray day of a neighbouring month, and the one-month step is
        ' then taken from that date.
        wCal = CStr(getCell(vS1, wc, wr))


        wCal = DateAdd(DateInterval.Month, -1, CDate(Format(Int(wCal), "####/##/##")))
        wCal = Replace(Replace(wCal, "/", ""), "-", "")

        objYear1.cboText.Text = Mid(wCal, 1, 4)              '년도
        objMonth1.cboText.Text = Int(Mid(wCal, 5, 2))        '월
        wCal_DB = CStr(getCell(vS2, wc_DB, wr_DB))
        Cal_Display(wCal, wCal_DB)
    End Sub

    ''' <summary>
    ''' Same steps as objDown1_Click, but for the second calendar: vS2's active date moves back a
    ''' month and vS1's is kept.
    ''' </summary>
    Private Sub objDown2_Click(sender As Object, e As EventArgs) Handles objDown2.Click
        Dim wCal As String
        Dim wCal_DB As String

        Dim wr As Integer = vS1.ActiveSheet.ActiveRowIndex
        Dim wc As Integer = vS1.ActiveSheet.ActiveColumnIndex
        Dim wr_DB As Integer = vS2.ActiveSheet.ActiveRowIndex
        Dim wc_DB As Integer = vS2.ActiveSheet.ActiveColumnIndex

        wCal_DB = CStr(getCell(vS2, wc_DB, wr_DB))


        wCal_DB = DateAdd(DateInterval.Month, -1, CDate(Format(Int(wCal_DB), "####/##/##")))
        wCal_DB = Replace(Replace(wCal_DB, "/", ""), "-", "")

        objYear2.cboText.Text = Mid(wCal_DB, 1, 4)              '년도
        objMonth2.cboText.Text = Int(Mid(wCal_DB, 5, 2))        '월
        wCal = CStr(getCell(vS1, wc, wr))

        Cal_Display(wCal, wCal_DB)
    End Sub

    ''' <summary>
    ''' Moves the first calendar one month forward from its active date. DateAdd clamps the day, so
    ''' 20240131 becomes 20240229.
    ''' </summary>
    Private Sub objUP1_Click(sender As Object, e As EventArgs) Handles objUP1.Click
        Dim wCal As String
        Dim wCal_DB As String
        Dim wr As Integer = vS1.ActiveSheet.ActiveRowIndex
        Dim wc As Integer = vS1.ActiveSheet.ActiveColumnIndex
        Dim wr_DB As Integer = vS2.ActiveSheet.ActiveRowIndex
        Dim wc_DB As Integer = vS2.ActiveSheet.ActiveColumnIndex

        wCal = CStr(getCell(vS1, wc, wr))


        wCal = DateAdd(DateInterval.Month, 1, CDate(Format(Int(wCal), "####/##/##")))
        wCal = Replace(Replace(wCal, "/", ""), "-", "")

        objYear1.cboText.Text = Mid(wCal, 1, 4)              '년도
        objMonth1.cboText.Text = Int(Mid(wCal, 5, 2))        '월
        wCal_DB = CStr(getCell(vS2, wc_DB, wr_DB))
        Cal_Display(wCal, wCal_DB)
    End Sub

    ''' <summary>
    ''' Same steps as objUP1_Click, but for the second calendar, passing vS1's active date through
    ''' unchanged.
    ''' </summary>
    Private Sub objUP2_Click(sender As Object, e As EventArgs) Handles objUP2.Click
        Dim wCal As String
        Dim wCal_DB As String
        Dim wr As Integer = vS1.ActiveSheet.ActiveRowIndex
        Dim wc As Integer = vS1.ActiveSheet.ActiveColumnIndex
        Dim wr_DB As Integer = vS2.ActiveSheet.ActiveRowIndex
        Dim wc_DB As Integer = vS2.ActiveSheet.ActiveColumnIndex

        wCal_DB = CStr(getCell(vS2, wc_DB, wr_DB))


        wCal_DB = DateAdd(DateInterval.Month, 1, CDate(Format(Int(wCal_DB), "####/##/##")))
        wCal_DB = Replace(Replace(wCal_DB, "/", ""), "-", "")

        objYear2.cboText.Text = Mid(wCal_DB, 1, 4)              '년도
        objMonth2.cboText.Text = Int(Mid(wCal_DB, 5, 2))        '월
        wCal = CStr(getCell(vS1, wc, wr))

        Cal_Display(wCal, wCal_DB)
    End Sub

    ''' <summary>
    ''' Marks the clicked cell as selected. When the clicked date lies in a different year and month
    ''' than the combos show, such as a gray day, the first calendar is redrawn on that month while
    ''' vS2 keeps its active date.
    ''' </summary>
    Private Sub vS1_CellClick(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles vS1.CellClick
        Dim wRow As Integer = e.Row
        Dim wCol As Integer = e.Column
        Dim wr_DB As Integer = vS2.ActiveSheet.ActiveRowIndex
        Dim wc_DB As Integer = vS2.ActiveSheet.ActiveColumnIndex
        Dim wCAL As String = ""
        Dim wCAL_DB As String = ""

        ' Negative row indexes are ignored.
        If wRow >= 0 Then
            'choose a Row

            vS1.Sheets(0).Cells(wRow, wCol, wRow, wCol).BackColor = Color.YellowGreen

            ' The combo texts are joined as they stand. For example, 2024 and 10 give 202410,
            ' which matches the first six characters of any October 2024 date, so no redraw
            ' happens.
            If objYear1.cboText.Text & objMonth1.cboText.Text <> Mid(CStr(getCell(vS1, wCol, wRow)), 1, 6) Then
                wCAL = CStr(getCell(vS1, wCol, wRow))
                wCAL_DB = CStr(getCell(vS2, wc_DB, wr_DB))
                objYear1.cboText.Text = Mid(wCAL, 1, 4)              '년도
                objMonth1.cboText.Text = Int(Mid(wCAL, 5, 2))        '월
                Cal_Display(wCAL, wCAL_DB)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same steps as vS1_CellClick for the second calendar, with vS1's active date passed through
    ''' unchanged.
    ''' </summary>
    Private Sub vS2_CellClick(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles vS2.CellClick
        Dim wRow As Integer = e.Row
        Dim wCol As Integer = e.Column
        Dim wr As Integer = vS1.ActiveSheet.ActiveRowIndex
        Dim wc As Integer = vS1.ActiveSheet.ActiveColumnIndex
        Dim wCAL As String = ""
        Dim wCAL_DB As String = ""

        If wRow >= 0 Then
            'choose a Row


            vS2.Sheets(0).Cells(wRow, wCol, wRow, wCol).BackColor = Color.YellowGreen

            If objYear2.cboText.Text & objMonth2.cboText.Text <> Mid(CStr(getCell(vS2, wCol, wRow)), 1, 6) Then
                wCAL_DB = CStr(getCell(vS2, wCol, wRow))
                wCAL = CStr(getCell(vS1, wc, wr))
                objYear2.cboText.Text = Mid(wCAL_DB, 1, 4)              '년도
                objMonth2.cboText.Text = Int(Mid(wCAL_DB, 5, 2))        '월
                Cal_Display(wCAL, wCAL_DB)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Returns the double-clicked day of the second calendar together with the first calendar's
    ''' active date and closes the form. This is like btnBR1, but it takes the clicked cell instead
    ''' of vS2's active cell.
    ''' </summary>
    Private Sub vS2_CellDoubleClick(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles vS2.CellDoubleClick

        Dim wRow As Integer = e.Row
        Dim wCol As Integer = e.Column
        Dim wr As Integer = vS1.ActiveSheet.ActiveRowIndex
        Dim wc As Integer = vS1.ActiveSheet.ActiveColumnIndex

        If wRow >= 0 Then

            str_DATE = CStr(getCell(vS1, wc, wr))
            str_DATE_DB = CStr(getCell(vS2, wCol, wRow))

            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Removes the YellowGreen selection mark from the active cell while keeping the Pub.DAT
    ''' highlight that Cal_Display applies.
    ''' </summary>
    Private Sub vS1_LeaveCell(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.LeaveCellEventArgs) Handles vS1.LeaveCell
        Dim wr As Integer = vS1.ActiveSheet.ActiveRowIndex
        Dim wc As Integer = vS1.ActiveSheet.ActiveColumnIndex

        ' Nothing is repainted when no row is active (index below 0).
        If wr >= 0 Then
            ' This repaints the active cell on leave: yellow when its date equals Pub.DAT, white
            ' otherwise.
            If getCell(vS1, wc, wr) = Pub.DAT Then
                vS1.Sheets(0).Cells(wr, wc, wr, wc).BackColor = Color.Yellow
            Else
                vS1.Sheets(0).Cells(wr, wc, wr, wc).BackColor = Color.White
            End If


            ' When the event reports a negative new row or column, the cell keeps the selected
            ' colour.
            If e.NewColumn < 0 Or e.NewRow < 0 Then
                vS1.Sheets(0).Cells(wr, wc, wr, wc).BackColor = Color.YellowGreen
            End If
        End If
    End Sub

    ''' <summary>
    ''' Applies the same repaint rules as vS1_LeaveCell to the second grid.
    ''' </summary>
    Private Sub vS2_LeaveCell(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.LeaveCellEventArgs) Handles vS2.LeaveCell
        Dim wr_DB As Integer = vS2.ActiveSheet.ActiveRowIndex
        Dim wc_DB As Integer = vS2.ActiveSheet.ActiveColumnIndex

        If wr_DB >= 0 Then
            If getCell(vS2, wc_DB, wr_DB) = Pub.DAT Then
                vS2.Sheets(0).Cells(wr_DB, wc_DB, wr_DB, wc_DB).BackColor = Color.Yellow
            Else
                vS2.Sheets(0).Cells(wr_DB, wc_DB, wr_DB, wc_DB).BackColor = Color.White
            End If

            If e.NewColumn < 0 Or e.NewRow < 0 Then
                vS2.Sheets(0).Cells(wr_DB, wc_DB, wr_DB, wc_DB).BackColor = Color.YellowGreen
            End If
        End If
    End Sub

    ''' <summary>
    ''' After load, redraws the first calendar for the newly chosen year. It keeps the month from
    ''' objMonth1 and the day of vS1's active cell, and rebuilds vS2's date from its own combos and
    ''' active cell so that calendar keeps its place.
    ''' </summary>
    Private Sub objYear1_cboTextSelectedIndexChanged(sender As Object, e As EventArgs) Handles objYear1.cboTextSelectedIndexChanged
        If FormLOAD Then
            Dim wr As Integer = vS1.ActiveSheet.ActiveRowIndex
            Dim wc As Integer = vS1.ActiveSheet.ActiveColumnIndex

            Dim wr_DB As Integer = vS2.ActiveSheet.ActiveRowIndex
            Dim wc_DB As Integer = vS2.ActiveSheet.ActiveColumnIndex

            Dim wDAT As String = ""
            Dim wDAT_DB As String = ""

            ' Nothing is drawn when vS1's active cell holds no date.
            If getCell(vS1, wc, wr) <> "" Then

                ' Builds yyyyMMdd from the combo texts with the month padded to two digits. For
                ' example, year 2024, month 2 and an active day of 20240131 give 20240231.
                wDAT = objYear1.cboText.Text & "" & Format(Int(objMonth1.cboText.Text), "00") & "" & Mid(CStr(getCell(vS1, wc, wr)), 7, 2)
                wDAT_DB = objYear2.cboText.Text & "" & Format(Int(objMonth2.cboText.Text), "00") & "" & Mid(CStr(getCell(vS2, wc_DB, wr_DB)), 7, 2)

                ' IsDate checks the built value as 2024/02/31-style text; a day past the month's
                ' end, as in the example above, fails this check.
                If IsDate(Format(Int(wDAT), "####/##/##")) = False Then

                    wDAT = DateAdd(DateInterval.Month, 1, CDate(Format(Int(wDAT), "####/##/##")))
                    wDAT = Replace(Replace(wDAT, "/", ""), "-", "")

                    wDAT = DateAdd(DateInterval.Day, -1, CDate(Format(Int(wDAT), "####/##/##")))
                    wDAT = Replace(Replace(wDAT, "/", ""), "-", "")
                End If

                Cal_Display(wDAT, wDAT_DB)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same steps as the objYear1 handler but driven by objYear2: the empty-cell guard reads vS2's
    ''' active cell, and the day check applies to the second date.
    ''' </summary>
    Private Sub objYear2_cboTextSelectedIndexChanged(sender As Object, e As EventArgs) Handles objYear2.cboTextSelectedIndexChanged
        If FormLOAD Then
            Dim wr As Integer = vS1.ActiveSheet.ActiveRowIndex
            Dim wc As Integer = vS1.ActiveSheet.ActiveColumnIndex

            Dim wr_DB As Integer = vS2.ActiveSheet.ActiveRowIndex
            Dim wc_DB As Integer = vS2.ActiveSheet.ActiveColumnIndex

            Dim wDAT As String = ""
            Dim wDAT_DB As String = ""

            If getCell(vS2, wc_DB, wr_DB) <> "" Then

                wDAT = objYear1.cboText.Text & "" & Format(Int(objMonth1.cboText.Text), "00") & "" & Mid(CStr(getCell(vS1, wc, wr)), 7, 2)
                wDAT_DB = objYear2.cboText.Text & "" & Format(Int(objMonth2.cboText.Text), "00") & "" & Mid(CStr(getCell(vS2, wc_DB, wr_DB)), 7, 2)

                If IsDate(Format(Int(wDAT_DB), "####/##/##")) = False Then

                    wDAT_DB = DateAdd(DateInterval.Month, 1, CDate(Format(Int(wDAT_DB), "####/##/##")))
                    wDAT_DB = Replace(Replace(wDAT_DB, "/", ""), "-", "")

                    wDAT_DB = DateAdd(DateInterval.Day, -1, CDate(Format(Int(wDAT_DB), "####/##/##")))
                    wDAT_DB = Replace(Replace(wDAT_DB, "/", ""), "-", "")
                End If

                Cal_Display(wDAT, wDAT_DB)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Handles a new month for the first calendar with the same steps as
    ''' objYear1_cboTextSelectedIndexChanged.
    ''' </summary>
    Private Sub objMonth1_cboTextSelectedIndexChanged(sender As Object, e As EventArgs) Handles objMonth1.cboTextSelectedIndexChanged
        If FormLOAD Then
            Dim wr As Integer = vS1.ActiveSheet.ActiveRowIndex
            Dim wc As Integer = vS1.ActiveSheet.ActiveColumnIndex

            Dim wr_DB As Integer = vS2.ActiveSheet.ActiveRowIndex
            Dim wc_DB As Integer = vS2.ActiveSheet.ActiveColumnIndex

            Dim wDAT As String = ""
            Dim wDAT_DB As String = ""

            If getCell(vS1, wc, wr) <> "" Then

                wDAT = objYear1.cboText.Text & "" & Format(Int(objMonth1.cboText.Text), "00") & "" & Mid(CStr(getCell(vS1, wc, wr)), 7, 2)
                wDAT_DB = objYear2.cboText.Text & "" & Format(Int(objMonth2.cboText.Text), "00") & "" & Mid(CStr(getCell(vS2, wc_DB, wr_DB)), 7, 2)

                If IsDate(Format(Int(wDAT), "####/##/##")) = False Then

                    wDAT = DateAdd(DateInterval.Month, 1, CDate(Format(Int(wDAT), "####/##/##")))
                    wDAT = Replace(Replace(wDAT, "/", ""), "-", "")

                    wDAT = DateAdd(DateInterval.Day, -1, CDate(Format(Int(wDAT), "####/##/##")))
                    wDAT = Replace(Replace(wDAT, "/", ""), "-", "")
                End If

                Cal_Display(wDAT, wDAT_DB)
            End If
        End If

    End Sub


    ''' <summary>
    ''' Month counterpart of objYear2_cboTextSelectedIndexChanged: the guard and the day check both
    ''' use the second calendar.
    ''' </summary>
    Private Sub objMonth2_cboTextSelectedIndexChanged(sender As Object, e As EventArgs) Handles objMonth2.cboTextSelectedIndexChanged
        If FormLOAD Then
            Dim wr As Integer = vS1.ActiveSheet.ActiveRowIndex
            Dim wc As Integer = vS1.ActiveSheet.ActiveColumnIndex

            Dim wr_DB As Integer = vS2.ActiveSheet.ActiveRowIndex
            Dim wc_DB As Integer = vS2.ActiveSheet.ActiveColumnIndex

            Dim wDAT As String = ""
            Dim wDAT_DB As String = ""

            If getCell(vS2, wc_DB, wr_DB) <> "" Then

                wDAT = objYear1.cboText.Text & "" & Format(Int(objMonth1.cboText.Text), "00") & "" & Mid(CStr(getCell(vS1, wc, wr)), 7, 2)
                wDAT_DB = objYear2.cboText.Text & "" & Format(Int(objMonth2.cboText.Text), "00") & "" & Mid(CStr(getCell(vS2, wc_DB, wr_DB)), 7, 2)

                If IsDate(Format(Int(wDAT_DB), "####/##/##")) = False Then

                    wDAT_DB = DateAdd(DateInterval.Month, 1, CDate(Format(Int(wDAT_DB), "####/##/##")))
                    wDAT_DB = Replace(Replace(wDAT_DB, "/", ""), "-", "")

                    wDAT_DB = DateAdd(DateInterval.Day, -1, CDate(Format(Int(wDAT_DB), "####/##/##")))
                    wDAT_DB = Replace(Replace(wDAT_DB, "/", ""), "-", "")
                End If

                Cal_Display(wDAT, wDAT_DB)
            End If
        End If
    End Sub
    Private Sub objYear1_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub objYear1_Load(sender As Object, e As EventArgs)

    End Sub

    Private Sub objMonth1_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub objYear2_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub objMonth2_Click(sender As Object, e As EventArgs)

    End Sub
End Class
