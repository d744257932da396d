' P_RPT_PO (receipts, orders, their difference), the person filters of P_RPT_PO and P_RPT_PRODOUT_STOCK4,
' and P_RPT_ORDER_SHIPPED_PLAN (five weeks, the customers numbered), opened through F_MAIN's menu.
Imports Calvenex

Public Class PoAndPlanReportTests

    Public Sub New()
        FreshDatabase()
    End Sub

    Private Shared Function Open(Of T As Form)(main As F_MAIN, item As Func(Of F_MAIN, ToolStripMenuItem)) As T
        Return StockReportTests.Open(Of T)(main, item)
    End Function

    ''' <summary>The cell's text without the space the windows add to tell page blocks apart.</summary>
    Private Shared Function Cell(s As FarPoint.Win.Spread.FpSpread, r As Integer, c As Integer) As String
        Return StockReportTests.Cell(s, r, c).Trim()
    End Function

    ''' <summary>This month's receipts: ST-1 (바이어1, 김영업) 편직 100 + 염색 10 YD, ST-3 (바이어1, 박영업) 편직 7 YD, ST-2 (바이어2, 박영업)
    ''' 편직 30 YD; one order F-1 of ST-1 for 편직 80 YD. Main work (PSEL 1), ST-3 and F-1 of no work kind (also 본작업).</summary>
    Private Shared Sub ReceiptsAndAnOrder()
        Dim today = Now.ToString("yyyyMMdd")
        Sql("INSERT INTO MK_BUYER (BUY_CODE, BUY_NAME) VALUES ('B1', N'바이어1'), ('B2', N'바이어2')")
        Sql("INSERT INTO TCFUSER (emp_code, password, emp_kname, team_code, use_ox) VALUES ('e1', 'x', N'김영업', '01', '0'), ('e2', 'x', N'박영업', '01', '0')")
        Sql("INSERT INTO T_PO_IN (IDATE, SEQ, PSEL, BUYER, PERSON, STNO, FCODE) VALUES (@p0, '001', '1', 'B1', 'e1', 'ST-1', 'FA'), (@p0, '002', '1', 'B2', 'e2', 'ST-2', 'FB'), (@p0, '003', '', 'B1', 'e2', 'ST-3', 'FC')", today)
        Sql("INSERT INTO T_PO_IN_F (IDATE, SEQ, PRCCD, YD, KG, AMT) VALUES (@p0, '001', 'KNIT', 100, 40, 500), (@p0, '001', 'DYE', 10, 4, 50), (@p0, '002', 'KNIT', 30, 12, 300), (@p0, '003', 'KNIT', 7, 3, 70)", today)
        Sql("INSERT INTO T_ORDER (FILENO, PONO, STNO, BUYER, PERSON, PSEL, JDATE, NDATE) VALUES ('F-1', 'PO-1', 'ST-1', 'B1', 'e1', '', @p0, @p0)", today)
        Sql("INSERT INTO T_ORDER_INOUT (JDATE, SB, KIND, FILENO, SEQ, PRCCD, QTY, AMT) VALUES (@p0, '1', 'ORDER', 'F-1', '1', 'KNIT', 80, 800)", today)
    End Sub

    <Fact>
    Public Sub PoOrdersAndTheirDifferenceFromTheReceipts()
        ReceiptsAndAnOrder()
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            Dim o = Open(Of P_RPT_PO)(main, Function(m) m.NODE5_RPTNO_0002_KNIT_BUYER)
            OnUi(Sub() o.btnSearch.PerformClick())
            Assert.Empty(Messages)
            Assert.Equal("합 계", Cell(o.vS1, 18, 1))
            Assert.Equal("80", Cell(o.vS1, 18, 7))                ' 작지오더: the order's 80, not the receipt's 110
            Assert.Equal({"1", "바이어1 계", "80"}, {Cell(o.vS1, 19, 0), Cell(o.vS1, 19, 1), Cell(o.vS1, 19, 7)})
            Assert.Equal({"1", "F-1", "ST-1", "80", "800"}, {Cell(o.vS1, 20, 0), Cell(o.vS1, 20, 3), Cell(o.vS1, 20, 4), Cell(o.vS1, 20, 7), Cell(o.vS1, 20, 9)})
            Assert.Equal(21, OnUi(Function() o.vS1.ActiveSheet.RowCount))
            Dim d = Open(Of P_RPT_PO)(main, Function(m) m.NODE5_RPTNO_0003_KNIT_BUYER)
            OnUi(Sub() d.btnSearch.PerformClick())
            Assert.Empty(Messages)
            ' 편직부: the knitting receipts alone (ST-1's dyeing 10 left out)
            Assert.Equal("+57", Cell(d.vS1, 19, 7))               ' 합 계: receipts 100 + 7 + 30 - order 80
            Assert.Equal({"1", "바이어1 계", "+27"}, {Cell(d.vS1, 20, 0), Cell(d.vS1, 20, 1), Cell(d.vS1, 20, 7)})      ' 107 - 80
            Assert.Equal({"1", "ST-1", "+20", "-300"}, {Cell(d.vS1, 21, 0), Cell(d.vS1, 21, 4), Cell(d.vS1, 21, 7), Cell(d.vS1, 21, 9)})   ' 100 - 80, 500 - 800
            Assert.Equal({"1", "ST-3", "+7"}, {Cell(d.vS1, 22, 0), Cell(d.vS1, 22, 4), Cell(d.vS1, 22, 7)})
            Assert.Equal({"2", "바이어2 계", "+30"}, {Cell(d.vS1, 23, 0), Cell(d.vS1, 23, 1), Cell(d.vS1, 23, 7)})     ' the second buyer numbered 2
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    <Fact>
    Public Sub DifferenceTakesEachOrderOnceAndShowsAStyleOrderedNotReceived()
        ReceiptsAndAnOrder()
        Dim today = Now.ToString("yyyyMMdd")
        ' ST-1 received from 벤더1 (100) and 벤더2 (20); ST-4 ordered (F-3 12, 김영업, its customer 벤더2) and not received;
        ' ST-3 (received by 박영업 for 바이어1) also ordered by 김영업 for 바이어2 (F-5 5)
        Sql("INSERT INTO TSL15 (CODE, KNAME, SNAME) VALUES ('V1', N'벤더1 주식회사', N'벤더1'), ('V2', N'벤더2 주식회사', N'벤더2')")
        Sql("UPDATE T_PO_IN SET GCODE = CASE WHEN SEQ = '002' THEN 'V2' ELSE 'V1' END")
        Sql("INSERT INTO T_PO_IN (IDATE, SEQ, PSEL, BUYER, GCODE, PERSON, STNO, FCODE) VALUES (@p0, '004', '1', 'B1', 'V2', 'e1', 'ST-1', 'FA')", today)
        Sql("INSERT INTO T_PO_IN_F (IDATE, SEQ, PRCCD, YD, KG, AMT) VALUES (@p0, '004', 'KNIT', 20, 8, 200)", today)
        Sql("INSERT INTO T_ORDER (FILENO, PONO, STNO, GCODE, BUYER, PERSON, PSEL, JDATE, NDATE) VALUES ('F-3', 'PO-3', 'ST-4', 'V2', 'B1', 'e1', '1', @p0, @p0), ('F-5', 'PO-5', 'ST-3', '', 'B2', 'e1', '1', @p0, @p0)", today)
        Sql("INSERT INTO T_ORDER_INOUT (JDATE, SB, KIND, FILENO, SEQ, PRCCD, QTY, AMT) VALUES (@p0, '1', 'ORDER', 'F-3', '1', 'KNIT', 12, 120), (@p0, '1', 'ORDER', 'F-5', '1', 'KNIT', 5, 50)", today)
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            Dim d = Open(Of P_RPT_PO)(main, Function(m) m.NODE5_RPTNO_0003_KNIT_VENDOR)
            OnUi(Sub() d.btnSearch.PerformClick())
            Assert.Empty(Messages)
            Assert.Equal("+60", Cell(d.vS1, 19, 7))               ' 합 계: receipts 100 + 7 + 30 + 20 - orders 80 + 12 + 5
            Assert.Equal({"벤더1 계", "+22"}, {Cell(d.vS1, 20, 1), Cell(d.vS1, 20, 7)})
            Assert.Equal({"ST-1", "+20", "ST-3", "+2"}, {Cell(d.vS1, 21, 4), Cell(d.vS1, 21, 7), Cell(d.vS1, 22, 4), Cell(d.vS1, 22, 7)})   ' F-1's 80 once, on ST-1's first row
            Assert.Equal({"벤더2 계", "+38"}, {Cell(d.vS1, 23, 1), Cell(d.vS1, 23, 7)})
            Assert.Equal({"ST-2", "+30", "ST-1", "+20"}, {Cell(d.vS1, 24, 4), Cell(d.vS1, 24, 7), Cell(d.vS1, 25, 4), Cell(d.vS1, 25, 7)})
            Assert.Equal({"2", "F-3", "ST-4", "-12", "-120"}, {Cell(d.vS1, 26, 0), Cell(d.vS1, 26, 3), Cell(d.vS1, 26, 4), Cell(d.vS1, 26, 7), Cell(d.vS1, 26, 9)})
            ' 담당 박영업 (ST-2 and ST-3): the orders of 김영업 (ST-4's, ST-3's) are filtered out
            OnUi(Sub()
                     d.objPERSON.Data = "박영업"
                     d.btnSearch.PerformClick()
                 End Sub)
            Assert.Equal({"+37", "벤더2 계", "ST-2"}, {Cell(d.vS1, 19, 7), Cell(d.vS1, 22, 1), Cell(d.vS1, 23, 4)})
            Assert.Equal(24, OnUi(Function() d.vS1.ActiveSheet.RowCount))
            ' 바이어별: F-5 is 바이어2's, a row of its own there (바이어1 has ST-3's receipt)
            Dim b = Open(Of P_RPT_PO)(main, Function(m) m.NODE5_RPTNO_0003_KNIT_BUYER)
            OnUi(Sub() b.btnSearch.PerformClick())
            Assert.Equal({"바이어2 계", "+25", "F-5", "ST-3", "-5"}, {Cell(b.vS1, 24, 1), Cell(b.vS1, 24, 7), Cell(b.vS1, 26, 3), Cell(b.vS1, 26, 4), Cell(b.vS1, 26, 7)})
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    <Fact>
    Public Sub VendorFieldTakesItsLookupAndShowsItsRowsOfTheWholeDifference()
        ReceiptsAndAnOrder()
        ' ST-1 received from 벤더1 (100) and 벤더2 (20), ST-2 from 벤더2 (30): F-1's 80 stays on ST-1's first vendor row, 벤더1's
        Sql("INSERT INTO TSL15 (CODE, KNAME, SNAME) VALUES ('0101', N'벤더1 주식회사', N'벤더1'), ('0102', N'벤더2 주식회사', N'벤더2')")
        Sql("UPDATE T_PO_IN SET GCODE = CASE WHEN SEQ = '002' THEN '0102' ELSE '0101' END")
        Sql("INSERT INTO T_PO_IN (IDATE, SEQ, PSEL, BUYER, GCODE, PERSON, STNO, FCODE) VALUES (@p0, '004', '1', 'B1', '0102', 'e1', 'ST-1', 'FA')", Now.ToString("yyyyMMdd"))
        Sql("INSERT INTO T_PO_IN_F (IDATE, SEQ, PRCCD, YD, KG, AMT) VALUES (@p0, '004', 'KNIT', 20, 8, 200)", Now.ToString("yyyyMMdd"))
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            Dim d = Open(Of P_RPT_PO)(main, Function(m) m.NODE5_RPTNO_0003_KNIT_VENDOR)
            ' Enter in Vender (벤더2 typed) opens the companies (H_CUSTOMER) found by it; the pick fills the field
            WhenShown(Of H_CUSTOMER)(Sub(h) LookupTests.DoubleClick(h, 0))
            OnUi(Sub()
                     d.OBJGCODE.Data = "벤더2"
                     GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance) _
                         .Invoke(d.OBJGCODE.txtText, {New KeyEventArgs(Keys.Enter)})
                     d.btnSearch.PerformClick()
                 End Sub)
            Assert.Equal({"벤더2", "0102"}, OnUi(Function() {d.OBJGCODE.Data, d.OBJGCODE.Code}))
            Assert.Empty(Messages)
            Assert.Equal({"+50", "벤더2 계", "+50"}, {Cell(d.vS1, 19, 7), Cell(d.vS1, 20, 1), Cell(d.vS1, 20, 7)})
            Assert.Equal({"ST-2", "+30", "ST-1", "+20"}, {Cell(d.vS1, 21, 4), Cell(d.vS1, 21, 7), Cell(d.vS1, 22, 4), Cell(d.vS1, 22, 7)})   ' as unfiltered: not 20 - 80
            Assert.Equal(23, OnUi(Function() d.vS1.ActiveSheet.RowCount))
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    <Fact>
    Public Sub DyeingTitleListsTheDyeingReceiptsOnly()
        ReceiptsAndAnOrder()
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            ' the menu handler titles a window by its item's name: a DYE item opens "염색부 바이어별 작지접수"
            Dim o = OnUi(Function()
                             GetType(F_MAIN).GetMethod("M__RPT_PO_Click", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance) _
                                 .Invoke(main, {New ToolStripMenuItem() With {.Name = "NODE5_RPTNO_0001_DYE_BUYER"}, EventArgs.Empty})
                             Return main.MdiChildren.OfType(Of P_RPT_PO)().Last()
                         End Function)
            OnUi(Sub() o.btnSearch.PerformClick())
            Assert.Empty(Messages)
            Assert.Equal(2, OnUi(Function() o.GUBUN3.SelectIndex))
            Assert.Equal({"합 계", "10"}, {Cell(o.vS1, 18, 1), Cell(o.vS1, 18, 7)})      ' ST-1's dyeing 10 YD; 편직 100, 7, 30 left out
            Assert.Equal({"1", "바이어1 계", "10"}, {Cell(o.vS1, 19, 0), Cell(o.vS1, 19, 1), Cell(o.vS1, 19, 7)})
            Assert.Equal({"1", "ST-1", "10", "4", "50"}, {Cell(o.vS1, 20, 0), Cell(o.vS1, 20, 4), Cell(o.vS1, 20, 7), Cell(o.vS1, 20, 8), Cell(o.vS1, 20, 9)})
            Assert.Equal(21, OnUi(Function() o.vS1.ActiveSheet.RowCount))
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    <Fact>
    Public Sub PersonFilterNarrowsPoReceiptsAndJakjiLoss()
        ReceiptsAndAnOrder()
        Dim today = Now.ToString("yyyyMMdd")
        Sql("INSERT INTO T_CUSTOMER (SJCODE, GCODE, GNAME) VALUES ('000000', 'G1', N'가나')")
        Sql("INSERT INTO T_ORDER (FILENO, PONO, STNO, GCODE, PERSON, PSEL, JDATE, NDATE) VALUES ('F1', 'P1', 'S1', 'G1', 'e1', '1', @p0, @p0), ('F2', 'P2', 'S2', 'G1', 'e2', '1', @p0, @p0)", today)
        Sql("INSERT INTO T_ORDER_INOUT (JDATE, SB, KIND, FILENO, SEQ, PRCCD, QTY) VALUES (@p0, '1', 'ORDER', 'F1', '1', 'K', 100), (@p0, '1', 'NEED', 'F1', '2', 'K', 110), " &
            "(@p0, '1', 'ORDER', 'F2', '1', 'K', 50), (@p0, '1', 'NEED', 'F2', '2', 'K', 55), (@p0, '1', 'PROD', 'F2', '3', 'K', 20)", today)
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            Dim r = Open(Of P_RPT_PO)(main, Function(m) m.NODE5_RPTNO_0001_KNIT_BUYER)
            Dim l = Open(Of P_RPT_PRODOUT_STOCK4)(main, Function(m) m.RPTNO_0007)
            ' Enter in 담당자 opens the persons (H_SANO); the pick of 박영업 fills the field
            Dim listed = ""
            WhenShown(Of H_SANO)(Sub(h)
                                     Dim list = CType(h.Controls.Find("vS1", True)(0), FarPoint.Win.Spread.FpSpread).ActiveSheet
                                     listed = String.Join(",", Enumerable.Range(0, list.RowCount).Select(Function(i) list.Cells(i, 0).Text))
                                     list.SetActiveCell(2, 0)
                                     h.btnBR1.PerformClick()
                                 End Sub)
            OnUi(Sub() GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance) _
                     .Invoke(r.objPERSON.txtText, {New KeyEventArgs(Keys.Enter)}))
            Assert.Equal("관리자,김영업,박영업", listed)
            Assert.Equal({"박영업", "e2"}, OnUi(Function() {r.objPERSON.Data, r.objPERSON.Code}))
            OnUi(Sub()
                     r.btnSearch.PerformClick()
                     l.objPERSON.Data = "박영업"
                     l.btnSearch.PerformClick()
                 End Sub)
            Assert.Empty(Messages)
            Assert.Equal("37", Cell(r.vS1, 18, 7))                ' 박영업's receipts ST-3 7 + ST-2 30; 김영업's ST-1 is left out
            Assert.Equal({"바이어1 계", "ST-3", "바이어2 계", "ST-2"}, {Cell(r.vS1, 19, 1), Cell(r.vS1, 20, 4), Cell(r.vS1, 21, 1), Cell(r.vS1, 22, 4)})
            Assert.Equal(23, OnUi(Function() r.vS1.ActiveSheet.RowCount))
            Assert.Equal({"F2", "5", "+20", "-15"}, {Cell(l.vS1, 18, 2), Cell(l.vS1, 18, 8), Cell(l.vS1, 18, 11), Cell(l.vS1, 18, 12)})   ' 55 - 50, 20 - 0, 5 - 20
            Assert.Equal("가나 계", Cell(l.vS1, 19, 1))
            Assert.Equal({"합 계", "50"}, {Cell(l.vS1, 20, 1), Cell(l.vS1, 20, 6)})                     ' F1 of 김영업 is left out
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    ''' <summary>0001 바이어별 with its templates F_RPT_PO_REGISTER_DEPT (opened first) and F_RPT_PO_REGISTER_BUYER gone: the error
    ''' of each opening shows, and the window opens with its filters and date set instead of stopping at the missing sign box.</summary>
    <Fact>
    Public Sub PoReceiptsOpenWithoutTheirTemplates()
        Dim templates = {"F_RPT_PO_REGISTER_DEPT.xml", "F_RPT_PO_REGISTER_BUYER.xml"}.Select(Function(n) IO.Path.Combine(Application.StartupPath, "REPORT_XML", n)).ToArray()
        For Each template In templates
            IO.File.Move(template, template & ".away")
        Next
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            Dim f = Open(Of P_RPT_PO)(main, Function(m) m.NODE5_RPTNO_0001_KNIT_BUYER)
            Assert.Equal(2, Messages.Count)        ' the load opens the first template, the title's 바이어 picks the second
            Assert.Contains("F_RPT_PO_REGISTER_DEPT.xml", Messages(0))
            Assert.Contains("F_RPT_PO_REGISTER_BUYER.xml", Messages(1))
            Assert.True(OnUi(Function() f.OBJPSEL.Item(0)))                     ' the load went on to the filters and the date
            Assert.Equal(Now.Date, OnUi(Function() f.objDATE.SDATE.Date))
        Finally
            For Each template In templates
                IO.File.Move(template & ".away", template)
            Next
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    <Fact>
    Public Sub ShippedPlanLabelsFiveWeeksAndNumbersTheCustomers()
        Sql("INSERT INTO T_CUSTOMER (SJCODE, GCODE, GNAME) VALUES ('000000', 'G1', N'가나'), ('000000', 'G2', N'다라')")
        Sql("INSERT INTO T_ORDER (FILENO, PONO, STNO, GCODE, JDATE, NDATE) VALUES ('F1', 'P1', 'S1', 'G1', '20261201', '20261215'), ('F2', 'P2', 'S2', 'G1', '20261201', '20261215'), " &
            "('F3', 'P3', 'S3', 'G2', '20261201', '20261222'), ('F4', 'P4', 'S4', 'G1', '20261201', '20270105'), ('F5', 'P5', 'S5', 'G2', '20261101', '20261124'), ('F6', 'P6', 'S6', 'G2', '20261201', '20270120')")
        Sql("UPDATE T_ORDER SET PERSON = 'e1', POTCD = 'P1', TEAM = 'T1' WHERE FILENO = 'F1'")
        Sql("INSERT INTO TCFUSER (emp_code, password, emp_kname, team_code, use_ox) VALUES ('e1', 'x', N'김영업', '01', '0')")
        Sql("INSERT INTO DEPT_SUB_VIEW (CUST_CODE, DEPT_CODE, DEPT_NAME, PART_CODE, PART_NAME, TEAM_CODE, TEAM_NAME) VALUES ('G1', 'D1', N'편직사업부', 'P1', N'편직1부', 'T1', N'편직1팀')")
        Sql("INSERT INTO T_ORDER_INOUT (JDATE, SB, KIND, FILENO, SEQ, QTY) VALUES ('20261201', '1', 'ORDER', 'F1', '1', 100), ('20261214', '1', 'OUT', 'F1', '2', 100), " &
            "('20261201', '1', 'ORDER', 'F2', '1', 50), ('20261201', '1', 'ORDER', 'F3', '1', 7), ('20261201', '1', 'ORDER', 'F4', '1', 30), ('20261101', '1', 'ORDER', 'F5', '1', 12), ('20261201', '1', 'ORDER', 'F6', '1', 9)")
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            Dim f = Open(Of P_RPT_ORDER_SHIPPED_PLAN)(main, Function(m) m.RPTNO_0020_PRCCD)
            OnUi(Sub()
                     f.objDATE.SDATE = New Date(2026, 12, 15)
                     f.btnSearch.PerformClick()
                 End Sub)
            Assert.Empty(Messages)
            ' the weeks from Sunday 12/13, numbered by their Saturday (12/27 to 01/02 is the first week of 2027)
            Assert.Equal({"51 주", "52 주", "01 주", "02 주", "03 주"}, {Cell(f.vS1, 16, 19), Cell(f.vS1, 16, 21), Cell(f.vS1, 16, 23), Cell(f.vS1, 16, 25), Cell(f.vS1, 16, 27)})
            Assert.Equal({"12/13 ~ 12/19", "01/03 ~ 01/09"}, {Cell(f.vS1, 17, 19), Cell(f.vS1, 17, 25)})
            Assert.Equal({"1", "F1", "0", "100"}, {Cell(f.vS1, 19, 0), Cell(f.vS1, 19, 1), Cell(f.vS1, 19, 19), Cell(f.vS1, 19, 20)})   ' due 12/15: 100 shipped, 0 left
            Assert.Equal({"김영업", "편직1부", "편직1팀"}, {Cell(f.vS1, 19, 16), Cell(f.vS1, 19, 17), Cell(f.vS1, 19, 18)})           ' 담당, 부서, 팀 by name
            Assert.Equal({"1", "F2", "50"}, {Cell(f.vS1, 20, 0), Cell(f.vS1, 20, 1), Cell(f.vS1, 20, 19)})
            Assert.Equal({"1", "F4", "0", "30"}, {Cell(f.vS1, 21, 0), Cell(f.vS1, 21, 1), Cell(f.vS1, 21, 19), Cell(f.vS1, 21, 25)})      ' due 01/05: week 02
            ' 가나's total row, HEAD_1 blank: 100 + 50 + 30 ordered, 180 - 100 = 80 left
            Assert.Equal({"", "가나 계", "180", "100", "80", "50", "30"}, {Cell(f.vS1, 22, 0), Cell(f.vS1, 22, 1), Cell(f.vS1, 22, 9), Cell(f.vS1, 22, 11), Cell(f.vS1, 22, 13), Cell(f.vS1, 22, 19), Cell(f.vS1, 22, 25)})
            Assert.Equal({"2", "F3", "7"}, {Cell(f.vS1, 23, 0), Cell(f.vS1, 23, 1), Cell(f.vS1, 23, 21)})                                 ' due 12/22: week 52
            Assert.Equal({"2", "F5", "12"}, {Cell(f.vS1, 24, 0), Cell(f.vS1, 24, 1), Cell(f.vS1, 24, 19)})                                 ' due 11/24, overdue: the first week
            ' F6, due 01/20 after the fifth week, is not in the plan
            Assert.Equal({"다라 계", "19", "12", "7"}, {Cell(f.vS1, 25, 1), Cell(f.vS1, 25, 13), Cell(f.vS1, 25, 19), Cell(f.vS1, 25, 21)})
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub
End Class
