' The filters and modes of the stock reports (4.재고관리 0116, 0117, 0118, 0126 to 0128, 0122), from their
' menu items: each search must return only the rows its conditions name, with the figures of those rows.
Imports Calvenex

Public Class StockFilterTests

    Public Sub New()
        FreshDatabase()
    End Sub

    Private Shared ReadOnly Today As String = Now.ToString("yyyyMMdd")

    ''' <summary>Clicks the menu item, sets the window's conditions and runs its search.</summary>
    Private Shared Function Searched(Of T As B_PFP1)(main As F_MAIN, item As Func(Of F_MAIN, ToolStripMenuItem), Optional conditions As Action(Of T) = Nothing) As T
        Return OnUi(Function()
                        item(main).PerformClick()
                        Dim f = main.MdiChildren.OfType(Of T)().Last()
                        If conditions IsNot Nothing Then conditions(f)
                        f.btnSearch.PerformClick()
                        Return f
                    End Function)
    End Function

    ''' <summary>Changes the open window's conditions and runs its search again.</summary>
    Private Shared Sub SearchAgain(f As B_PFP1, conditions As Action)
        OnUi(Sub()
                 conditions()
                 f.btnSearch.PerformClick()
             End Sub)
    End Sub

    ''' <summary>The texts of columns c1 to c2 of row r, trimmed.</summary>
    Private Shared Function Cells(s As FarPoint.Win.Spread.FpSpread, r As Integer, c1 As Integer, c2 As Integer) As String()
        Return OnUi(Function() Enumerable.Range(c1, c2 - c1 + 1).Select(Function(c) s.ActiveSheet.Cells(r, c).Text.Trim()).ToArray())
    End Function

    ''' <summary>Orders F-1 to F-5 of 다라무역 (0034) with their computer stock 10, 20, 30, 40, 50: F-1 to F-4 of 편직사업부 (F-1 편직1부
    ''' 편직1팀, F-2 편직1부 편직2팀, F-3 편직2부 편직3팀, F-4 편직1부 편직1팀), F-5 of 염색사업부; all main work (F-3 of no work kind:
    ''' 본작업) but the sample F-4;
    ''' 담당1's but F-3 and F-5 (담당2's); F-1 완료 (T_ORDER.WCHK 2) with 40 of 100 shipped, F-2 진행 (WCHK 1) though shipped in full
    ''' (100 of 100), the others 진행 (WCHK blank) without sales rows.</summary>
    Private Shared Sub DepartmentOrders()
        Sql("INSERT INTO TSL15 (CODE, KNAME, SNAME) VALUES ('0034', N'다라무역 주식회사', N'다라무역')")
        Sql("INSERT INTO T_CUSTOMER (SJCODE, GCODE, GNAME) VALUES ('000000', '0034', N'다라무역')")
        Sql("INSERT INTO DEPT_SUB_VIEW (CUST_CODE, DEPT_CODE, DEPT_NAME, PART_CODE, PART_NAME, TEAM_CODE, TEAM_NAME) VALUES " &
            "('0034', 'D1', N'편직사업부', 'P1', N'편직1부', 'T1', N'편직1팀'), ('0034', 'D1', N'편직사업부', 'P1', N'편직1부', 'T2', N'편직2팀'), " &
            "('0034', 'D1', N'편직사업부', 'P2', N'편직2부', 'T3', N'편직3팀'), ('0034', 'D2', N'염색사업부', 'P3', N'염색1부', 'T4', N'염색1팀')")
        Sql("INSERT INTO TCFUSER (emp_code, emp_kname) VALUES ('e1', N'담당1'), ('e2', N'담당2')")
        Sql("INSERT INTO T_ORDER (FILENO, PONO, STNO, GCODE, AREA, POTCD, TEAM, PSEL, PERSON, WCHK) VALUES ('F-1', 'PO-1', 'ST-1', '0034', 'D1', 'P1', 'T1', '1', 'e1', '2'), " &
            "('F-2', 'PO-2', 'ST-2', '0034', 'D1', 'P1', 'T2', '1', 'e1', '1'), ('F-3', 'PO-3', 'ST-3', '0034', 'D1', 'P2', 'T3', '', 'e2', ''), " &
            "('F-4', 'PO-4', 'ST-4', '0034', 'D1', 'P1', 'T1', '2', 'e1', ''), ('F-5', 'PO-5', 'ST-5', '0034', 'D2', 'P3', 'T4', '1', 'e2', '')")
        Sql("INSERT INTO T_ORDER_INOUT (JDATE, SB, KIND, FILENO, SEQ, GCODE, PRCCD, QTY) VALUES (@p0, '1', 'ORDER', 'F-1', '1', '0034', 'K', 100), " &
            "(@p0, '1', 'OUT', 'F-1', '2', '0034', 'K', 40), (@p0, '1', 'ORDER', 'F-2', '1', '0034', 'K', 100), (@p0, '1', 'OUT', 'F-2', '2', '0034', 'K', 100)", Today)
        For i = 1 To 5
            Sql("INSERT INTO T_COMPUTER_STOCK (JDATE, BEFORE_AFTER, FILENO, GCODE, PRCCD, QTY) VALUES (@p0, '4', @p1, '0034', 'K', @p2)", Today, "F-" & i, i * 10)
        Next
    End Sub

    ''' <summary>Opens the window from its menu item and picks 다라무역 through the 업체 lookup, which loads its 사업부 list.</summary>
    Private Shared Function OpenFor다라무역(Of T As B_PFP1)(main As F_MAIN, item As Func(Of F_MAIN, ToolStripMenuItem), gcode As Func(Of T, TextSelect)) As T
        Dim f = StockReportTests.Open(Of T)(main, item)
        WhenShown(Of H_CUSTOMER)(Sub(h) LookupTests.DoubleClick(h, 0))
        OnUi(Sub() LookupTests.Title(f, gcode(f)))
        Return f
    End Function

    ''' <summary>The orders listed (column 2 from row 18) and the quantity in column c of the 합 계 row.</summary>
    Private Shared Function Listed(s As FarPoint.Win.Spread.FpSpread, c As Integer) As String
        Return OnUi(Function()
                        Dim rows = Enumerable.Range(18, s.ActiveSheet.RowCount - 18)
                        Dim total = rows.First(Function(r) {1, 4}.Any(Function(k) s.ActiveSheet.Cells(r, k).Text.Trim() = "합 계"))
                        Return String.Join(",", rows.Select(Function(r) s.ActiveSheet.Cells(r, 2).Text.Trim()).Where(Function(t) t.StartsWith("F-"))) & " = " & s.ActiveSheet.Cells(total, c).Text.Trim()
                    End Function)
    End Function

    ''' <summary>Searches the window (picked for 다라무역) with (when person) 담당자 담당2 first, then 사업부 편직사업부, 부서 편직1부, 팀
    ''' 편직1팀, 작업구분 샘플 alone, and 사업부 전체 with 본작업 alone and 진행.완료 완료; returns what each search listed (Listed, column c).</summary>
    Private Shared Function Narrowed(f As B_PFP1, c As Integer, Optional person As Boolean = False) As String()
        Dim vS1 = CType(f.Controls.Find("vS1", True)(0), FarPoint.Win.Spread.FpSpread)
        Dim work = CType(If(f.Controls.Find("objBSEL", True).FirstOrDefault(), f.Controls.Find("objPSEL", True)(0)), CheckSelect)
        Dim workAlone = Sub(k As Integer)
                            For i = 0 To work.clbText.Items.Count - 1
                                work(i) = (i = k)
                            Next
                        End Sub
        Dim combo = Function(name As String) CType(f.Controls.Find(name, True)(0), ComboSelect).cboText
        Dim named = CType(f.Controls.Find("objPERSON", True)(0), TextSelect)
        Dim steps As Action() = {Sub() named.Data = "담당2",
                                 Sub()
                                     named.Data = ""
                                     combo("objDEPT").SelectedIndex = 1
                                 End Sub, Sub() combo("objPART").SelectedIndex = 1, Sub() combo("objTEAM").SelectedIndex = 1,
                                 Sub() workAlone(1),
                                 Sub()
                                     combo("objDEPT").SelectedIndex = 0
                                     workAlone(0)
                                     CType(f.Controls.Find("OBJWCHK", True)(0), RadioSelect).SelectIndex = 2
                                 End Sub}
        Return steps.Skip(If(person, 0, 1)).Select(Function(a)
                                SearchAgain(f, a)
                                Return Listed(vS1, c)
                            End Function).ToArray()
    End Function

    <Fact>
    Public Sub ComputerStockByOutboundPersonOccurrenceAndDeliveryWeek()
        Sql("INSERT INTO T_CUSTOMER (SJCODE, GCODE, GNAME) VALUES ('000000', 'G1', N'업체1'), ('000000', 'G2', N'업체2')")
        Sql("INSERT INTO TCFUSER (emp_code, emp_kname) VALUES ('e1', N'담당1'), ('e2', N'담당2')")
        Sql("INSERT INTO T_ORDER (FILENO, PONO, STNO, GCODE, PERSON, NDATE, PSEL) VALUES ('F-1', 'PO-1', 'ST-1', 'G1', 'e1', @p0, '1'), " &
            "('F-2', 'PO-2', 'ST-2', 'G2', 'e1', @p1, '1'), ('F-3', 'PO-3', 'ST-3', 'G2', 'e2', @p0, '1')", Today, Now.AddDays(30).ToString("yyyyMMdd"))
        Sql("INSERT INTO T_COMPUTER_STOCK (JDATE, BEFORE_AFTER, FILENO, GCODE, PRCCD, QTY, AMT) VALUES (@p0, '4', 'F-1', 'G1', 'K', 70, 700), " &
            "(@p0, '4', 'F-2', 'G2', 'K', 10, 100), (@p0, '4', 'F-3', 'G2', 'K', 0, 0)", Today)
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            ' 출고처 = 업체2: F-2 (10) and F-3 (0), not F-1 of 업체1
            Dim f = Searched(Of P_RPT_NEW_STOCK2_MODIFY_YJ)(main, Function(m) m.RPTNO_0116_OUTBOUND, Sub(w)
                                                                                                   w.objOGcode.Code = "G2"
                                                                                                   w.objRdEqual.Checked = True
                                                                                               End Sub)
            Assert.Equal({"업체2", "F-2", "10", "100"}, Cells(f.vS1, 18, 1, 2).Concat(Cells(f.vS1, 18, 6, 7)))
            Assert.Equal("F-3", Cells(f.vS1, 19, 2, 2)(0))
            Assert.Equal({"합 계", "", "10", "100"}, Cells(f.vS1, 21, 4, 7))
            ' 발생 유: only the order with stock, F-2
            SearchAgain(f, Sub() f.objOCCUR2.SelectIndex = 1)
            Assert.Equal({"F-2", "소 계"}, {Cells(f.vS1, 18, 2, 2)(0), Cells(f.vS1, 19, 4, 4)(0)})
            ' 발생 무: only F-3, whose stock is 0
            SearchAgain(f, Sub() f.objOCCUR2.SelectIndex = 2)
            Assert.Equal({"F-3", "소 계"}, {Cells(f.vS1, 18, 2, 2)(0), Cells(f.vS1, 19, 4, 4)(0)})
            ' 출고처 <> 업체2, 발생 전체: F-1 of 업체1 alone (70)
            SearchAgain(f, Sub()
                               f.objOCCUR2.SelectIndex = 3
                               f.objRdExcept.Checked = True
                           End Sub)
            Assert.Equal({"업체1", "F-1"}, Cells(f.vS1, 18, 1, 2))
            Assert.Equal({"합 계", "", "70", "700"}, Cells(f.vS1, 20, 4, 7))
            ' 담당자 담당1 and the delivery week of today (주별): F-1 (F-2 is due in 30 days, F-3 is 담당2's)
            SearchAgain(f, Sub()
                               f.objOGcode.Code = ""
                               f.objPERSON.Data = "담당1"
                               f.OBJDELI_STAN.SelectIndex = 1
                               f.OBJDELI_STAN.rdoMain_CLICK(f.OBJDELI_STAN, Nothing)     ' as the user's click: loads the weeks
                           End Sub)
            Assert.Equal({"업체1", "F-1"}, Cells(f.vS1, 18, 1, 2))
            Assert.Equal({"합 계", "", "70", "700"}, Cells(f.vS1, 20, 4, 7))
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    <Fact>
    Public Sub ComputerStockByDepartmentPartTeamWorkKindAndShipping()
        DepartmentOrders()
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            Dim f = OpenFor다라무역(Of P_RPT_NEW_STOCK2_MODIFY_YJ)(main, Function(m) m.RPTNO_0116_OUTBOUND, Function(w) w.objGCODE)
            ' 본작업 alone (the window's default): 편직사업부 F-1 10 + F-2 20 + F-3 30 = 60; 편직1부 10 + 20 = 30; 편직1팀 F-1 10;
            ' 샘플 alone F-4 40 (편직1팀); all 사업부, 본작업, 완료: F-1 10 (WCHK 2)
            Assert.Equal({"F-1,F-2,F-3 = 60", "F-1,F-2 = 30", "F-1 = 10", "F-4 = 40", "F-1 = 10"}, Narrowed(f, 6))
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    <Fact>
    Public Sub PhysicalStockByPersonDepartmentPartTeamWorkKindAndShipping()
        DepartmentOrders()
        For i = 1 To 5
            Sql("INSERT INTO CALDANOR9000 (STD_DATE, K9000_LOC, K9000_RACK, K9000_NO, K9000_DGUBN, K9000_GCODE, K9000_FILENO, K9000_FCODE, K9000_CBNO, K9000_YLOT, K9000_FLOT, K9000_STATUS, K9000_STOCKGONGJUNG, K9000_YD, K9000_KG) " &
                "VALUES (@p0, '002', 'R1', '1', '1', '0034', @p1, 'FC', '1', 'Y1', 'L1', '1', 'K', @p2, 1)", Today, "F-" & i, i * 10)
        Next
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            Dim f = OpenFor다라무역(Of P_RPT_REALSTOCK_NEW_COVER)(main, Function(m) m.RPTNO_0117_OUTBOUND, Function(w) w.objGCODE)
            ' YD 편직원사창고, all three work kinds ticked (the window's default): 담당2 F-3 30 + F-5 50 = 80; 편직사업부 10 + 20 + 30 + 40 = 100;
            ' 편직1부 F-1 10 + F-2 20 + F-4 40 = 70; 편직1팀 F-1 10 + F-4 40 = 50; 샘플 alone F-4 40; all 사업부, 본작업, 완료: F-1 10
            Assert.Equal({"F-3,F-5 = 80", "F-1,F-2,F-3,F-4 = 100", "F-1,F-2,F-4 = 70", "F-1,F-4 = 50", "F-4 = 40", "F-1 = 10"}, Narrowed(f, 5, True))
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    <Fact>
    Public Sub StockDifferenceByPersonDepartmentPartTeamWorkKindAndShipping()
        DepartmentOrders()
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            Dim f = OpenFor다라무역(Of P_RPT_STOCK_DIFFERENCE)(main, Function(m) m.RPTNO_0118, Function(w) w.objGCODE)
            ' computer stock, 본작업 alone (the window's default): 담당2 F-3 30 + F-5 50 = 80; 편직사업부 10 + 20 + 30 = 60; 편직1부 10 + 20 = 30;
            ' 편직1팀 F-1 10; 샘플 alone F-4 40; all 사업부, 본작업, 완료: F-1 10
            Assert.Equal({"F-3,F-5 = 80", "F-1,F-2,F-3 = 60", "F-1,F-2 = 30", "F-1 = 10", "F-4 = 40", "F-1 = 10"}, Narrowed(f, 5, True))
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    <Fact>
    Public Sub ProcessNeedByPersonDepartmentPartTeamWorkKindAndShipping()
        DepartmentOrders()
        For i = 1 To 5
            Sql("INSERT INTO T_ORDER_INOUT (JDATE, SB, KIND, FILENO, SEQ, GCODE, PRCCD, QTY) VALUES (@p0, '1', 'NEED', @p1, '9', '0034', 'K', @p2)", Today, "F-" & i, i * 10)
        Next
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            Dim f = OpenFor다라무역(Of P_RPT_PRODOUT_STOCK3)(main, Function(m) m.RPTNO_0122, Function(w) w.objGCODE)
            ' 공정필요 (NEED 10 to 50), 본작업 alone (the window's default): 담당2 F-3 30 + F-5 50 = 80; 편직사업부 10 + 20 + 30 = 60;
            ' 편직1부 10 + 20 = 30; 편직1팀 F-1 10; 샘플 alone F-4 40; all 사업부, 본작업, 완료: F-1 10 (WCHK 2)
            Assert.Equal({"F-3,F-5 = 80", "F-1,F-2,F-3 = 60", "F-1,F-2 = 30", "F-1 = 10", "F-4 = 40", "F-1 = 10"}, Narrowed(f, 6, True))
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    <Fact>
    Public Sub PhysicalStockInItsStagesByBuyer()
        Sql("INSERT INTO TSL15 (CODE, SNAME) VALUES ('G1', N'업체1')")
        Sql("INSERT INTO MK_BUYER (BUY_CODE, BUY_NAME) VALUES ('B1', N'바이어1'), ('B2', N'바이어2')")
        Sql("INSERT INTO T_ORDER (FILENO, PONO, STNO, GCODE, BUYER, PSEL) VALUES ('F-1', 'PO-1', 'ST-1', 'G1', 'B1', '1'), ('F-2', 'PO-2', 'ST-2', 'G1', 'B2', '1')")
        ' locations 002 편직원사창고, 003 제직준비 and 004 제직대기생산, 005 검단대기생산; 009 is not a knitting location
        For Each r In {({"002", "F-1", 50, 30}), ({"004", "F-1", 20, 12}), ({"003", "F-2", 5, 3}), ({"005", "F-2", 10, 8}), ({"009", "F-1", 99, 99})}
            Sql("INSERT INTO CALDANOR9000 (STD_DATE, K9000_LOC, K9000_RACK, K9000_NO, K9000_DGUBN, K9000_GCODE, K9000_FILENO, K9000_FCODE, K9000_CBNO, K9000_YLOT, K9000_FLOT, K9000_STATUS, K9000_STOCKGONGJUNG, K9000_YD, K9000_KG) " &
                "VALUES (@p0, @p1, 'R1', '1', '1', 'G1', @p2, 'FC', '1', 'Y1', 'L1', '1', 'K', @p3, @p4)", Today, r(0), r(1), r(2), r(3))
        Next
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            Dim f = Searched(Of P_RPT_REALSTOCK_NEW_COVER)(main, Function(m) m.RPTNO_0117_BUYER)
            Assert.Empty(Messages)
            Assert.Equal({"바이어", "FILE NO", "스타일", "PO NO", "편직원사창고", "", "제직대기생산", "", "검단대기생산", ""}, Cells(f.vS1, 16, 1, 10))
            Assert.Equal({"바이어1", "F-1", "ST-1", "PO-1", "50", "30", "20", "12", "", ""}, Cells(f.vS1, 18, 1, 10))
            Assert.Equal({"바이어2", "F-2", "ST-2", "PO-2", "", "", "5", "3", "10", "8"}, Cells(f.vS1, 20, 1, 10))
            ' YD 50 | 5 + 20 = 25 | 10, KG 30 | 3 + 12 = 15 | 8
            Assert.Equal({"합 계", "50", "30", "25", "15", "10", "8"}, Cells(f.vS1, 22, 4, 10))
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    <Fact>
    Public Sub StockDifferenceOfABuyerWhereOccurredOrNot()
        Sql("INSERT INTO T_CUSTOMER (SJCODE, GCODE, GNAME) VALUES ('000000', 'G1', N'업체1')")
        Sql("INSERT INTO T_ORDER (FILENO, PONO, STNO, GCODE, BUYER, PSEL) VALUES ('F-1', 'PO-1', 'ST-1', 'G1', 'B1', '1'), ('F-2', 'PO-2', 'ST-2', 'G1', 'B2', '1'), ('F-3', 'PO-3', 'ST-3', 'G1', 'B2', '1')")
        Sql("INSERT INTO T_COMPUTER_STOCK (JDATE, BEFORE_AFTER, FILENO, GCODE, PRCCD, QTY) VALUES (@p0, '4', 'F-1', 'G1', 'K', 100), (@p0, '4', 'F-2', 'G1', 'K', 40), (@p0, '4', 'F-3', 'G1', 'K', 25)", Today)
        For Each r In {({"F-1", 90}), ({"F-2", 40}), ({"F-3", 20})}
            Sql("INSERT INTO CALDANOR9000 (STD_DATE, K9000_LOC, K9000_RACK, K9000_NO, K9000_DGUBN, K9000_GCODE, K9000_FILENO, K9000_FCODE, K9000_CBNO, K9000_YLOT, K9000_FLOT, K9000_STATUS, K9000_STOCKGONGJUNG, K9000_KG) " &
                "VALUES (@p0, '002', 'R1', '1', '1', 'G1', @p1, 'FC', '1', 'Y1', 'L1', '1', 'K', @p2)", Today, r(0), r(1))
        Next
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            ' 바이어 B2, 발생 유: F-3 (25 - 20 = 5); F-2 differs by 0, F-1 is B1's
            Dim f = Searched(Of P_RPT_STOCK_DIFFERENCE)(main, Function(m) m.RPTNO_0118, Sub(w)
                                                                                         w.objBUYER.Code = "B2"
                                                                                         w.objOCCUR2.SelectIndex = 1
                                                                                     End Sub)
            Assert.Equal({"F-3", "ST-3", "PO-3", "25", "20", "5"}, Cells(f.vS1, 18, 2, 7))
            Assert.Equal({"합 계", "25", "20", "5"}, Cells(f.vS1, 20, 4, 7))
            ' 발생 무: F-2 (40 - 40 = 0)
            SearchAgain(f, Sub() f.objOCCUR2.SelectIndex = 2)
            Assert.Equal({"F-2", "ST-2", "PO-2", "40", "40", ""}, Cells(f.vS1, 18, 2, 7))
            Assert.Equal({"합 계", "40", "40", "0"}, Cells(f.vS1, 20, 4, 7))
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    <Fact>
    Public Sub ComputerStockClosingKeepsTheSalesSideForTheSalesDepartmentSheets()
        Sql("INSERT INTO T_CUSTOMER (SJCODE, GCODE, GNAME) VALUES ('000000', 'G1', N'업체1'), ('000000', 'G2', N'업체2'), ('000000', '0001', N'염색처')")
        Sql("INSERT INTO T_ORDER (FILENO, PONO, STNO, GCODE, PSEL) VALUES ('F-1', 'PO-1', 'ST-1', 'G1', '1'), ('F-2', 'PO-2', 'ST-2', 'G2', '1')")
        ' F-1: the sales side (SB 1, 업체1) IN 100 OUT 30, the buying side (SB 2, from 염색처 0001) IN 50 OUT 10 and, in dyeing (D), IN 20
        ' bought alone; F-2: only bought from 염색처, IN 40
        Sql("INSERT INTO T_ORDER_INOUT (JDATE, SB, KIND, FILENO, SEQ, GCODE, PRCCD, QTY) VALUES (@p0, '1', 'IN', 'F-1', '1', 'G1', 'K', 100), (@p0, '1', 'OUT', 'F-1', '2', 'G1', 'K', 30), " &
            "(@p0, '2', 'IN', 'F-1', '3', '0001', 'K', 50), (@p0, '2', 'OUT', 'F-1', '4', '0001', 'K', 10), (@p0, '2', 'IN', 'F-1', '5', '0001', 'D', 20), (@p0, '2', 'IN', 'F-2', '1', '0001', 'K', 40)", Today)
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            Dim closing = StockReportTests.Open(Of I_COMPUTER_MAGAM)(main, Function(m) m.COMPUTER_MAGAM)
            OnUi(Sub()
                     closing.objMODIFY.SelectIndex = 2      ' 수정 후
                     closing.btnBR1.PerformClick()
                     closing.Close()
                 End Sub)
            ' 0128, each order under its sales customer, never the vendor: F-1 (업체1) 매출처전산 100 - 30 = 70 against 자체전산
            ' 100 + 50 - 30 - 10 + 20 = 130; F-2 (업체2, no sales side: the order's customer) 0 (blank) against 40; 합 계 70 against 170
            Dim f = Searched(Of P_RPT_COMPUTER_ACTUAL_STOCK_DIFFERENCE_BEFORE_AFTER_MODIFICATION)(main, Function(m) m.NODE3_RPTNO_0128)
            Assert.Equal({"업체1", "F-1", "ST-1", "PO-1", "70", "130", "-60"}, Cells(f.vS1, 18, 1, 7))
            Assert.Equal({"업체2", "F-2", "ST-2", "PO-2", "", "40", "-40"}, Cells(f.vS1, 20, 1, 7))
            Assert.Equal({"합 계", "70", "170", "-100"}, {Cells(f.vS1, 22, 1, 1)(0)}.Concat(Cells(f.vS1, 22, 5, 7)))
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    <Fact>
    Public Sub DifferenceSheetByWorkKindAndCustomerWithTheirNotes()
        Sql("INSERT INTO T_CUSTOMER (SJCODE, GCODE, GNAME) VALUES ('000000', 'G1', N'업체1'), ('000000', 'G2', N'업체2')")
        Sql("INSERT INTO T_ORDER (FILENO, PONO, STNO, GCODE, PSEL) VALUES ('F-1', 'PO-1', 'ST-1', 'G1', ''), ('F-2', 'PO-2', 'ST-2', 'G2', '2')")
        Sql("INSERT INTO T_COMPUTER_STOCK (JDATE, BEFORE_AFTER, FILENO, GCODE, PRCCD, QTY) VALUES (@p0, '4', 'F-1', 'G1', 'K', 100), (@p0, '4', 'F-2', 'G2', 'K', 60)", Today)
        ' 0126's notes (after modification) saved under 본작업 (1) for no 업체, under both work kinds (3) for 업체1
        Sql("INSERT INTO T_COMPUTER_ACTUAL_STOCK_DIFFERENCE_BEFORE_AFTER_MODIFICATION_SPECIAL_NOTE (JDATE, PSEL, COM_CODE, BEFORE_AFTER, SHEET_INDEX, SEQ, NOTE) " &
            "VALUES (@p0, '1', '', '2', '0', '001', N'본작업 메모'), (@p0, '3', 'G1', '2', '0', '001', N'업체1 메모')", Today)
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            ' 본작업 alone (the window's default): F-1, whose work kind is blank, 100 against no physical stock; 본작업's note
            Dim f = Searched(Of P_RPT_COMPUTER_ACTUAL_STOCK_DIFFERENCE_BEFORE_AFTER_MODIFICATION)(main, Function(m) m.NODE3_RPTNO_0126)
            Assert.Equal({"F-1", "100", "+100"}, {Cells(f.vS1, 18, 2, 2)(0)}.Concat(Cells(f.vS1, 18, 5, 5)).Concat(Cells(f.vS1, 18, 7, 7)))
            Assert.Equal({"합 계", "본작업 메모"}, {Cells(f.vS1, 20, 1, 1)(0), Cells(f.vS1, 21, 1, 1)(0)})
            ' 업체1, both work kinds: F-1 alone (F-2 is 업체2's) and 업체1's note
            SearchAgain(f, Sub()
                               f.objGCODE.Code = "G1"
                               f.objPSEL(1) = True
                           End Sub)
            Assert.Equal({"F-1", "합 계", "업체1 메모"}, {Cells(f.vS1, 18, 2, 2)(0), Cells(f.vS1, 20, 1, 1)(0), Cells(f.vS1, 21, 1, 1)(0)})
            ' no 업체, 샘플 alone: F-2 60, and no note saved under those conditions
            SearchAgain(f, Sub()
                               f.objGCODE.Code = ""
                               f.objPSEL(0) = False
                           End Sub)
            Assert.Equal({"F-2", "60", "합 계", ""}, {Cells(f.vS1, 18, 2, 2)(0), Cells(f.vS1, 18, 5, 5)(0), Cells(f.vS1, 20, 1, 1)(0), Cells(f.vS1, 21, 1, 1)(0)})
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    <Fact>
    Public Sub EachDifferenceSheetComparesWhatItsTitleNames()
        Sql("INSERT INTO T_CUSTOMER (SJCODE, GCODE, GNAME) VALUES ('000000', 'G1', N'업체1')")
        Sql("INSERT INTO T_ORDER (FILENO, PONO, STNO, GCODE, PSEL) VALUES ('F-1', 'PO-1', 'ST-1', 'G1', '1')")
        Sql("INSERT INTO T_COMPUTER_STOCK (JDATE, BEFORE_AFTER, FILENO, GCODE, PRCCD, QTY, SALES_QTY) VALUES (@p0, '4', 'F-1', 'G1', 'K', 100, 95)", Today)
        Sql("INSERT INTO CALDANOR9000 (STD_DATE, K9000_LOC, K9000_RACK, K9000_NO, K9000_DGUBN, K9000_GCODE, K9000_FILENO, K9000_FCODE, K9000_CBNO, K9000_YLOT, K9000_FLOT, K9000_STATUS, K9000_STOCKGONGJUNG, K9000_KG) " &
            "VALUES (@p0, '002', 'R1', '1', '1', 'G1', 'F-1', 'FC', '1', 'Y1', 'L1', '1', 'K', 90)", Today)
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            ' 0126 자체부서전산 100 against 실물 90; 0127 매출처부서전산 95 against 실물 90; 0128 매출처전산 95 against 자체전산 100
            Dim own = Searched(Of P_RPT_COMPUTER_ACTUAL_STOCK_DIFFERENCE_BEFORE_AFTER_MODIFICATION)(main, Function(m) m.NODE3_RPTNO_0126)
            Assert.Equal({"F-1", "ST-1", "PO-1", "100", "90", "+10"}, Cells(own.vS1, 18, 2, 7))
            OnUi(Sub() own.Close())
            Dim sales = Searched(Of P_RPT_COMPUTER_ACTUAL_STOCK_DIFFERENCE_BEFORE_AFTER_MODIFICATION)(main, Function(m) m.NODE3_RPTNO_0127)
            Assert.Equal({"95", "90", "+5"}, Cells(sales.vS1, 18, 5, 7))
            OnUi(Sub() sales.Close())
            Dim computer = Searched(Of P_RPT_COMPUTER_ACTUAL_STOCK_DIFFERENCE_BEFORE_AFTER_MODIFICATION)(main, Function(m) m.NODE3_RPTNO_0128)
            Assert.Equal({"매출처전산", "자체전산", "차이"}, Cells(computer.vS1, 16, 5, 7))
            Assert.Equal({"95", "100", "-5"}, Cells(computer.vS1, 18, 5, 7))
            Assert.Equal({"합 계", "", "", "", "95", "100", "-5"}, Cells(computer.vS1, 20, 1, 7))
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub
End Class
