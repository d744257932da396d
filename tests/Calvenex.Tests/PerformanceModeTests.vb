' The modes the title or a 구분 choice picks in the stock and performance reports: P_RPT_PRODOUT_STOCK2's year and
' week checks, the 영업/생산 and 관리 accounts of P_RPT_PROFIT_LOSS_SALES and P_RPT_PROFIT_LOSS_M, P_RPT_TARGET_SULBI's comparisons and 작업구분 ticks.
Imports Calvenex

Public Class PerformanceModeTests
    ' Open, Rows and Choose: PerformanceReportTests' helpers

    Public Sub New()
        FreshDatabase()
    End Sub

    <Fact>
    Public Sub YearAndWeekChecksCountTheirDatesOnly()
        ' a week (Sunday to Saturday) in June of last year, which the work calendar lists
        Dim sunday = New Date(Now.Year - 1, 6, 10)
        sunday = sunday.AddDays(-sunday.DayOfWeek)
        Dim saturday = sunday.AddDays(6)
        Dim d = Function(x As Date) x.ToString("yyyyMMdd")
        ' F-1 due in the week, F-2 in the year (January), F-3 the year before
        Sql("INSERT INTO T_CUSTOMER (SJCODE, GCODE, GNAME) VALUES ('000000', 'G1', N'업체1')")
        Sql("INSERT INTO T_ORDER (FILENO, PONO, STNO, GCODE, PSEL, NDATE) VALUES ('F-1', 'PO-1', 'ST-1', 'G1', '1', @p0), ('F-2', 'PO-2', 'ST-2', 'G1', '', @p1), ('F-3', 'PO-3', 'ST-3', 'G1', '1', @p2)",
            d(sunday.AddDays(3)), d(New Date(Now.Year - 1, 1, 15)), d(New Date(Now.Year - 2, 12, 30)))
        For Each r In {New Object() {"F-1", sunday.AddDays(-7), "NEED", 110}, New Object() {"F-1", saturday, "OUT", 100},      ' before and in the week
                       New Object() {"F-1", saturday.AddDays(1), "OUT", 999},                                               ' after the date
                       New Object() {"F-2", New Date(Now.Year - 1, 1, 2), "NEED", 50}, New Object() {"F-2", New Date(Now.Year - 2, 12, 20), "OUT", 30},
                       New Object() {"F-3", New Date(Now.Year - 2, 12, 1), "NEED", 20}}
            Sql("INSERT INTO T_ORDER_INOUT (JDATE, SB, KIND, FILENO, SEQ, PRCCD, QTY) VALUES (@p0, '1', @p1, @p2, '1', 'K', @p3)", d(CDate(r(1))), r(2), r(0), r(3))
        Next
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            Dim all = PerformanceReportTests.Open(Of P_RPT_PRODOUT_STOCK2)(main, Function(m) m.RPTNO_0137)
            Dim yearly = PerformanceReportTests.Open(Of P_RPT_PRODOUT_STOCK2)(main, Function(m) m.RPTNO_0146)
            For Each f In {all, yearly}
                OnUi(Sub()
                         f.objDATE.SDATE = saturday
                         f.btnSearch.PerformClick()
                     End Sub)
            Next
            Dim week = PerformanceReportTests.Open(Of P_RPT_PRODOUT_STOCK2)(main, Function(m) m.RPTNO_0138)
            OnUi(Sub()
                     week.OBJDELI_COMBO.cboText.SelectedValue = d(sunday) & "~" & d(saturday)
                     week.btnSearch.PerformClick()
                 End Sub)
            Assert.Empty(Messages)
            ' each order with its movements up to the date, whenever made: F-1 NEED 110 − OUT 100 = +10 (its 999 after the date left
            ' out), F-2 50 − 30 = +20, F-3 20 − 0 = +20; 재고 IN 0 − OUT
            Dim f1 = "F-1|110||100|+10|-100", f2 = "F-2|50||30|+20|-30", f3 = "F-3|20|||+20|"
            ' FILENO | 작지출고 | 생산 | 실제출고 | 차이 | 재고 of the n orders listed, then the label of the row after them
            Dim listed = Function(f As P_RPT_PRODOUT_STOCK2, n As Integer) PerformanceReportTests.Rows(f.vS1, 18, 17 + n, 2, 2).Zip(PerformanceReportTests.Rows(f.vS1, 18, 17 + n, 6, 10), Function(a, b) a & "|" & b) _
                                                                       .Append(PerformanceReportTests.Rows(f.vS1, 18 + n, 18 + n, 1, 1)(0)).ToArray()
            Assert.Equal({f1, f2, f3, "업체1 계"}, listed(all, 3))          ' 전체: every order
            Assert.Equal({f1, f2, "업체1 계"}, listed(yearly, 2))           ' 년: the orders due last year
            Assert.Equal({f1, "업체1 계"}, listed(week, 1))                 ' 주: the order due in the week
            Assert.Contains("차이 주체크", PerformanceReportTests.Rows(week.vS1, 9, 9, 1, 1)(0))
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    <Fact>
    Public Sub TheKindChoiceKeepsItsAccounts()
        Dim month = Now.ToString("yyyyMM")
        Dim mm = Now.ToString("MM") & "월"
        Sql("INSERT INTO CALDANOR4471 (K4471_SEL, K4471_CODE, K4471_NAME, K4471_GUBUN) VALUES ('01', '01', N'편직부', '1'), ('01', '09', N'관리부', '2')")
        Sql("INSERT INTO T_PROFIT_LOSS (GUBUN, JDATE, PSEL, SALES_ORDER_AMT, SALES_AMT, BUY_AMT) VALUES ('01', @p0, '1', 1000, 1000, 400), ('09', @p0, '1', 20, 20, 70)", month)
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            Dim sales = PerformanceReportTests.Open(Of P_RPT_PROFIT_LOSS_SALES)(main, Function(m) m.NODE3_RPTNO_0256)
            PerformanceReportTests.Choose(sales.GUBUN2, 3)       ' 관리
            OnUi(Sub() sales.btnSearch.PerformClick())
            Dim buy = PerformanceReportTests.Open(Of P_RPT_PROFIT_LOSS_M)(main, Function(m) m.NODE3_RPTNO_0257)
            PerformanceReportTests.Choose(buy.objBUYchk, 2)      ' 영업/생산
            OnUi(Sub() buy.btnSearch.PerformClick())
            Dim pl = PerformanceReportTests.Open(Of P_RPT_PROFIT_LOSS_M)(main, Function(m) m.NODE4_RPTNO_0249_NEW)
            PerformanceReportTests.Choose(pl.objBUYchk, 3)       ' 관리
            OnUi(Sub() pl.btnSearch.PerformClick())
            Assert.Empty(Messages)
            Assert.Equal({"본작업|관리부||||20", "본작업 계||소 계|||20", "합계|||||20"}, PerformanceReportTests.Rows(sales.vS1, 18, 20, 0, 5))
            Assert.Equal({"편직부|" & mm & "|본작업|400", "편직부 계|||400", "합계|||400"}, PerformanceReportTests.Rows(buy.vS1, 18, 20, 1, 4))
            ' 관리부: sales 20 - buying 70 = -50
            Assert.Equal({"관리부|" & mm & "|본작업|20|70||-50", "관리부 계|||20|70|0|-50", "합계|||20|70|0|-50"}, PerformanceReportTests.Rows(pl.vS1, 18, 20, 1, 7))
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    <Fact>
    Public Sub OrdersOfEveryProcessAgainstCapacityAndLastYearsOrders()
        Sql("INSERT INTO T_PRODUCTION_EQUIPMENT (YYYYMM, PRCCD, PRCCD_NAME, CAPA_QTY, CAPA_AMT, RUN_QTY, TARGET_QTY, TARGET_AMT) VALUES ('202403', '001', N'편직', 100, 10000, 60, 90, 8000), ('202503', '001', N'편직', 100, 10000, 80, 90, 9000)")
        Sql("INSERT INTO T_ORDER (FILENO, PSEL) VALUES ('F0', '1'), ('F1', '1')")
        ' and an order of PRINT, a process with no equipment row: 15 / 1,200
        Sql("INSERT INTO T_ORDER_INOUT (JDATE, SB, KIND, FILENO, SEQ, PRCCD, QTY, AMT) VALUES ('20240305', '1', 'ORDER', 'F0', '1', '001', 40, 4000), ('20250310', '1', 'ORDER', 'F1', '1', '001', 50, 5000), ('20250315', '1', 'ORDER', 'F1', '2', 'PRINT', 15, 1200)")
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            Dim orders = PerformanceReportTests.Open(Of P_RPT_TARGET_SULBI)(main, Function(m) m.RPTNO_0263)
            Dim lastYear = PerformanceReportTests.Open(Of P_RPT_TARGET_SULBI)(main, Function(m) m.RPTNO_0265)
            For Each f In {orders, lastYear}
                OnUi(Sub()
                         f.OBJYEAR.cboText.Text = "2025"
                         f.OBJMONTH.cboText.Text = "03"
                         f.btnSearch.PerformClick()
                     End Sub)
            Next
            Assert.Empty(Messages)
            ' capacity 100 against order quantities 40 (2024-03) and 50 (2025-03), though the hidden 금액/수량 sends 금액
            Assert.Equal("1|월계|편직|100|100|0|||40|50|+10|-60|-50|40.0%|50.0%|+10.0%", PerformanceReportTests.Rows(orders.vS1, 20, 20, 0, 15)(0))
            ' 2025: last year's orders 4,000 against this year's 5,000 = 125.0%; 2024: none in 2023 against 4,000
            Assert.Equal("1|월계|편직|0|4,000|+4,000|||4,000|5,000|+1,000|+4,000|+1,000|0.0%|125.0%|+125.0%", PerformanceReportTests.Rows(lastYear.vS1, 20, 20, 0, 15)(0))
            ' PRINT's 1,200 this year in its own row and in the 합계: 5,000 + 1,200 = 6,200 against last year's 4,000 = 155.0%
            Assert.Equal({"1|월계|PRINT|0|0|0|||0|1,200|+1,200|0|+1,200|0.0%|0.0%|0.0%", "|부서계|합계|0|4,000|+4,000|||4,000|6,200|+2,200|+4,000|+2,200|0.0%|155.0%|+155.0%"}, PerformanceReportTests.Rows(lastYear.vS1, 21, 22, 0, 15))
            ' 년, 금액 (the choice it opens with): capacity 10,000 a year against order amounts 4,000 and 5,000, PRINT 1,200
            PerformanceReportTests.Choose(orders.OBJGUBUN, 4)
            OnUi(Sub() orders.btnSearch.PerformClick())
            Assert.EndsWith("(금액)", PerformanceReportTests.Rows(orders.vS1, 8, 8, 5, 5)(0))
            Assert.Equal({"1|년계|편직|10,000|10,000|0|||4,000|5,000|+1,000|-6,000|-5,000|40.0%|50.0%|+10.0%", "1|년계|PRINT|0|0|0|||0|1,200|+1,200|0|+1,200|0.0%|0.0%|0.0%"}, PerformanceReportTests.Rows(orders.vS1, 19, 20, 0, 15))
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    <Fact>
    Public Sub WorkKindTicksKeepTheirOrders()
        Sql("INSERT INTO T_PRODUCTION_EQUIPMENT (YYYYMM, PRCCD, PRCCD_NAME, TARGET_AMT) VALUES ('202503', '001', N'편직', 9000)")
        Sql("INSERT INTO T_ORDER (FILENO, PSEL) VALUES ('F1', '1'), ('F2', '2')")          ' 본작업, 샘플
        Sql("INSERT INTO T_ORDER_INOUT (JDATE, SB, KIND, FILENO, SEQ, PRCCD, QTY, AMT) VALUES ('20250310', '1', 'ORDER', 'F1', '1', '001', 50, 5000), ('20250320', '1', 'ORDER', 'F2', '1', '001', 20, 1500)")
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            Dim f = PerformanceReportTests.Open(Of P_RPT_TARGET_SULBI)(main, Function(m) m.RPTNO_0264)
            ' this year's orders and their % of the target 9,000, with the 작업구분 ticks given
            Dim search = Function(work As Boolean, sample As Boolean) As String
                             OnUi(Sub()
                                      f.OBJYEAR.cboText.Text = "2025"
                                      f.OBJMONTH.cboText.Text = "03"
                                      f.OBJPSEL(0) = work
                                      f.OBJPSEL(1) = sample
                                      f.btnSearch.PerformClick()
                                  End Sub)
                             Dim r = PerformanceReportTests.Rows(f.vS1, 20, 20, 0, 15)(0).Split("|"c)
                             Return r(9) & " " & r(14)
                         End Function
            Dim workOnly = search(True, False), sampleOnly = search(False, True), both = search(True, True)
            Assert.Empty(Messages)
            Assert.Equal("5,000 55.6%", workOnly)      ' 본작업 F1 5,000 / 9,000
            Assert.Equal("1,500 16.7%", sampleOnly)    ' 샘플 F2 1,500 / 9,000
            Assert.Equal("6,500 72.2%", both)          ' both 6,500 / 9,000
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

End Class
