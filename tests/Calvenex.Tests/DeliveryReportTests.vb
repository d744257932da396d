' J24 to J26 (추가레포트 › 2.납기관리): the remaining orders by delivery date, the progress plan and its detail, opened
' through F_MAIN's menu as the program joins them, searched and read back from the grid.
Imports Calvenex

Public Class DeliveryReportTests

    Public Sub New()
        FreshDatabase()
    End Sub

    Private Shared ReadOnly Today As String = Now.ToString("yyyyMMdd")
    ''' <summary>F4's delivery, five weeks on: a week of its own.</summary>
    Private Shared ReadOnly Later As Date = Now.Date.AddDays(35)

    ''' <summary>Main-work orders of 가나: F1 100 (all 100 shipped, 1000 each way), F2 50 (500, 20 produced), F4 30 (300, due
    ''' later); of 다라: F3 7 (70). A sample order F5 9 of 가나. All taken today by 김영업; F1 to F3 and F5 due today.</summary>
    Private Shared Sub PutOrders()
        Sql("INSERT INTO T_CUSTOMER (SJCODE, GCODE, GNAME) VALUES ('000000', 'G1', N'가나'), ('000000', 'G2', N'다라')")
        Sql("INSERT INTO TCFUSER (emp_code, password, emp_kname, team_code, use_ox) VALUES ('e1', 'x', N'김영업', '01', '0')")
        Sql("INSERT INTO T_ORDER (FILENO, PONO, STNO, GCODE, PERSON, PSEL, JDATE, NDATE) VALUES ('F1', 'P1', 'S1', 'G1', 'e1', '1', @p0, @p0), " &
            "('F2', 'P2', 'S2', 'G1', 'e1', '1', @p0, @p0), ('F3', 'P3', 'S3', 'G2', 'e1', '1', @p0, @p0), ('F4', 'P4', 'S4', 'G1', 'e1', '1', @p0, @p1), " &
            "('F5', 'P5', 'S5', 'G1', 'e1', '2', @p0, @p0)", Today, Later.ToString("yyyyMMdd"))
        Sql("INSERT INTO T_ORDER_INOUT (JDATE, SB, KIND, FILENO, SEQ, QTY, AMT) VALUES (@p0, '1', 'ORDER', 'F1', '1', 100, 1000), (@p0, '1', 'OUT', 'F1', '2', 100, 1000), " &
            "(@p0, '1', 'ORDER', 'F2', '1', 50, 500), (@p0, '1', 'PROD', 'F2', '2', 20, 0), (@p0, '1', 'ORDER', 'F3', '1', 7, 70), " &
            "(@p0, '1', 'ORDER', 'F4', '1', 30, 300), (@p0, '1', 'ORDER', 'F5', '1', 9, 90)", Today)
    End Sub

    Private Shared Function Open(Of T As Form)(main As F_MAIN, item As ToolStripMenuItem) As T
        Return OnUi(Function()
                        item.PerformClick()
                        Return main.MdiChildren.OfType(Of T)().Last()
                    End Function)
    End Function

    Private Shared Function Cell(s As FarPoint.Win.Spread.FpSpread, r As Integer, c As Integer) As String
        Return OnUi(Function() s.ActiveSheet.Cells(r, c).Text.Trim())
    End Function

    ''' <summary>0032 lists the week picked, by week (주 계) and in all (합 계); 0033 spreads the orders over one block a delivery
    ''' date, each headed by its date and led by the group number. Main work only: the sample F5 is never listed.</summary>
    <Fact>
    Public Sub RemainderByDeliveryWeekListsThatWeekAndTheDetailOneBlockADate()
        PutOrders()
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            Dim f = Open(Of P_RPT_ORDER_REMAINDER_DELI)(main, main.RPTNO_0032_PRCCD)    ' this week
            OnUi(Sub() f.btnSearch.PerformClick())
            Assert.Empty(Messages)
            Dim p = 18
            Assert.Equal({"F1", "F2", "계", "F3", "계"}, Enumerable.Range(p, 5).Select(Function(r) Cell(f.vS1, r, 2)))
            Assert.Equal("150", Cell(f.vS1, p + 2, 8))             ' 가나: 100 + 50
            Assert.Equal("주 계", Cell(f.vS1, p + 5, 0))
            Assert.Equal("157", Cell(f.vS1, p + 5, 8))             ' 100 + 50 + 7: F4 is due another week, F5 is a sample
            Assert.Equal("+57", Cell(f.vS1, p + 5, 13))            ' 잔량 0 + 50 + 7
            Assert.Equal("합 계", Cell(f.vS1, p + 6, 0))
            Dim sunday = Later.AddDays(-CInt(Later.DayOfWeek))
            OnUi(Sub()
                     f.OBJDELI_COMBO.cboText.SelectedValue = sunday.ToString("yyyyMMdd") & "~" & sunday.AddDays(6).ToString("yyyyMMdd")
                     f.btnSearch.PerformClick()
                 End Sub)
            Assert.Equal("F4", Cell(f.vS1, p, 2))
            Assert.Equal("주 계", Cell(f.vS1, p + 2, 0))
            Assert.Equal("30", Cell(f.vS1, p + 2, 8))
            Assert.Equal("", Cell(f.vS1, p + 4, 2))                ' nothing after the 합 계 row

            Dim d = Open(Of P_RPT_ORDER_REMAINDER_DELI)(main, main.RPTNO_0033_PRCCD)   ' 세부(전체): every delivery date
            OnUi(Sub() d.btnSearch.PerformClick())
            Assert.Empty(Messages)
            Assert.Equal({"오더", Today, Later.ToString("yyyyMMdd")}, {Cell(d.vS1, p - 2, 2), Cell(d.vS1, p - 2, 6), Cell(d.vS1, p - 2, 10)})
            Assert.Equal({"F1", "F2", "F4", "계", "F3", "계"}, Enumerable.Range(p, 6).Select(Function(r) Cell(d.vS1, r, 2)))
            Assert.Equal({"100", "", "", ""}, {Cell(d.vS1, p, 6), Cell(d.vS1, p, 7), Cell(d.vS1, p, 10), Cell(d.vS1, p, 11)})   ' F1: nothing left
            Assert.Equal({"", "", "30", "30"}, {Cell(d.vS1, p + 2, 6), Cell(d.vS1, p + 2, 7), Cell(d.vS1, p + 2, 10), Cell(d.vS1, p + 2, 11)})
            Assert.Equal({"150", "50", "30", "30"}, {Cell(d.vS1, p + 3, 6), Cell(d.vS1, p + 3, 7), Cell(d.vS1, p + 3, 10), Cell(d.vS1, p + 3, 11)})   ' 가나 계
            Assert.Equal({"2", "2", "2"}, {Cell(d.vS1, p + 4, 0), Cell(d.vS1, p + 4, 4), Cell(d.vS1, p + 4, 8)})   ' 다라 is group 2 in every block
            Assert.Equal("합 계", Cell(d.vS1, p + 6, 1))
            Assert.Equal({"157", "57", "30", "30"}, {Cell(d.vS1, p + 6, 6), Cell(d.vS1, p + 6, 7), Cell(d.vS1, p + 6, 10), Cell(d.vS1, p + 6, 11)})
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    ''' <summary>0034: the amounts in 오더금액/출고금액, a company's total line with its 오더수량.</summary>
    <Fact>
    Public Sub ProgressPlanShowsTheAmountsAndTheTotalsOrderQuantity()
        PutOrders()
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            Dim f = Open(Of P_RPT_ORDER_PROGRESS_PLAN)(main, main.RPTNO_0034_PRCCD)
            OnUi(Sub() f.btnSearch.PerformClick())
            Assert.Empty(Messages)
            Dim p = 19
            Assert.Equal({"F1", "김영업", "1000", "1000"}, {Cell(f.vS1, p, 1), Cell(f.vS1, p, 5), Cell(f.vS1, p, 15), Cell(f.vS1, p, 16)})
            Assert.Equal({"F2", "50", "500"}, {Cell(f.vS1, p + 1, 1), Cell(f.vS1, p + 1, 14), Cell(f.vS1, p + 1, 15)})   ' 잔량 50 - 0
            Assert.Equal({"계", "180", "80", "1800"}, {Cell(f.vS1, p + 3, 3), Cell(f.vS1, p + 3, 8), Cell(f.vS1, p + 3, 14), Cell(f.vS1, p + 3, 15)})   ' 가나: 100 + 50 + 30
            Assert.Equal({"전체합계", "187", "1870", "1000"}, {Cell(f.vS1, p + 6, 0), Cell(f.vS1, p + 6, 8), Cell(f.vS1, p + 6, 15), Cell(f.vS1, p + 6, 16)})
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    ''' <summary>0036: the headings stay 오더수량 ... 출고금액, 출고금액 is filled, 미출고 is signed.</summary>
    <Fact>
    Public Sub ProgressPlanDetailKeepsItsHeadingsAndFillsTheShippedAmount()
        PutOrders()
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            Dim f = Open(Of P_RPT_TNA_NEW)(main, main.RPTNO_0036_PRCCD)
            OnUi(Sub() f.btnSearch.PerformClick())
            Assert.Empty(Messages)
            Dim p = 18
            Assert.Equal({"오더수량", "필요수량", "미출고", "출고금액"}, {Cell(f.vS1, p - 1, 8), Cell(f.vS1, p - 1, 9), Cell(f.vS1, p - 1, 13), Cell(f.vS1, p - 1, 15)})
            Assert.Equal({"F1", "1000", "1000"}, {Cell(f.vS1, p, 2), Cell(f.vS1, p, 14), Cell(f.vS1, p, 15)})
            Assert.Equal("+50", Cell(f.vS1, p + 1, 13))            ' F2: 50 - 0 still to ship
            Assert.Equal({"합계", "+187", "+87", "1870", "1000"}, {Cell(f.vS1, p + 6, 3), Cell(f.vS1, p + 6, 8), Cell(f.vS1, p + 6, 13), Cell(f.vS1, p + 6, 14), Cell(f.vS1, p + 6, 15)})   ' 100 + 50 + 30 + 7; 0 + 50 + 30 + 7
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub
End Class
