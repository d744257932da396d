' Provides shared production calculations and a period picker. CALC_LOSS scales a quantity or
' amount up by a loss percentage. CALC_JUL divides a quantity by a weekly rate, looked up from a
' GPYD band and a unit, and rounds any remainder up. CALC_DELI reads work dates from TPD16 and
' groups them into day, week or month entries. It binds those entries to a combo and then moves
' the selection to the entry that contains Pub.DAT. CALC_DELI writes the module-wide SQL string
' and the DS01 dataset and passes the shared connection cn, so it overwrites whatever another
' routine left in those slots.
Imports Microsoft.VisualBasic
Imports System
Imports System.Windows.Forms
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports System.Drawing.Printing

Module M_G_CALC

    ''' <summary>
    ''' Selects which rate column CALC_JUL uses within a band; the members start at 1, so an unset
    ''' _UNIT value of 0 matches neither case and yields 0.
    ''' </summary>
    Public Enum _UNIT
        KG = 1          ' 중량
        YD = 2          ' 길이
    End Enum

    ''' <summary>
    ''' Adds LOSS percent on top of Value: LOSS 5 and Value 200 give (1 + 0.05) * 200 = 210; LOSS 0
    ''' returns Value unchanged and a negative LOSS shrinks it.
    ''' </summary>
    Public Function CALC_LOSS(ByVal LOSS As Double, ByVal Value As Double) As Double
        ' 로스율, 로스율적용수량, 로스율적용금액 : (1 + (로스율 / 100)) * computaion
        '
        If IsNothing(LOSS) Or IsNothing(Value) Then
            CALC_LOSS = 0
        Else
            CALC_LOSS = (1 + (LOSS) / 100) * Value
        End If

    End Function

    ' ----------------------------------------------------------------------------------------
    ' 가공시방 임가공정의 주간량 및필요자수 구하기
    ' ----------------------------------------------------------------------------------------
    Public Function CALC_JUL(ByVal GPYD As Double, ByVal Value As Double, ByVal UNIT As _UNIT) As Integer
        ' GPYD 계산

        If IsNothing(GPYD) Or IsNothing(Value) Then
            CALC_JUL = 0
        Else
            Dim J As Integer = 0
            Dim WEEK_QTY As Double = 0

            ' Bands are tested top to bottom and the first matching Case wins, so a GPYD of
            ' exactly 150 takes the 0 To 150 rates, not the 150 To 200 ones; a negative GPYD
            ' matches no band and leaves WEEK_QTY at 0.
            Select Case GPYD
                Case 0 To 150
                    Select Case UNIT
                        Case _UNIT.KG : WEEK_QTY = 11
                        Case _UNIT.YD : WEEK_QTY = 73
                    End Select
                Case 150 To 200
                    Select Case UNIT
                        Case _UNIT.KG : WEEK_QTY = 15
                        Case _UNIT.YD : WEEK_QTY = 75
                    End Select
                Case 200 To 250
                    Select Case UNIT
                        Case _UNIT.KG : WEEK_QTY = 17
                        Case _UNIT.YD : WEEK_QTY = 68
                    End Select
                Case 250 To 300
                    Select Case UNIT
                        Case _UNIT.KG : WEEK_QTY = 18
                        Case _UNIT.YD : WEEK_QTY = 60
                    End Select
                ' Above 300 only KG has a rate; a YD request here leaves WEEK_QTY at 0, so the
                ' function returns 0.
                Case Is > 300
                    Select Case UNIT
                        Case _UNIT.KG : WEEK_QTY = 20
                    End Select
            End Select


            ' Ceiling division of Value by the weekly rate: Value 150 at 11 gives Int(13.6) = 13,
            ' and 150 Mod 11 = 7 is above 0, so the result is 14; a zero rate returns 0 instead of
            ' dividing by zero.
            If WEEK_QTY > 0 Then
                J = CInt(Int(Value / WEEK_QTY))
                If Value Mod WEEK_QTY > 0 Then J = J + 1
                CALC_JUL = J
            Else
                CALC_JUL = 0
            End If
        End If

    End Function

    ''' <summary>
    ''' OBJDELI_COMBO is typed Object, so ResumeLayout and cboText are resolved at run time and the
    ''' argument must expose both; any SEL other than DAY, WEEK or MON yields one fixed all-period
    ''' entry and no preselection.
    ''' </summary>
    Public Sub CALC_DELI(ByVal SEL As String, ByVal OBJDELI_COMBO As Object)

        Try

            ' Pub.DAT is treated below as eight-character yyyyMMdd text: year from characters 1-4
            ' and month from 5-6, compared with the yyyyMMdd halves of PERIOD.
            Dim DATE_SAVE As String = M_L_VAR.Pub.DAT
            Dim JJ As Integer = 0

            OBJDELI_COMBO.ResumeLayout(False)

            ' Copies TPD16 into a temp table, then derives for each work date DAY as yyyy-MM-dd,
            ' WEEK as yyyy-ww, MON as yyyy-MM and PERIOD as the week's span in style 112
            ' (yyyyMMdd).
            SQL = " SELECT * INTO #TPD16 FROM JWDB_VIET.DBO.TPD16 " & vbCrLf
            SQL += " SELECT " & vbCrLf
            SQL += " REPLACE(JAKUP_DATE, '/','-') DAY " & vbCrLf
            ' Week 53 is relabelled week 01 of the next year when DATEPART(DW) of January 1 of
            ' that year is not 7; RIGHT('00' + n, 2) pads single-digit weeks to two characters.
            SQL += " , RIGHT(CASE WHEN DATEPART( WK, ISNULL(REPLACE(JAKUP_DATE, '/',''), '')) = 53 AND DATEPART(DW,LEFT(ISNULL(REPLACE(JAKUP_DATE, '/',''),''),4) + '0101') <> 7 THEN CAST(CAST(LEFT(ISNULL(REPLACE(JAKUP_DATE, '/',''), ''), 4) AS INT) + 1  AS VARCHAR(8)) ELSE CAST(CAST(LEFT(ISNULL(REPLACE(JAKUP_DATE, '/',''), ''), 4) AS INT) AS VARCHAR(8)) END, 4)" & vbCrLf
            SQL += " 					+ '-' + RIGHT('00' + CASE WHEN DATEPART( WK, ISNULL(REPLACE(JAKUP_DATE, '/',''), '')) = 53 AND DATEPART(DW,LEFT(ISNULL(REPLACE(JAKUP_DATE, '/',''),''),4) + '0101') <> 7 THEN '01' ELSE CAST(DATEPART( WK, ISNULL(REPLACE(JAKUP_DATE, '/',''), '')) AS VARCHAR(8)) END, 2) WEEK " & vbCrLf
            SQL += " ,SUBSTRING(ISNULL(REPLACE(JAKUP_DATE, '/','-'), ''),1,7) MON " & vbCrLf
            ' DATEADD(WEEK, 0, d) is d itself; subtracting DATEPART(DW) and adding 1 lands on
            ' day-of-week 1, and adding 7 instead lands on day-of-week 7, so PERIOD is a
            ' 17-character yyyyMMdd~yyyyMMdd span.
            SQL += " ,CONVERT(NVARCHAR(8), DATEADD(DAY, (DATEPART(DW, DATEADD(WEEK, 0, ISNULL(JAKUP_DATE,''))) * -1) +1, DATEADD(WEEK, 0, ISNULL(JAKUP_DATE,''))), 112) " & vbCrLf
            SQL += "       + '~' + CONVERT(NVARCHAR(8), DATEADD(DAY, (DATEPART(DW, DATEADD(WEEK, 0, ISNULL(JAKUP_DATE, ''))) * -1) +7, DATEADD(WEEK, 0, ISNULL(JAKUP_DATE, ''))), 112) PERIOD	 " & vbCrLf
            SQL += " INTO #FINAL  " & vbCrLf
            SQL += " FROM #TPD16 " & vbCrLf

            SQL += " SELECT   " & vbCrLf

            ' SEL is written into the SQL as a column name, and the VB comparisons here are exact,
            ' so only the upper-case DAY, WEEK or MON select a per-period list.
            If SEL = "DAY" Then
                SQL += "  DISTINCT " & SEL & " AS DELI  " & vbCrLf
                ' A day entry spans just itself: yyyy-MM-dd becomes yyyyMMdd~yyyyMMdd, the same
                ' shape as the week PERIOD.
                SQL += " , REPLACE(DAY, '-', '') + '~' + REPLACE(DAY, '-', '') AS PERIOD " & vbCrLf
            ElseIf SEL = "WEEK" Then
                SQL += "  DISTINCT " & SEL & " + '주' AS DELI  " & vbCrLf
                SQL += " , PERIOD AS PERIOD " & vbCrLf
            ElseIf SEL = "MON" Then
                SQL += "  DISTINCT " & SEL & " + '월' AS DELI  " & vbCrLf
                ' Month PERIOD runs from the 1st to one day before the 1st of the next month, so
                ' it ends on that month's last day whatever its length.
                SQL += " , CONVERT(NVARCHAR(8),CAST(MON + '-01' AS DATETIME), 112) + '~' + CONVERT(NVARCHAR(8), DATEADD(DD,-1,DATEADD(MONTH, 1,CAST(MON + '-01' AS DATETIME))), 112) AS PERIOD " & vbCrLf
            Else
                SQL += " TOP 1 '전체' AS DELI  " & vbCrLf
                SQL += "  , '20010101~21001231' AS PERIOD  " & vbCrLf
            End If

            SQL += " fROM #FINAL  " & vbCrLf
            ' Both temp tables are dropped in the same batch, after the final SELECT has returned
            ' its rows.
            SQL += " DROP TABLE #TPD16 " & vbCrLf
            SQL += " DROP TABLE #FINAL  " & vbCrLf

            DS01 = M_G_DB.SqlDS(SQL, cn)
            Dim ARR_WEEK() As String

            If DS01.Tables(0).Rows.Count > 0 Then
                ' The combo binds to the table's DefaultView, so this text sort on yyyyMMdd PERIOD
                ' values gives chronological order, and the index loops below walk rows in that
                ' order.
                DS01.Tables(0).DefaultView.Sort = "PERIOD ASC"
                OBJDELI_COMBO.cboText.DataSource = DS01.Tables(0)
                OBJDELI_COMBO.cboText.DisplayMember = "DELI"                    'DisplayMember
                OBJDELI_COMBO.cboText.ValueMember = "PERIOD"                    'ValueMember

                If SEL = "DAY" Then

                    ' Each row is selected in turn so that SelectedValue yields its PERIOD; if no
                    ' row matches, the last row visited stays selected.
                    For JJ = 0 To DS01.Tables(0).Rows.Count - 1
                        OBJDELI_COMBO.cboText.SelectedIndex = JJ
                        ARR_WEEK = Split(OBJDELI_COMBO.cboText.SelectedValue, "~")

                        ' For entries more than two years before Pub.DAT's year, JJ jumps ahead to
                        ' the last row whose range ends before Pub.DAT instead of stepping row by
                        ' row. The For statement adds the remaining 1.
                        If Mid(DATE_SAVE, 1, 4) <> Mid(ARR_WEEK(0), 1, 4) And CDbl(Mid(ARR_WEEK(0), 1, 4)) < CDbl(Mid(DATE_SAVE, 1, 4)) - 2 Then
                            ' SUBSTRING(PERIOD, 10, 8) is the end date; if 400 rows end before
                            ' DATE_SAVE, JJ becomes 399 and the next pass reads row 400.
                            JJ = DS01.Tables(0).Select("SUBSTRING(PERIOD, 10, 8) < '" & DATE_SAVE & "'").Length - 1
                        ElseIf Mid(DATE_SAVE, 5, 2) <> Mid(ARR_WEEK(0), 5, 2) And CDbl(Mid(ARR_WEEK(0), 1, 4)) < CDbl(Mid(DATE_SAVE, 1, 4)) - 2 Then
                            JJ = DS01.Tables(0).Select("SUBSTRING(PERIOD, 10, 8) < '" & DATE_SAVE & "'").Length - 1
                        ElseIf (DATE_SAVE = ARR_WEEK(0)) And (DATE_SAVE = ARR_WEEK(1)) Then
                            OBJDELI_COMBO.cboText.SelectedIndex = JJ
                            Exit For
                        End If
                    Next
                ElseIf SEL = "WEEK" Then
                    ' Uses the same far-past skip as the DAY loop, so old weeks are passed over in
                    ' one jump.
                    For JJ = 0 To DS01.Tables(0).Rows.Count - 1
                        OBJDELI_COMBO.cboText.SelectedIndex = JJ
                        ARR_WEEK = Split(OBJDELI_COMBO.cboText.SelectedValue, "~")

                        If Mid(DATE_SAVE, 1, 4) <> Mid(ARR_WEEK(0), 1, 4) And CDbl(Mid(ARR_WEEK(0), 1, 4)) < CDbl(Mid(DATE_SAVE, 1, 4)) - 2 Then
                            JJ = DS01.Tables(0).Select("SUBSTRING(PERIOD, 10, 8) < '" & DATE_SAVE & "'").Length - 1
                        ElseIf Mid(DATE_SAVE, 5, 2) <> Mid(ARR_WEEK(0), 5, 2) And CDbl(Mid(ARR_WEEK(0), 1, 4)) < CDbl(Mid(DATE_SAVE, 1, 4)) - 2 Then
                            JJ = DS01.Tables(0).Select("SUBSTRING(PERIOD, 10, 8) < '" & DATE_SAVE & "'").Length - 1
                        ElseIf (DATE_SAVE >= ARR_WEEK(0)) And (DATE_SAVE <= ARR_WEEK(1)) Then
                            OBJDELI_COMBO.cboText.SelectedIndex = JJ
                            Exit For
                        End If
                    Next
                ElseIf SEL = "MON" Then
                    For JJ = 0 To DS01.Tables(0).Rows.Count - 1
                        OBJDELI_COMBO.cboText.SelectedIndex = JJ
                        ARR_WEEK = Split(OBJDELI_COMBO.cboText.SelectedValue, "~")

                        If Mid(DATE_SAVE, 1, 4) <> Mid(ARR_WEEK(0), 1, 4) And CDbl(Mid(ARR_WEEK(0), 1, 4)) < CDbl(Mid(DATE_SAVE, 1, 4)) - 2 Then
                            JJ = DS01.Tables(0).Select("SUBSTRING(PERIOD, 10, 8) < '" & DATE_SAVE & "'").Length - 1
                        ElseIf Mid(DATE_SAVE, 5, 2) <> Mid(ARR_WEEK(0), 5, 2) And CDbl(Mid(ARR_WEEK(0), 1, 4)) < CDbl(Mid(DATE_SAVE, 1, 4)) - 2 Then
                            JJ = DS01.Tables(0).Select("SUBSTRING(PERIOD, 10, 8) < '" & DATE_SAVE & "'").Length - 1
                        ElseIf (Mid(DATE_SAVE, 1, 6) = Mid(ARR_WEEK(0), 1, 6)) Then
                            OBJDELI_COMBO.cboText.SelectedIndex = JJ
                            Exit For
                        End If
                    Next
                End If
            End If
            OBJDELI_COMBO.ResumeLayout(True)

        Catch ex As Exception
            ' Query and binding errors alike are reported through MsgLogBox, and the sub returns
            ' without rethrowing, keeping whatever selection had been reached.
            MsgLogBox(ex)
        End Try


    End Sub

End Module
