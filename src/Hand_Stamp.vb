' Feeds a Crystal Reports viewer on the HAND_STAMP form and computes a multi-year average of
' weighted transaction quantities through SqlClient. The resize handler keeps the viewer filling
' the form. The averaging property queries SM0500 once per calendar year and divides the combined
' total by a fixed 20. The two print routines each run 부품재고_최적화_계산식 for the standard-date month,
' then fill named text objects and the parameter_dtpSTD_DATE parameter of the report passed to
' them. Because of this, the form's date pickers, radio buttons and worker combo must hold their
' values before either routine is called.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Partial Public Class HAND_STAMP
    ''' <summary>
    ''' Double fields, one per STOCK_ name, each starting at zero and living as long as the form
    ''' instance.
    ''' </summary>
    Dim STOCK_큰수강화 As Double = 0D
    Dim STOCK_볼트 As Double = 0d
    Dim STOCK_압박봉 As Double = 0d
    Dim STOCK_PLATE_스페이서 AS Double = 0d
    Dim STOCK_유니버설_PLATE As Double = 0d
    Dim STOCK_Tie_Rod As Double = 0d
    Dim STOCK_Mount_Assy As Double = 0d
    ''' <summary>
    ''' Keeps the report viewer as wide as the form and 60 units shorter than the form's height,
    ''' recomputed on every resize.
    ''' </summary>
    Private Sub REPORT_RESIZE(sender As Object, e As EventArgs) Handles MyBase.Resize
        crystal_REPORT.Width = Width
        crystal_REPORT.Height = Height - 60
    End Sub

    ''' <summary>
    ''' Returns the mean yearly total of TR_QTY times TR_KG_RATE over the 20 calendar years the
    ''' query names. Only NORMAL-S and NORMAL-P transactions count, and only where the equipment and
    ''' location codes contain the given text and the unit equals Unit exactly. Years with no
    ''' matching rows still count in the divisor: totals of 100 in one year and 300 in another give
    ''' 400 / 20 = 20, not 200.
    ''' </summary>
    ReadOnly Property 계산식_이동평균(장비코드 As String, 보관위치 As String, Unit As String) As Double

        Get
            '장비코드를 적어주면 2002년 부터 2021년 까지 평균을 냅니다. 
            '보관위치 값을 적어주면 해당 보관위치에 있는 재고의 수량만 구할수 있습니다. 
            '수량의 단위를 적어주어야 하기 때문에 적어주었습니다. 
            'ex) 계산식_이동평균('장비코드', '보관위치', '단위')
            '넘어온 값을 변형하지 마시고, 그대로 사용하여야 합니다. 


            Call connection()
            Dim Sql As String = ""

            Dim d As New DataTable


            Dim Temp As String = ""
            Dim Temp2 As Double = 0
            Dim Temp3 As Double = 0
            Dim Temp4 As Double = 0
            Dim Temp5 As Double = 0
            Dim Temp6 As Double = 0
            Dim Var300 As Double = 0



            ' One UNION branch per calendar year, with both date bounds inclusive. Each branch is
            ' an aggregate without GROUP BY, so it returns one row even when nothing matches, and
            ' TR_QTY is NULL then. UNION ALL keeps every branch row, so the result
            ' holds 20 rows.
            Sql = "
            select sysdate as SO_DATE, SUM(TR_QTY * TR_KG_RATE) as TR_QTY from SM0500 where tr_date >= '20020101' AND TR_DATE <='20021231' and EQ_CODE LIKE '%' + @EQ_CODE + '%' and tr_Type in ('NORMAL-S','NORMAL-P') and LOC_CODE like '%' + @LOC_CODE + '%' and UNIT = @UNIT 
            UNION ALL 
            select sysdate as SO_DATE, SUM(TR_QTY * TR_KG_RATE) as TR_QTY from SM0500 where tr_date >= '20030101' AND TR_DATE <='20031231' and EQ_CODE LIKE '%' + @EQ_CODE + '%' and tr_Type in ('NORMAL-S','NORMAL-P') and LOC_CODE like '%' + @LOC_CODE + '%' and UNIT = @UNIT 
            UNION ALL 
            select sysdate as SO_DATE, SUM(TR_QTY * TR_KG_RATE) as TR_QTY from SM0500 where tr_date >= '20040101' AND TR_DATE <='20041231' and EQ_CODE LIKE '%' + @EQ_CODE + '%' and tr_Type in ('NORMAL-S','NORMAL-P') and LOC_CODE like '%' + @LOC_CODE + '%' and UNIT = @UNIT 
            UNION ALL 
            select sysdate as SO_DATE, SUM(TR_QTY * TR_KG_RATE) as TR_QTY from SM0500 where tr_date >= '20050101' AND TR_DATE <='20051231' and EQ_CODE LIKE '%' + @EQ_CODE + '%' and tr_Type in ('NORMAL-S','NORMAL-P') and LOC_CODE like '%' + @LOC_CODE + '%' and UNIT = @UNIT 
            UNION ALL 
            select sysdate as SO_DATE, SUM(TR_QTY * TR_KG_RATE) as TR_QTY from SM0500 where tr_date >= '20060101' AND TR_DATE <='20061231' and EQ_CODE LIKE '%' + @EQ_CODE + '%' and tr_Type in ('NORMAL-S','NORMAL-P') and LOC_CODE like '%' + @LOC_CODE + '%' and UNIT = @UNIT 
            UNION ALL 
            select sysdate as SO_DATE, SUM(TR_QTY * TR_KG_RATE) as TR_QTY from SM0500 where tr_date >= '20070101' AND TR_DATE <='20071231' and EQ_CODE LIKE '%' + @EQ_CODE + '%' and tr_Type in ('NORMAL-S','NORMAL-P') and LOC_CODE like '%' + @LOC_CODE + '%' and UNIT = @UNIT 
            UNION ALL 
            select sysdate as SO_DATE, SUM(TR_QTY * TR_KG_RATE) as TR_QTY from SM0500 where tr_date >= '20080101' AND TR_DATE <='20081231' and EQ_CODE LIKE '%' + @EQ_CODE + '%' and tr_Type in ('NORMAL-S','NORMAL-P') and LOC_CODE like '%' + @LOC_CODE + '%' and UNIT = @UNIT 
            UNION ALL 
            select sysdate as SO_DATE, SUM(TR_QTY * TR_KG_RATE) as TR_QTY from SM0500 where tr_date >= '20090101' AND TR_DATE <='20091231' and EQ_CODE LIKE '%' + @EQ_CODE + '%' and tr_Type in ('NORMAL-S','NORMAL-P') and LOC_CODE like '%' + @LOC_CODE + '%' and UNIT = @UNIT 
            UNION ALL 
            select sysdate as SO_DATE, SUM(TR_QTY * TR_KG_RATE) as TR_QTY from SM0500 where tr_date >= '20100101' AND TR_DATE <='20101231' and EQ_CODE LIKE '%' + @EQ_CODE + '%' and tr_Type in ('NORMAL-S','NORMAL-P') and LOC_CODE like '%' + @LOC_CODE + '%' and UNIT = @UNIT 
            UNION ALL 
            select sysdate as SO_DATE, SUM(TR_QTY * TR_KG_RATE) as TR_QTY from SM0500 where tr_date >= '20110101' AND TR_DATE <='20111231' and EQ_CODE LIKE '%' + @EQ_CODE + '%' and tr_Type in ('NORMAL-S','NORMAL-P') and LOC_CODE like '%' + @LOC_CODE + '%' and UNIT = @UNIT 
            UNION ALL 
            select sysdate as SO_DATE, SUM(TR_QTY * TR_KG_RATE) as TR_QTY from SM0500 where tr_date >= '20120101' AND TR_DATE <='20121231' and EQ_CODE LIKE '%' + @EQ_CODE + '%' and tr_Type in ('NORMAL-S','NORMAL-P') and LOC_CODE like '%' + @LOC_CODE + '%' and UNIT = @UNIT 
            UNION ALL 
            select sysdate as SO_DATE, SUM(TR_QTY * TR_KG_RATE) as TR_QTY from SM0500 where tr_date >= '20130101' AND TR_DATE <='20131231' and EQ_CODE LIKE '%' + @EQ_CODE + '%' and tr_Type in ('NORMAL-S','NORMAL-P') and LOC_CODE like '%' + @LOC_CODE + '%' and UNIT = @UNIT 
            UNION ALL 
            select sysdate as SO_DATE, SUM(TR_QTY * TR_KG_RATE) as TR_QTY from SM0500 where tr_date >= '20140101' AND TR_DATE <='20141231' and EQ_CODE LIKE '%' + @EQ_CODE + '%' and tr_Type in ('NORMAL-S','NORMAL-P') and LOC_CODE like '%' + @LOC_CODE + '%' and UNIT = @UNIT 
            UNION ALL 
            select sysdate as SO_DATE, SUM(TR_QTY * TR_KG_RATE) as TR_QTY from SM0500 where tr_date >= '20150101' AND TR_DATE <='20151231' and EQ_CODE LIKE '%' + @EQ_CODE + '%' and tr_Type in ('NORMAL-S','NORMAL-P') and LOC_CODE like '%' + @LOC_CODE + '%' and UNIT = @UNIT 
            UNION ALL 
            select sysdate as SO_DATE, SUM(TR_QTY * TR_KG_RATE) as TR_QTY from SM0500 where tr_date >= '20160101' AND TR_DATE <='20161231' and EQ_CODE LIKE '%' + @EQ_CODE + '%' and tr_Type in ('NORMAL-S','NORMAL-P') and LOC_CODE like '%' + @LOC_CODE + '%' and UNIT = @UNIT 
            UNION ALL 
            select sysdate as SO_DATE, SUM(TR_QTY * TR_KG_RATE) as TR_QTY from SM0500 where tr_date >= '20170101' AND TR_DATE <='20171231' and EQ_CODE LIKE '%' + @EQ_CODE + '%' and tr_Type in ('NORMAL-S','NORMAL-P') and LOC_CODE like '%' + @LOC_CODE + '%' and UNIT = @UNIT 
            UNION ALL 
            select sysdate as SO_DATE, SUM(TR_QTY * TR_KG_RATE) as TR_QTY from SM0500 where tr_date >= '20180101' AND TR_DATE <='20181231' and EQ_CODE LIKE '%' + @EQ_CODE + '%' and tr_Type in ('NORMAL-S','NORMAL-P') and LOC_CODE like '%' + @LOC_CODE + '%' and UNIT = @UNIT 
            UNION ALL 
            select sysdate as SO_DATE, SUM(TR_QTY * TR_KG_RATE) as TR_QTY from SM0500 where tr_date >= '20190101' AND TR_DATE <='20191231' and EQ_CODE LIKE '%' + @EQ_CODE + '%' and tr_Type in ('NORMAL-S','NORMAL-P') and LOC_CODE like '%' + @LOC_CODE + '%' and UNIT = @UNIT 
            UNION ALL 
            select sysdate as SO_DATE, SUM(TR_QTY * TR_KG_RATE) as TR_QTY from SM0500 where tr_date >= '20200101' AND TR_DATE <='20201231' and EQ_CODE LIKE '%' + @EQ_CODE + '%' and tr_Type in ('NORMAL-S','NORMAL-P') and LOC_CODE like '%' + @LOC_CODE + '%' and UNIT = @UNIT 
            UNION ALL 
            select sysdate as SO_DATE, SUM(TR_QTY * TR_KG_RATE) as TR_QTY from SM0500 where tr_date >= '20210101' AND TR_DATE <='20211231' and EQ_CODE LIKE '%' + @EQ_CODE + '%' and tr_Type in ('NORMAL-S','NORMAL-P') and LOC_CODE like '%' + @LOC_CODE + '%' and UNIT = @UNIT 
            order by SO_DATE asc	"


            ' Cmd and Adt are not declared in this property, so each evaluation replaces whatever
            ' command and adapter they held. The arguments go in as parameters rather than being
            ' joined into the SQL text, and a Nothing argument is sent as an empty string instead.
            Cmd = New SqlClient.SqlCommand(Sql, SqlCon)
            ' The LIKE pattern wraps the code in wildcards, so this is a substring match: a code
            ' of 'A1' also selects 'XA12'.
            Cmd.Parameters.AddWithValue("@EQ_CODE", If(장비코드, ""))
            Cmd.Parameters.AddWithValue("@LOC_CODE", If(보관위치, ""))
            ' UNIT is compared with =, so unlike the two codes it must match in full.
            Cmd.Parameters.AddWithValue("@UNIT", If(Unit, ""))
            Adt = New SqlClient.SqlDataAdapter
            Adt.SelectCommand = Cmd
            ' Fill appends the query's rows, one per year branch, to the empty table d.
            Adt.Fill(d)

            Temp = ""
            Temp2 = 0
            Temp3 = 0
            Temp4 = 0
            Temp5 = 0
            Temp6 = 0
            Var300 = 0


            ' One slot per year branch; the query yields exactly 20 rows, so the loop fills every
            ' slot.
            Dim Data(0 To 19) As Double

            For i As Integer = 0 To d.Rows.Count - 1
                ' A year with no matching rows comes back with a NULL sum and is stored as 0. All
                ' rows carry the same SO_DATE, so the ORDER BY does not fix which year lands in
                ' which slot. The slots are only summed, so that order does not change the result.
                Data(i) = If(IsDBNull(d.Rows(i)("TR_QTY")), 0D, CDbl(d.Rows(i)("TR_QTY")))

            Next i

            ' Divides by a fixed 20 rather than by the number of years with activity.
            Return (Data(0) + Data(1) + Data(2) + Data(3) + Data(4) + Data(5) + Data(6) + Data(7) + Data(8) + Data(9) + _
                         Data(10) + Data(11) + Data(12) + Data(13) + Data(14) + Data(15) + Data(16) + Data(17) + Data(18) + Data(19)) / 20



        End Get
    End Property

    ''' <summary>
    ''' Prepares crRpt for the selected report type and standard month. It first runs 부품재고_최적화_계산식
    ''' for that month. It then writes the title, header, period labels and worker into named text
    ''' objects. Finally, it replaces the values of parameter_dtpSTD_DATE with the same month.
    ''' </summary>
    Sub PrintReport(crRpt As ReportDocument)
        Dim crParaDiscreteValue As ParameterDiscreteValue
        Dim crParameterFieldDefinitions As ParameterFieldDefinitions
        Dim crParameterFieldDefinition As ParameterFieldDefinition
        Dim crParameterValues As ParameterValues
        Dim sReportTitle As String = ""

        ' Runs before any report text is set, with the standard date passed as a six-character
        ' year-month string.
        Call 부품재고_최적화_계산식(dtp_STD_DATE.Value.ToString("yyyyMM"))

        ' The radio buttons pick the title. 전체 and 정비부자재 give the same title. If none of the four
        ' is checked, sReportTitle stays empty and Text4 keeps the text the report already had.
        If rdo_전체.Checked = True Then
            sReportTitle = "수강부 소모품 / 정비부자재 사용 내역"
            crRpt.ReportDefinition.ReportObjects("Text4").Text = "수강부 소모품 / 정비부자재 사용 내역"

        ElseIf rdo_정비부자재.Checked = True Then
            sReportTitle = "수강부 소모품 / 정비부자재 사용 내역"
            crRpt.ReportDefinition.ReportObjects("Text4").Text = "수강부 소모품 / 정비부자재 사용 내역"

        ElseIf rdo_계기교정.Checked = True Then
            sReportTitle = "계기교정자재 사용 내역"
            crRpt.ReportDefinition.ReportObjects("Text4").Text = "계기교정자재 사용 내역"

        ElseIf rdo_구매지급.Checked = True Then
            sReportTitle = "내부구매 / 외부구매 지급자재 사용 내역"
            crRpt.ReportDefinition.ReportObjects("Text4").Text = "내부구매 / 외부구매 지급자재 사용 내역"

        End If

        With crRpt

            ' Fixed header text, identical in both print routines.
            .ReportDefinition.ReportObjects("Text1").Text = "샘플냉난방"
            .ReportDefinition.ReportObjects("Text2").Text = "샘플시 예시로 1"
            .ReportDefinition.ReportObjects("Text3").Text = "TEL : 000)000-0000"

            ' Mid is 1-based: characters 1–4 of the yyyyMM string are the year, and characters 5–6
            ' are the month.
            .ReportDefinition.ReportObjects("Text10").Text = Mid(dtp_RPT_TITLE01.Value.ToString("yyyyMM"), 1, 4)
            .ReportDefinition.ReportObjects("Text15").Text = Mid(dtp_RPT_TITLE01.Value.ToString("yyyyMM"), 5, 2)

            ' The month before dtp_RPT_TITLE01. AddMonths rolls the year back too, so a January
            ' date yields December of the prior year.
            .ReportDefinition.ReportObjects("Text108").Text = Mid((dtp_RPT_TITLE01.Value.AddMonths(-1)).ToString("yyyyMM"), 1, 4)
            .ReportDefinition.ReportObjects("Text18").Text = Mid((dtp_RPT_TITLE01.Value.AddMonths(-1)).ToString("yyyyMM"), 5, 2)

            .ReportDefinition.ReportObjects("Text6").Text = Mid(dtp_STD_DATE.Value.ToString("yyyyMM"), 1, 4)
            .ReportDefinition.ReportObjects("Text7").Text = Mid(dtp_STD_DATE.Value.ToString("yyyyMM"), 5, 2)
            .ReportDefinition.ReportObjects("Text8").Text = cbo_WORKER.Text

            ' Text5 repeats the title chosen above and is empty when no radio button is checked.
            .ReportDefinition.ReportObjects("Text5").Text = sReportTitle
            .ReportDefinition.ReportObjects("Text13").Text = dtp_RPT_TITLE03.Value.ToString("yyyy")

            ' Text130 is the year after Text13; the year string is parsed back to an integer to
            ' add one.
            .ReportDefinition.ReportObjects("Text130").Text = (CInt(dtp_RPT_TITLE03.Value.ToString("yyyy")) + 1).ToString()

            Dim dt As DateTime = dtp_STD_DATE.Value
            ' Year and month come from dt, but the day comes from one month later. AddMonths
            ' clamps to the last day of a shorter month, so a 31st followed by a 30-day month
            ' prints 30. Otherwise the day equals dt's own day.
            .ReportDefinition.ReportObjects("Text11").Text = dt.ToString("yyyy") & "년 " & dt.ToString("MM") & "월 " & dt.AddMonths(1).ToString("dd") & "일"
        End With

        '--------------------------------------매개변수--------------------------------------------

        crParameterFieldDefinitions = crRpt.DataDefinition.ParameterFields
        '변수명
        crParameterFieldDefinition = crParameterFieldDefinitions.Item("parameter_dtpSTD_DATE")
        crParameterValues = crParameterFieldDefinition.CurrentValues
        ' Existing current values are cleared first, so the parameter ends up holding exactly one
        ' discrete value: the standard month as yyyyMM.
        crParameterValues.Clear()
        crParaDiscreteValue = New ParameterDiscreteValue
        '값

        crParaDiscreteValue.Value = Format(dtp_STD_DATE.Value, "yyyyMM")

        crParameterValues.Add(crParaDiscreteValue)
        crParaDiscreteValue = Nothing


        Return
    End Sub
    ''' <summary>
    ''' Same setup as PrintReport but without the radio-button title. Text5 is set to an empty
    ''' string, and Text4, Text10, Text15, Text108 and Text18 keep whatever the report holds. After
    ''' 부품재고_최적화_계산식, it also runs CRYSTAL_CALCUALTION_ver02 for the standard month with '%' as the
    ''' second argument.
    ''' </summary>
    Sub PrintReport1(crRpt As ReportDocument)
        Dim crParaDiscreteValue As ParameterDiscreteValue
        Dim crParameterFieldDefinitions As ParameterFieldDefinitions
        Dim crParameterFieldDefinition As ParameterFieldDefinition
        Dim crParameterValues As ParameterValues
        Dim sReportTitle As String = ""


        With crRpt
            Call 부품재고_최적화_계산식(dtp_STD_DATE.Value.ToString("yyyyMM"))
            ' Mid(..., 1, 6) of a six-character yyyyMM string returns the whole string.
            Call CRYSTAL_CALCUALTION_ver02(Mid(Me.dtp_STD_DATE.Value.ToString("yyyyMM"), 1, 6), "%")

            .ReportDefinition.ReportObjects("Text1").Text = "샘플냉난방"
            .ReportDefinition.ReportObjects("Text2").Text = "샘플시 예시로 1"
            .ReportDefinition.ReportObjects("Text3").Text = "TEL : 000)000-0000"


            .ReportDefinition.ReportObjects("Text6").Text = Mid(dtp_STD_DATE.Value.ToString("yyyyMM"), 1, 4)
            .ReportDefinition.ReportObjects("Text7").Text = Mid(dtp_STD_DATE.Value.ToString("yyyyMM"), 5, 2)
            .ReportDefinition.ReportObjects("Text8").Text = cbo_WORKER.Text

            .ReportDefinition.ReportObjects("Text5").Text = sReportTitle
            .ReportDefinition.ReportObjects("Text13").Text = dtp_RPT_TITLE03.Value.ToString("yyyy")

            .ReportDefinition.ReportObjects("Text130").Text = (CInt(dtp_RPT_TITLE03.Value.ToString("yyyy")) + 1).ToString()

            Dim dt As DateTime = dtp_STD_DATE.Value
            ' Same day rule as in PrintReport: the day is taken from one month after dt.
            .ReportDefinition.ReportObjects("Text11").Text = dt.ToString("yyyy") & "년 " & dt.ToString("MM") & "월 " & dt.AddMonths(1).ToString("dd") & "일"
        End With

        '--------------------------------------매개변수--------------------------------------------

        crParameterFieldDefinitions = crRpt.DataDefinition.ParameterFields
        '변수명
        crParameterFieldDefinition = crParameterFieldDefinitions.Item("parameter_dtpSTD_DATE")
        crParameterValues = crParameterFieldDefinition.CurrentValues
        ' As in PrintReport, the parameter is reset to the single yyyyMM value.
        crParameterValues.Clear()
        crParaDiscreteValue = New ParameterDiscreteValue
        '값

        crParaDiscreteValue.Value = Format(dtp_STD_DATE.Value, "yyyyMM")

        crParameterValues.Add(crParaDiscreteValue)
        crParaDiscreteValue = Nothing


        Return
    End Sub


End Class
