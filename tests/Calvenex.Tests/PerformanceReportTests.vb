' The performance and profit reports (추가레포트 › 9.결제관리, 10.실적관리), from their menu items.
Imports Calvenex

Public Class PerformanceReportTests

    ''' <summary>
    ''' xUnit makes a new instance for each test, so every test starts on the database that
    ''' FreshDatabase leaves.
    ''' </summary>
    Public Sub New()
        FreshDatabase()
    End Sub

    ''' <summary>
    ''' Read once when the class loads, as "yyyyMM" (for example "202503"): the same form as the
    ''' JDATE values the ProfitLoss rows store.
    ''' </summary>
    Private Shared ReadOnly Month As String = Now.ToString("yyyyMM")
    ''' <summary>
    ''' The text after the caption of the message the windows show when a search finds nothing;
    ''' Texts() strips the caption so it can be compared with this.
    ''' </summary>
    Private Const NoData As String = "[조건]을 만족하는 [자료]가 없습니다."

    ''' <summary>Clicks the menu item and returns the window it opened.</summary>
    Friend Shared Function Open(Of T As Form)(main As F_MAIN, item As Func(Of F_MAIN, ToolStripMenuItem)) As T
        Return OnUi(Function()
                        item(main).PerformClick()
                        Return main.MdiChildren.OfType(Of T)().Last()
                    End Function)
    End Function

    ''' <summary>Rows r1..r2 of the active sheet, columns c1..c2 trimmed and joined by "|".</summary>
    Friend Shared Function Rows(vS As FarPoint.Win.Spread.FpSpread, r1 As Integer, r2 As Integer, c1 As Integer, c2 As Integer) As String()
        ' Both ranges are inclusive: Rows(f.vS1, 18, 23, 0, 6) gives 6 strings of 7 cells each,
        ' and empty cells leave empty pieces such as "본작업|1||||1,000|".
        Return OnUi(Function() Enumerable.Range(r1, r2 - r1 + 1).Select(Function(r) String.Join("|", Enumerable.Range(c1, c2 - c1 + 1).Select(Function(c) vS.ActiveSheet.Cells(r, c).Text.Trim()))).ToArray())
    End Function

    ''' <summary>Moves the template REPORT_XML\name.xml away, opens the window of the menu item and puts the template back; returns
    ''' the window.</summary>
    Friend Shared Function OpenWithout(Of T As Form)(name As String, main As F_MAIN, item As Func(Of F_MAIN, ToolStripMenuItem)) As T
        ' The template is renamed rather than deleted, so the Finally can put the same file back.
        Dim xml = IO.Path.Combine(Application.StartupPath, "REPORT_XML", name & ".xml")
        ' File.Move throws if the template is already absent, and then no window is opened.
        IO.File.Move(xml, xml & ".away")
        Try
            Return Open(Of T)(main, item)
        Finally
            ' Runs even when opening the window throws, so later tests still find the template.
            IO.File.Move(xml & ".away", xml)
        End Try
    End Function

    ''' <summary>Clicks the print button and returns the preview dialog's title (Nothing when none showed).</summary>
    Private Shared Function Print(button As ToolStripSplitButton) As String
        Dim shown As String = Nothing
        ' The handler is registered before the click so it is in place when the preview appears;
        ' it records the title and closes the dialog.
        WhenShown(Of PrintPreviewDialog)(Sub(d)
                                             shown = d.Text
                                             d.Close()
                                         End Sub)
        ' If no preview showed, shown keeps Nothing and the tests' Assert.NotNull fails.
        OnUi(Sub() button.PerformButtonClick())
        Return shown
    End Function

    ''' <summary>Clicks the index-th choice (from 1) of a RadioSelect with the mouse, as a user does.</summary>
    Friend Shared Sub Choose(rs As RadioSelect, index As Integer)
        OnUi(Sub()
                 ' The radio buttons sit inside the RadioSelect's first child control; index
                 ' counts from 1, hence index - 1.
                 Dim rb = rs.Controls(0).Controls.OfType(Of RadioButton)().ElementAt(index - 1)
                 ' OnClick is protected, so it is reached through reflection; the MouseEventArgs
                 ' gives the handlers the arguments of a left click.
                 GetType(RadioButton).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(rb, {New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0)})
             End Sub)
    End Sub

    ''' <summary>The message boxes' texts, without their captions.</summary>
    Private Shared Function Texts() As String()
        ' Each message is stored as "caption|text"; only the part after the first "|" is kept. A
        ' message without "|" gives IndexOf -1, so the whole string is kept.
        Return Messages.Select(Function(m) m.Substring(m.IndexOf("|") + 1)).ToArray()
    End Function

    ''' <summary>
    ''' psel "1" shows as 본작업 and "2" as 샘플 in the reports below.
    ''' </summary>
    Private Shared Sub ProfitLoss(gubun As String, jdate As String, psel As String, salesOrder As Double, buy As Double)
        ' @p3 is used twice, so SALES_ORDER_AMT and SALES_AMT both hold salesOrder.
        Sql("INSERT INTO T_PROFIT_LOSS (GUBUN, JDATE, PSEL, SALES_ORDER_AMT, SALES_AMT, BUY_AMT) VALUES (@p0, @p1, @p2, @p3, @p3, @p4)", gubun, jdate, psel, salesOrder, buy)
    End Sub

    <Fact>
    Public Sub SalesByOrderTypeListsTheMonthWithTotals()
        ' This month: 1000 for 본작업 and 300 for 샘플, so the report total is 1,300; the 77 of 202301
        ' must not appear.
        ProfitLoss("1", Month, "1", 1000, 400)
        ProfitLoss("1", Month, "2", 300, 0)
        ProfitLoss("1", "202301", "1", 77, 0)      ' another month
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            Dim f = Open(Of P_RPT_PROFIT_LOSS_SALES)(main, Function(m) m.NODE3_RPTNO_0256)
            OnUi(Sub()
                     Assert.Equal("오더구분 매출 내역   [P_RPT_PROFIT_LOSS_SALES]", f.Text)
                     ' The menu item sets these starting choices before any search.
                     Assert.Equal(2, f.GUBUN1.SelectIndex)
                     Assert.Equal(2, f.vS1.ActiveSheetIndex)
                     f.btnSearch.PerformClick()
                 End Sub)
            Assert.Empty(Messages)
            ' Rows 18 to 23, columns 0 to 6: each work kind, its subtotal, the grand total 1000 +
            ' 300 = 1,300, then the notes row.
            Assert.Equal({"본작업|1||||1,000|", "본작업 계||소 계|||1,000|0", "샘플|1||||300|", "샘플 계||소 계|||300|0", "합계|||||1,300|0", "특 이 사 항||||||"}, Rows(f.vS1, 18, 23, 0, 6))
            ' Row 9 carries the title, with the current month as two digits.
            Assert.Contains(Now.ToString("MM") & "월 생산.관리 매출내역", Rows(f.vS1, 9, 9, 3, 3)(0))
            Assert.NotNull(Print(f.tsbMain5))
            ' an empty month gives the no-data message; a month before 2023-01 is not searched
            OnUi(Sub()
                     ' 2023-02 has no rows, so the search gives exactly the no-data message.
                     f.objYEAR.cboText.Text = "2023-02"
                     f.btnSearch.PerformClick()
                 End Sub)
            Assert.Equal({NoData}, Texts())
            OnUi(Sub()
                     ' Messages is not cleared here, so Assert.Single shows this search added no
                     ' message, and row 18 shows it drew no rows either.
                     f.objYEAR.cboText.Text = "2022-12"
                     f.btnSearch.PerformClick()
                 End Sub)
            Assert.Single(Messages)
            Assert.Equal("", Rows(f.vS1, 18, 18, 0, 0)(0))
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    <Fact>
    Public Sub TheTitlePicksBuyingOrProfitAndLoss()
        ProfitLoss("1", Month, "1", 1000, 400)
        ProfitLoss("1", Month, "2", 300, 50)
        Sql("INSERT INTO T_BANK_ACCOUNT_BALANCE (JDATE, MACHINE_EXTENSION, CASH_AMT) VALUES (@p0, 120, 75)", Month)
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            Dim buy = Open(Of P_RPT_PROFIT_LOSS_M)(main, Function(m) m.NODE3_RPTNO_0257)
            OnUi(Sub()
                     ' The buying item selects index 3, and the title button reads 매입.
                     Assert.Equal(3, buy.GUBUN1.SelectIndex)
                     Assert.Equal("매입", buy.objBUYchk.ButtonTitle)
                     buy.btnSearch.PerformClick()
                 End Sub)
            Assert.Empty(Messages)
            ' Buying amounts only: 400 + 50 = 450.
            Assert.Equal({"1|" & Now.ToString("MM") & "월|본작업|400|||", "1|" & Now.ToString("MM") & "월|샘플|50|||", "1 계|||450|0|0|0", "합계|||450|0|0|0"}, Rows(buy.vS1, 18, 21, 1, 7))
            ' The same window type opened from another menu item; Open's Last() returns this new
            ' window.
            Dim pl = Open(Of P_RPT_PROFIT_LOSS_M)(main, Function(m) m.NODE4_RPTNO_0249_NEW)
            OnUi(Sub()
                     Assert.Equal(4, pl.GUBUN1.SelectIndex)
                     Assert.Equal("손익", pl.objBUYchk.ButtonTitle)
                     pl.btnSearch.PerformClick()
                 End Sub)
            Assert.Empty(Messages)
            ' Profit is sales minus buying: 1000 - 400 = 600 and 300 - 50 = 250, in total 1,300 -
            ' 450 = 850.
            Assert.Equal({"1|" & Now.ToString("MM") & "월|본작업|1,000|400||600|", "1|" & Now.ToString("MM") & "월|샘플|300|50||250|", "1 계|||1,300|450|0|850|0", "합계|||1,300|450|0|850|0"}, Rows(pl.vS1, 18, 21, 1, 8))
            ' 13 rows, 22 to 34; indices 0, 5 and 12 below are rows 22, 27 and 34.
            Dim assets = Rows(pl.vS1, 22, 34, 33, 35)    ' the asset and cash block under the rows
            Assert.Equal({"기계증설비||120", "계||120", "시재보관잔액||75"}, {assets(0), assets(5), assets(12)})
            Assert.NotNull(Print(pl.tsbMain5))
            OnUi(Sub()
                     ' No rows lie in 2020-01, so the search shows the no-data message.
                     pl.objYEAR.cboText.Text = "2020-01"
                     pl.btnSearch.PerformClick()
                 End Sub)
            Assert.Equal({NoData}, Texts())
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    <Fact>
    Public Sub ProfitAndLossPerDepartmentForTheMonthOrQuarter()
        ' Two departments, 01 and 02, whose names label the profit rows through the GUBUN values
        ' of ProfitLoss.
        Sql("INSERT INTO CALDANOR4471 (K4471_SEL, K4471_CODE, K4471_NAME) VALUES ('01', '01', N'편직부'), ('01', '02', N'염색부')")
        ProfitLoss("01", "202503", "1", 1000, 400)
        ProfitLoss("02", "202503", "2", 500, 100)
        ProfitLoss("01", "202502", "1", 200, 0)     ' in the quarter, not in the month
        ProfitLoss("01", "202212", "1", 700, 0)     ' before 2023: the older layout
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            Dim f = Open(Of P_RPT_PROFIT_LOSS)(main, Function(m) m.NODE4_RPTNO_0249)
            ' Reused after the options change, so each search runs on the same 2025-03.
            Dim search = Sub() OnUi(Sub()
                                        f.objYEAR.cboText.Text = "2025-03"
                                        f.btnSearch.PerformClick()
                                    End Sub)
            search()
            Assert.Empty(Messages)
            ' 염색부 500 - 100 = 400 and 편직부 1,000 - 400 = 600, in total 1,500 - 500 = 1,000; the
            ' 202502 and 202212 rows stay out of the month.
            Assert.Equal({"염색부|샘플||500|100||400||400||400", "염색부|염색부계||500|100|0|400|0|400|0|400",
                          "편직부|본작업||1,000|400||600||600||600", "편직부|편직부계||1,000|400|0|600|0|600|0|600",
                          "합계|||1,500|500|0|1,000|0|1,000|0|1,000"}, Rows(f.vS1, 18, 22, 1, 11))
            Assert.Equal("샘플.본작업  편직부 03월 손익보고서", Rows(f.vS1, 10, 10, 5, 5)(0))
            ' main work only, over the quarter (objPOTCD and its H_CALDANOR4471 stay hidden: the designer sets Visible False)
            OnUi(Sub() f.OBJPSEL_CHK.Item(1) = False)
            ' The second choice switches from the month to the quarter.
            Choose(f.objChk, 2)
            search()
            ' With 샘플 unticked, 염색부 has no rows left; 편직부 over January to March is 1,000 + 200 =
            ' 1,200, and 1,200 - 400 = 800.
            Assert.Equal({"편직부|본작업||1,200|400||800||800||800", "편직부|편직부계||1,200|400|0|800|0|800|0|800",
                          "합계|||1,200|400|0|800|0|800|0|800"}, Rows(f.vS1, 18, 20, 1, 11))
            Assert.Equal("본작업  편직부 1분기 손익보고서", Rows(f.vS1, 10, 10, 5, 5)(0))
            Assert.NotNull(Print(f.tsbMain5))
            ' Back to the month before moving to 2022-12, so only that month's 700 is searched.
            Choose(f.objChk, 1)
            OnUi(Sub()
                     f.objYEAR.cboText.Text = "2022-12"
                     f.btnSearch.PerformClick()
                 End Sub)
            Assert.Empty(Messages)
            ' The older layout still fills columns 1 to 11: 700 with no buying, so 700 throughout.
            Assert.Equal({"편직부|본작업||700|||700||700||700", "편직부|편직부계||700|0|0|700|0|700|0|700", "합계|||700|0|0|700|0|700|0|700"}, Rows(f.vS1, 18, 20, 1, 11))
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    ''' <summary>The accounting profit and loss with 30 departments: 61 rows run onto a second 59-row page, whose rest is padded and carries the 특이사항 notes.</summary>
    <Fact>
    Public Sub ProfitAndLossOverTwoPagesPadsTheSecond()
        ' Codes "01" to "30", each selling 100 and buying 40, so the totals are 3,000, 1,200 and
        ' 1,800.
        For d = 1 To 30
            ProfitLoss(d.ToString("D2"), "202503", "1", 100, 40)
        Next
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            Dim f = Open(Of P_RPT_PROFIT_LOSS)(main, Function(m) m.NODE4_RPTNO_0249)
            OnUi(Sub()
                     f.objYEAR.cboText.Text = "2025-03"
                     f.btnSearch.PerformClick()
                 End Sub)
            Assert.Empty(Messages)
            ' 30 departments at two rows each take rows 18 to 77, so department 30's subtotal is
            ' row 77 and the grand total row 78.
            Assert.Equal({"30|30계||100|40|0|60|0|60|0|60", "합계|||3,000|1,200|0|1,800|0|1,800|0|1,800"}, Rows(f.vS1, 77, 78, 1, 11))
            ' rows 79 to 135 fill the second page (18 + 2 x 59 = 136); the notes span them
            Assert.Equal({"특", "57"}, OnUi(Function() {f.vS1.ActiveSheet.Cells(79, 1).Text.Substring(0, 1), f.vS1.ActiveSheet.Cells(79, 1).RowSpan.ToString()}))
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    ''' <summary>Equipment of one process in 2024-03, 2025-02 and 2025-03, and an order (본작업) of 2025-03.</summary>
    Private Shared Sub Equipment()
        ' Three months of one process "001": 2024-03 is last year's month, and 2025-02 with
        ' 2025-03 make this year's January to March.
        For Each r In {New Object() {"202403", 100, 60, 90, 8000}, New Object() {"202502", 100, 70, 90, 9000}, New Object() {"202503", 100, 80, 90, 9000}}
            Sql("INSERT INTO T_PRODUCTION_EQUIPMENT (YYYYMM, PRCCD, PRCCD_NAME, CAPA_QTY, RUN_QTY, TARGET_QTY, TARGET_AMT) VALUES (@p0, '001', N'편직', @p1, @p2, @p3, @p4)", r)
        Next
        ' A 본작업 order of 2025-03 for process 001, quantity 50 and amount 5000, which the orders
        ' comparison reads.
        Sql("INSERT INTO T_ORDER (FILENO, PSEL) VALUES ('F1', '1')")
        Sql("INSERT INTO T_ORDER_INOUT (JDATE, SB, KIND, FILENO, SEQ, PRCCD, QTY, AMT) VALUES ('20250310', '1', 'ORDER', 'F1', '1', '001', 50, 5000)")
    End Sub

    <Fact>
    Public Sub UtilizationComparesLastYearForTheMonthOrQuarter()
        Equipment()
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            Dim f = Open(Of P_RPT_PRODUCTION_EQUIPMENT_UTILIZATION_RATE)(main, Function(m) m.RPTNO_0261)
            OnUi(Sub()
                     f.OBJYEAR.cboText.Text = "2025"
                     f.OBJMONTH.cboText.Text = "03"
                     f.btnSearch.PerformClick()
                 End Sub)
            Assert.Empty(Messages)
            ' Month: last year 60 of 100 (-40, 60.0%), this year 80 of 100 (-20, 80.0%), changes
            ' 0, +20, +20, +20.0%. Year to March: this year 200 capacity and 150 run, so -50 and
            ' 75.0%, against last year's single 202403 row.
            Assert.Equal({"월계|편직|001|100|60|-40|60.0%|100|80|-20|80.0%|0|+20|+20|+20.0%", "월계|합계||100|60|-40|60.0%|100|80|-20|80.0%|0|+20|+20|+20.0%",
                          "년계|편직|001|100|60|-40|60.0%|200|150|-50|75.0%|+100|+90|-10|+15.0%", "년계|합계||100|60|-40|60.0%|200|150|-50|75.0%|+100|+90|-10|+15.0%"}, Rows(f.vS1, 18, 21, 0, 14))
            Assert.Contains("편직부 (2024년-2025년) 3월 생산 설비대비 가동비율", Rows(f.vS1, 8, 8, 4, 4)(0))
            Choose(f.OBJGUBUN, 2)
            OnUi(Sub() f.btnSearch.PerformClick())
            ' January to March holds the same rows as the year to March, so the figures match the
            ' 년계 rows.
            Assert.Equal({"분기계|편직|001|100|60|-40|60.0%|200|150|-50|75.0%|+100|+90|-10|+15.0%"}, Rows(f.vS1, 18, 18, 0, 14))      ' the quarter: January to March
            Assert.NotNull(Print(f.tsbMain5))
            OnUi(Sub()
                     ' 2024-01 has no equipment row, since 202403 lies after January.
                     f.OBJYEAR.cboText.Text = "2024"
                     f.OBJMONTH.cboText.Text = "01"
                     f.btnSearch.PerformClick()
                 End Sub)
            Assert.Equal({NoData}, Texts())
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    ''' <summary>Without its template each window says so and its load goes on to its year or month list: the sheet has no sign box.</summary>
    <Fact>
    Public Sub PerformanceWindowsOpenWithoutTheirTemplates()
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            Dim rate = OpenWithout(Of P_RPT_PRODUCTION_EQUIPMENT_UTILIZATION_RATE)("F_RPT_PRODUCTION_EQUIPMENT_UTILIZATION_RATE", main, Function(m) m.RPTNO_0261)
            ' Assert.Single also proves the missing template gave exactly one message.
            Assert.Contains("F_RPT_PRODUCTION_EQUIPMENT_UTILIZATION_RATE.xml", Assert.Single(Messages))
            ' The year list filled to the current year shows the load went on past the missing
            ' template.
            Assert.Equal(Now.Year.ToString(), OnUi(Function() rate.OBJYEAR.cboText.Text))
            Messages.Clear()
            Dim orders = OpenWithout(Of P_RPT_TARGET_SULBI)("F_RPT_PROCESS_SALES_ORDER", main, Function(m) m.RPTNO_0264)
            ' This window opens the missing template twice, so two messages are expected.
            Assert.Equal(2, Messages.Count)        ' the load and the choice of report each open the template
            Assert.All(Messages, Sub(m) Assert.Contains("F_RPT_PROCESS_SALES_ORDER.xml", m))
            Assert.Equal(Now.Year.ToString(), OnUi(Function() orders.OBJYEAR.cboText.Text))
            Messages.Clear()
            Dim costs = OpenWithout(Of P_RPT_PROFIT_LOSS_PROD)("F_RPT_PROFIT_LOSS_PROD_WGT", main, Function(m) m.RPTNO_0268)
            Assert.Contains("F_RPT_PROFIT_LOSS_PROD_WGT.xml", Assert.Single(Messages))
            Assert.Equal(Now.Year.ToString(), OnUi(Function() costs.OBJYEAR.cboText.Text))
            Messages.Clear()
            Dim buy = OpenWithout(Of P_RPT_PROFIT_LOSS_M)("F_RPT_PROFIT_LOSS_AREA_BUY", main, Function(m) m.NODE3_RPTNO_0257)   ' the site template its load opens first
            Assert.Contains("F_RPT_PROFIT_LOSS_AREA_BUY.xml", Assert.Single(Messages))
            ' This window's period box holds a year and month, so it reads yyyy-MM.
            Assert.Equal(Now.ToString("yyyy-MM"), OnUi(Function() buy.objYEAR.cboText.Text))
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    <Fact>
    Public Sub TheTitlePicksTheComparison()
        Equipment()
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            ' Takes the window as a parameter so the same 2025-03 search serves both windows
            ' opened from the two menu items.
            Dim search = Sub(f As P_RPT_TARGET_SULBI)
                             OnUi(Sub()
                                      f.OBJYEAR.cboText.Text = "2025"
                                      f.OBJMONTH.cboText.Text = "03"
                                      f.btnSearch.PerformClick()
                                  End Sub)
                         End Sub
            Dim target = Open(Of P_RPT_TARGET_SULBI)(main, Function(m) m.RPTNO_0262)
            search(target)
            Dim orders = Open(Of P_RPT_TARGET_SULBI)(main, Function(m) m.RPTNO_0264)
            search(orders)
            Assert.Empty(Messages)
            ' capacity against target quantity, and target against orders: the name the window writes over column 3 heads last
            ' year's, this year's and the change of X, that over column 8 those of Y (columns 6 and 7 hidden); then Y - X, Y as % of X
            Assert.Equal({"No|구분|공정|설비|||||목표|||차이||비율||", "1|월계|편직|100|100|0|||90|90|0|-10|-10|90.0%|90.0%|0.0%"}, Rows(target.vS1, 16, 20, 0, 15).Where(Function(r, i) i = 0 OrElse i = 4))
            ' TARGET_AMT 8,000 last year and 9,000 this year (+1,000); orders 0 and 5,000
            ' (+5,000); differences 0 - 8,000 = -8,000 and 5,000 - 9,000 = -4,000; ratios 0.0% and
            ' 5,000 / 9,000 = 55.6%.
            Assert.Equal({"No|구분|공정|목표|||||수주|||차이||비율||", "1|월계|편직|8,000|9,000|+1,000|||0|5,000|+5,000|-8,000|-4,000|0.0%|55.6%|+55.6%"}, Rows(orders.vS1, 16, 20, 0, 15).Where(Function(r, i) i = 0 OrElse i = 4))
            Assert.Contains("영업 목표대비 오더수주 현황", Rows(orders.vS1, 8, 8, 5, 5)(0))
            Assert.NotNull(Print(orders.tsbMain5))
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    <Fact>
    Public Sub ProductionCostsInWeightsOrAmounts()
        ' February has a boiler weight of 10, amount 1000 and ETC_AMT 5; only the year row sums
        ' it.
        Sql("INSERT INTO T_PROFIT_LOSS_PROD (JDATE, BOILER_WGT, BOILER_AMT, ETC_AMT) VALUES ('202502', 10, 1000, 5)")
        Sql("INSERT INTO T_PROFIT_LOSS_PROD (JDATE, BOILER_WGT, BOILER_AMT, ELECTRIC_WGT) VALUES ('202503', 20, 2000, 7)")
        Sql("INSERT INTO T_PROFIT_LOSS_PROD (JDATE, BOILER_WGT) VALUES ('202403', 99)")     ' another year
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            Dim f = Open(Of P_RPT_PROFIT_LOSS_PROD)(main, Function(m) m.RPTNO_0268)
            Dim search = Sub()
                             OnUi(Sub()
                                      f.OBJYEAR.cboText.Text = "2025"
                                      f.OBJMONTH.cboText.Text = "03"
                                      f.btnSearch.PerformClick()
                                  End Sub)
                         End Sub
            search()
            Assert.Empty(Messages)
            ' Weights: March boiler 20 and electric 7; year boiler 10 + 20 = 30, while electric 7
            ' comes from March alone.
            Assert.Equal({"월계|03월|20|||7|||||||", "년계|01~03월|30|||7|||||||"}, Rows(f.vS1, 19, 20, 0, 12))
            Assert.Contains("편직부 2025년 03월 생산 관리(수량)", Rows(f.vS1, 8, 8, 4, 4)(0))
            Choose(f.OBJQTYAMT, 2)        ' amounts: the other template
            search()
            ' Amounts: March 2,000 and year 1,000 + 2,000 = 3,000; February's ETC_AMT 5 shows in
            ' the year row only.
            Assert.Equal({"월계|03월|2,000||||||||||", "년계|01~03월|3,000||||||||||5"}, Rows(f.vS1, 19, 20, 0, 12))
            ' The amounts template carries its own header, so row 18 column 2 names the boiler
            ' amount.
            Assert.Equal("보일러금액", Rows(f.vS1, 18, 18, 2, 2)(0))
            Assert.NotNull(Print(f.tsbMain5))
            OnUi(Sub()
                     ' 2024-01 has no rows, since the 202403 row lies after January.
                     f.OBJYEAR.cboText.Text = "2024"
                     f.OBJMONTH.cboText.Text = "01"
                     f.btnSearch.PerformClick()
                 End Sub)
            Assert.Equal({NoData}, Texts())
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

End Class
