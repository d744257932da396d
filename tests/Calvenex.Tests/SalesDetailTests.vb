' P_RPT_SALES_BUYING (USP_PRT_ORDER_REPORT_2024_VER2_TEST): the 구분 choices made by hand, the breakdowns, the open
' balances, the purchase and 차이 layouts, 현황 and 내역, the department and 수량.금액, the visible filters and the sheet, opened from F_MAIN's
' menu items.
Imports Calvenex

Public Class SalesDetailTests

    Private ReadOnly Today As String = Now.ToString("yyyyMMdd")
    ''' <summary>Four months back: before the window's period (a month back from today).</summary>
    Private ReadOnly Earlier As String = Now.AddMonths(-4).ToString("yyyyMMdd")

    ' 3 customers, 2 buyers, orders F1 (가나상사, 바이어1), F2 (다라무역, 바이어2), F3 (가나상사, 바이어2)
    Public Sub New()
        FreshDatabase()
        Sql("INSERT INTO T_CUSTOMER (SJCODE, GCODE, GNAME) VALUES ('000000', 'C1', N'가나상사'), ('000000', 'C2', N'다라무역'), ('000000', 'C3', N'마바섬유')")
        Sql("INSERT INTO T_BUYER (SJCODE, BUYER, BNAME) VALUES ('000000', 'B1', N'바이어1'), ('000000', 'B2', N'바이어2')")
        Sql("INSERT INTO T_ORDER (FILENO, PONO, STNO, GCODE, BUYER) VALUES ('F1', 'P1', 'S1', 'C1', 'B1'), ('F2', 'P2', 'S2', 'C2', 'B2'), ('F3', 'P3', 'S3', 'C1', 'B2')")
    End Sub

    ''' <summary>A movement of the sales (1) or purchase (2) side; the party is the customer of a sale, the supplier of a purchase.</summary>
    Private Sub Move(sb As String, kind As String, fileno As String, party As String, qty As Double, amt As Double, Optional jdate As String = Nothing, Optional prccd As String = "KNIT")
        Sql("INSERT INTO T_ORDER_INOUT (JDATE, SB, KIND, FILENO, SEQ, GCODE, PRCCD, QTY, AMT) VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8)",
            If(jdate, Today), sb, kind, fileno, Guid.NewGuid().ToString("N").Substring(0, 8), party, prccd, qty, amt)
    End Sub

    ''' <summary>The period's sales inputs: F1 120 and F3 30 of 가나상사, F2 80 of 다라무역 (amounts 300, 90, 200).</summary>
    Private Sub SalesInputs()
        Move("1", "IN", "F1", "C1", 120, 300)
        Move("1", "IN", "F2", "C2", 80, 200)
        Move("1", "IN", "F3", "C1", 30, 90)
    End Sub

    ''' <summary>Opens the menu item's window and runs its search.</summary>
    Private Shared Function Search(main As F_MAIN, item As ToolStripMenuItem) As P_RPT_SALES_BUYING
        Return OnUi(Function()
                        item.PerformClick()
                        Dim f = main.MdiChildren.OfType(Of P_RPT_SALES_BUYING)().Last()
                        f.btnSearch.PerformClick()
                        Return f
                    End Function)
    End Function

    ''' <summary>Clicks a choice of a RadioSelect with the mouse, as a user does (the click raises SelectIndexChange).</summary>
    Private Shared Sub Click(choices As RadioSelect, text As String)
        OnUi(Sub()
                 Dim rb = choices.Controls(0).Controls.OfType(Of RadioButton)().First(Function(b) b.Text = text)
                 GetType(RadioButton).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(rb, {New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0)})
             End Sub)
    End Sub

    ''' <summary>The texts of row r's cells in the given columns.</summary>
    Private Shared Function Cells(f As P_RPT_SALES_BUYING, r As Integer, ParamArray cols() As Integer) As String()
        Return OnUi(Function() cols.Select(Function(c) f.vS1.ActiveSheet.Cells(r, c).Text.Trim()).ToArray())
    End Function

    ''' <summary>A 구분 chosen by hand lays the grid out for it: 출고 its captions and OUT rows, 매입 입고 the purchase captions.</summary>
    <Fact>
    Public Sub AKindChosenByHandLaysTheGridOutForIt()
        Move("1", "IN", "F1", "C1", 120, 300)
        Move("1", "OUT", "F1", "C1", 50, 100)
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            Dim f = Search(main, main.RPTNO_0298_SALES_BUYER_KNIT_ALL_STORAGEINPUT_DETAIL)
            Assert.Equal({"출고량", "120"}, {Cells(f, 16, 9)(0), Cells(f, 18, 11)(0)})      ' 입고 내역: COL_SET names the basis 출고
            Click(f.objGUBUN5, "출고")
            Assert.Equal({"필요량", "출고량", "출고금"}, Cells(f, 16, 9, 15, 16))
            Assert.EndsWith("출고 내역", Cells(f, 9, 5)(0))
            OnUi(Sub() f.btnSearch.PerformClick())
            Assert.Equal({"바이어1", "F1", "", "50", "100"}, Cells(f, 18, 1, 2, 11, 15, 16))
            Click(f.objGUBUN1, "매입")
            Click(f.objGUBUN5_1, "입고")
            Assert.Equal({"바이어", "수주량", "출고량", "입고량", "미입고량"}, Cells(f, 16, 1, 7, 13, 15, 24))
            Assert.EndsWith("입고 내역", Cells(f, 9, 5)(0))
            Assert.Empty(Messages)
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    ''' <summary>A 구분 chosen with the keyboard (Space on the choice) lays the grid out as a mouse click does.</summary>
    <Fact>
    Public Sub AKindChosenByKeyboardLaysTheGridOutForIt()
        Move("1", "IN", "F1", "C1", 120, 300)
        Move("1", "OUT", "F1", "C1", 50, 100)
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            Dim f = Search(main, main.RPTNO_0298_SALES_BUYER_KNIT_ALL_STORAGEINPUT_DETAIL)
            OnUi(Sub()
                     Dim rb = f.objGUBUN5.Controls(0).Controls.OfType(Of RadioButton)().First(Function(b) b.Text = "출고")
                     rb.Focus()
                     For Each m In {"OnKeyDown", "OnKeyUp"}
                         GetType(RadioButton).GetMethod(m, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(rb, {New KeyEventArgs(Keys.Space)})
                     Next
                 End Sub)
            Assert.Equal({"필요량", "출고량", "출고금"}, Cells(f, 16, 9, 15, 16))
            Assert.EndsWith("출고 내역", Cells(f, 9, 5)(0))
            Assert.Empty(Messages)
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    ''' <summary>Each breakdown groups by its own key: the sale by the order's buyer, the purchase by the order's customer (매출업체) or by the supplier (매입업체).</summary>
    <Fact>
    Public Sub EachBreakdownGroupsByItsOwnKey()
        SalesInputs()
        Move("2", "IN", "F1", "C3", 40, 90)
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            Dim f = Search(main, main.RPTNO_0298_SALES_BUYER_KNIT_ALL_STORAGEINPUT_DETAIL)
            Assert.Equal({"바이어1", "F1", "120"}, Cells(f, 18, 1, 2, 11))
            Assert.Equal({"계", "120"}, Cells(f, 19, 4, 11))
            Assert.Equal({"바이어2", "F2", "80"}, Cells(f, 20, 1, 2, 11))
            Assert.Equal({"바이어2", "F3", "30"}, Cells(f, 21, 1, 2, 11))       ' 가나상사's F3 goes with its buyer
            Assert.Equal({"계", "110"}, Cells(f, 22, 4, 11))                  ' 80 + 30
            f = Search(main, main.RPTNO_0320_BUYING_OUTBOUND_KNIT_ALL_STORAGEINPUT_DETAIL)
            Assert.Equal({"매출업체", "가나상사", "F1", "40"}, {Cells(f, 16, 1)(0), Cells(f, 18, 1)(0), Cells(f, 18, 2)(0), Cells(f, 18, 15)(0)})
            f = Search(main, main.RPTNO_0320_BUYING_OUTSOURCING_KNIT_ALL_STORAGEINPUT_DETAIL)
            Assert.Equal({"매입업체", "마바섬유", "40"}, {Cells(f, 16, 1)(0), Cells(f, 18, 1)(0), Cells(f, 18, 15)(0)})
            Assert.Empty(Messages)
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    ''' <summary>The open balance is billed less paid: 미입금 500 - 300 = +200; 미지급 (금액) by age, 400 - 150 = 250 this month, 100 four months old.</summary>
    <Fact>
    Public Sub OpenBalancesAreBilledLessPaid()
        Move("1", "CUNGGU", "F1", "C1", 0, 500)
        Move("1", "PAY", "F1", "C1", 0, 300)
        Move("2", "CUNGGU", "F2", "C2", 0, 400)
        Move("2", "PAY", "F2", "C2", 0, 150)
        Move("2", "CUNGGU", "F1", "C3", 0, 100, Earlier)
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            Dim f = Search(main, main.RPTNO_0307_SALES_BUYER_KNIT_ALL_MIPAY_DETAIL)
            Assert.Equal({"청구금", "결제금", "미결금"}, Cells(f, 16, 20, 22, 24))
            Assert.Equal({"바이어1", "+500", "+300", "+200"}, Cells(f, 18, 1, 20, 22, 24))
            f = Search(main, main.RPTNO_0329_BUYING_BUYER_KNIT_ALL_MIPAY_DETAIL)
            Click(f.OBJQTYAMT_CHK, "금액")
            OnUi(Sub() f.btnSearch.PerformClick())
            Assert.Equal({"당월미지급금", "장기미지급금", "미지급금계"}, Cells(f, 16, 21, 22, 24))
            Assert.Equal({"바이어1", "", "+100", "+100"}, Cells(f, 18, 1, 21, 22, 24))   ' billed 4 months ago: 장기
            Assert.Equal({"바이어2", "+250", "", "+250"}, Cells(f, 20, 1, 21, 22, 24))
            Assert.Equal({"전체합계", "+250", "+100", "+350"}, Cells(f, 22, 1, 21, 22, 24))
            Assert.Empty(Messages)
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    ''' <summary>The purchase windows put each measure under the caption COL_SET writes over the last columns (입고 현황, 재고 내역).</summary>
    <Fact>
    Public Sub PurchaseMeasuresSitUnderTheirCaptions()
        Move("2", "NEED", "F1", "C3", 50, 100)
        Move("2", "IN", "F1", "C3", 40, 90)
        Move("2", "IN", "F1", "C3", -5, -10)          ' a return
        Move("2", "IN", "F1", "C3", 10, 20, Earlier)
        Move("2", "OUT", "F1", "C3", 15, 30)
        Move("2", "LOSS", "F1", "C3", 2, 4)
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            Dim f = Search(main, main.RPTNO_0437_BUYING_BUYER_KNIT_ALL_STORAGEINPUT_STATUS)
            Assert.Equal({"필요량", "입고량", "반품량", "입고량계", "입고량누계", "미입고량"}, Cells(f, 16, 13, 15, 17, 19, 21, 23))
            ' need 50; in 40; returned 5; in 40 - 5 = 35; to date 35 + 10 = 45; not in 50 - 45 = 5 (amounts 100 - 100 = 0)
            Assert.Equal({"바이어1", "50", "100", "40", "90", "5", "10", "35", "80", "45", "100", "+5", ""}, Cells(f, 18, 1, 13, 14, 15, 16, 17, 18, 19, 20, 21, 22, 23, 24))
            f = Search(main, main.RPTNO_0462_BUYING_BUYER_KNIT_ALL_STOCK_DETAIL)
            Assert.Equal({"전일재고량", "입고량", "사용량", "LOSS량", "처리량", "재고량"}, Cells(f, 16, 13, 15, 17, 19, 21, 23))
            ' before 10; in 35; used 15; loss 2; processed 15 + 2 = 17; stock 10 + 35 - 17 = 28 (amounts 20 + 80 - 34 = 66)
            Assert.Equal({"F1", "10", "20", "35", "80", "15", "30", "2", "4", "17", "34", "28", "66"}, Cells(f, 18, 2, 13, 14, 15, 16, 17, 18, 19, 20, 21, 22, 23, 24))
            Assert.Empty(Messages)
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    ''' <summary>현황 is one row per group with no order columns; 내역 the orders with the group subtotals.</summary>
    <Fact>
    Public Sub StatusSumsTheGroupsDetailListsTheOrders()
        SalesInputs()
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            Dim f = Search(main, main.RPTNO_0415_SALES_OUTBOUND_KNIT_ALL_STORAGEINPUT_STATUS)
            Assert.Equal(21, OnUi(Function() f.vS1.ActiveSheet.RowCount))
            Assert.Equal({"가나상사", "", "150", "390"}, Cells(f, 18, 1, 2, 11, 12))     ' 120 + 30
            Assert.Equal({"다라무역", "", "80", "200"}, Cells(f, 19, 1, 2, 11, 12))
            Assert.Equal({"전체합계", "230"}, Cells(f, 20, 1, 11))
            f = Search(main, main.RPTNO_0298_SALES_OUTBOUND_KNIT_ALL_STORAGEINPUT_DETAIL)
            Assert.Equal(24, OnUi(Function() f.vS1.ActiveSheet.RowCount))
            Assert.Equal({"가나상사", "F1", "120"}, Cells(f, 18, 1, 2, 11))
            Assert.Equal({"가나상사", "F3", "30"}, Cells(f, 19, 1, 2, 11))
            Assert.Equal({"계", "150"}, Cells(f, 20, 4, 11))
            Assert.Equal({"다라무역", "F2", "80"}, Cells(f, 21, 1, 2, 11))
            Assert.Empty(Messages)
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    ''' <summary>차이 puts sales, purchase and sales - purchase side by side on the order's row, in the period and to date; the stocks likewise.</summary>
    <Fact>
    Public Sub DifferencePairsSalesAndPurchaseOnTheOrder()
        Move("1", "IN", "F1", "C1", 120, 300)
        Move("1", "IN", "F1", "C1", 7, 7, Earlier)
        Move("1", "OUT", "F1", "C1", 50, 100)
        Move("1", "IN", "F2", "C2", 80, 200)
        Move("2", "IN", "F1", "C3", 40, 90)
        Move("2", "OUT", "F1", "C3", 10, 20)
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            Dim f = Search(main, main.NODE5_RPTNO_0398_KNIT_BUYER)
            Assert.Equal({"입고량", "입고량누계", "입고량", "차이량", "차이량누계"}, Cells(f, 16, 13, 15, 17, 21, 23))
            ' F1: sales 120 (to date 127), purchase 40; 120 - 40 = 80, 127 - 40 = 87
            Assert.Equal({"바이어1", "F1", "120", "127", "40", "40", "80", "87"}, Cells(f, 18, 1, 2, 13, 15, 17, 19, 21, 23))
            Assert.Equal({"바이어2", "F2", "80", "", "80"}, Cells(f, 20, 1, 2, 13, 17, 21))    ' no purchase
            f = Search(main, main.NODE5_RPTNO_0520_KNIT_VENDOR)
            Assert.Equal({"재고량", "재고량", "차이량"}, Cells(f, 16, 19, 21, 23))
            ' 가나상사: sales 120 - 50 = 70, purchase 40 - 10 = 30, 70 - 30 = 40
            Assert.Equal({"가나상사", "70", "200", "30", "70", "40", "130"}, Cells(f, 18, 1, 19, 20, 21, 22, 23, 24))
            Assert.Empty(Messages)
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    ''' <summary>The department keeps its own process (편직부 KNIT, 염색부 DYE); 금액 shows the amounts under the amount captions.</summary>
    <Fact>
    Public Sub DepartmentAndAmountChoicesAreHonoured()
        Move("2", "IN", "F1", "C3", 40, 90)
        Move("2", "IN", "F2", "C2", 25, 50, prccd:="DYE")
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            Dim f = Search(main, main.RPTNO_0320_BUYING_BUYER_KNIT_ALL_STORAGEINPUT_DETAIL)
            Assert.Equal(21, OnUi(Function() f.vS1.ActiveSheet.RowCount))             ' the 편직부 row only
            Assert.Equal({"바이어1", "F1", "40", "90"}, Cells(f, 18, 1, 2, 15, 16))
            Click(f.OBJQTYAMT_CHK, "금액")
            Assert.Equal({"출고금", "입고금", "미입고금"}, Cells(f, 16, 19, 20, 24))
            OnUi(Sub() f.btnSearch.PerformClick())
            Assert.Equal({"바이어1", "", "90"}, Cells(f, 18, 1, 15, 20))
            Click(f.objGUBUN4, "염색부")
            OnUi(Sub() f.btnSearch.PerformClick())
            Assert.Equal({"바이어2", "F2", "50"}, Cells(f, 18, 1, 2, 20))
            Assert.Equal({"전체합계", "50"}, Cells(f, 20, 1, 20))
            Assert.Empty(Messages)
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    ''' <summary>In 수량, COL_SET whitens the trailing captions of purchase 지급결제 and 미지급 내역 and of 차이 결제: no figures under them; 금액 shows them.</summary>
    <Fact>
    Public Sub NoFiguresUnderWhitenedCaptions()
        Move("2", "CUNGGU", "F2", "C2", 40, 400)
        Move("2", "PAY", "F2", "C2", 15, 150)
        Move("1", "PAY", "F1", "C1", 30, 300)
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            Dim f As P_RPT_SALES_BUYING = Nothing
            For Each item In {main.RPTNO_0328_BUYING_BUYER_KNIT_ALL_PAYMENT_DETAIL, main.RPTNO_0329_BUYING_BUYER_KNIT_ALL_MIPAY_DETAIL, main.NODE5_RPTNO_0523_KNIT_BUYER}
                f = Search(main, item)
                Assert.StartsWith("바이어", Cells(f, 18, 1)(0))
                Assert.Equal(Enumerable.Repeat("", 12), Cells(f, 18, Enumerable.Range(13, 12).ToArray()))
            Next
            Click(f.OBJQTYAMT_CHK, "금액")
            OnUi(Sub() f.btnSearch.PerformClick())
            ' 입금 | 누계 | 지급금 | 누계 | 차이금 | 누계
            Assert.Equal({"바이어1", "300", "300", "", "", "300", "300"}, Cells(f, 18, 1, 19, 20, 21, 22, 23, 24))
            Assert.Equal({"바이어2", "", "", "150", "150", "-150", "-150"}, Cells(f, 19, 1, 19, 20, 21, 22, 23, 24))
            Assert.Empty(Messages)
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    ''' <summary>Sales 내역 puts the basis quantity under the caption COL_SET names for it: 입고 column 9 출고량, 청구 column 7 출고량, 결제 column 7 청구량.</summary>
    <Fact>
    Public Sub SalesDetailShowsItsBasisUnderItsCaption()
        Move("1", "IN", "F1", "C1", 120, 300)
        Move("1", "OUT", "F1", "C1", 50, 100)
        Move("1", "CUNGGU", "F1", "C1", 40, 500)
        Move("1", "PAY", "F1", "C1", 25, 300)
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            Dim f = Search(main, main.RPTNO_0298_SALES_BUYER_KNIT_ALL_STORAGEINPUT_DETAIL)
            Assert.Equal({"출고량", "F1", "50", "", "120"}, {Cells(f, 16, 9)(0), Cells(f, 18, 2)(0), Cells(f, 18, 9)(0), Cells(f, 18, 10)(0), Cells(f, 18, 11)(0)})
            f = Search(main, main.RPTNO_0304_SALES_BUYER_KNIT_ALL_ACCOUNT_DETAIL)
            Assert.Equal({"출고량", "F1", "50", "", "500"}, {Cells(f, 16, 7)(0), Cells(f, 18, 2)(0), Cells(f, 18, 7)(0), Cells(f, 18, 8)(0), Cells(f, 18, 20)(0)})
            f = Search(main, main.RPTNO_0306_SALES_BUYER_KNIT_ALL_PAYMENT_DETAIL)
            Assert.Equal({"청구량", "F1", "40", "", "300"}, {Cells(f, 16, 7)(0), Cells(f, 18, 2)(0), Cells(f, 18, 7)(0), Cells(f, 18, 8)(0), Cells(f, 18, 22)(0)})
            Assert.Empty(Messages)
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    ''' <summary>차이 수주.작지 gives the sales order, the work order and their difference, in the period and to date, under their captions; 차이 재고 the purchase stock
    ''' to date, as the purchase 재고 window does.</summary>
    <Fact>
    Public Sub DifferenceOfOrdersAndOfStocksAsTheOtherWindows()
        Move("1", "ORDER", "F1", "C1", 100, 1000)
        Move("2", "ORDER", "F1", "C3", 90, 900)
        Move("2", "ORDER", "F1", "C3", 5, 50, Earlier)
        Move("1", "IN", "F1", "C1", 120, 300)
        Move("1", "OUT", "F1", "C1", 50, 100)
        Move("2", "IN", "F1", "C3", 40, 90)
        Move("2", "IN", "F1", "C3", 10, 20, Earlier)
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            ' 수주 100/1000 (to date the same), 작지 90/900 (to date 95/950), 100 - 90 = 10/100, to date 5/50
            Dim f = Search(main, main.NODE5_RPTNO_0390_KNIT_BUYER)
            Assert.Equal({"수주량", "수주량누계", "작지량", "작지량누계", "차이량", "차이량누계"}, Cells(f, 16, 13, 15, 17, 19, 21, 23))
            Assert.Equal({"F1", "", "100", "1000", "100", "1000", "90", "900", "95", "950", "10", "100", "5", "50"}, Cells(f, 18, 2, 7, 13, 14, 15, 16, 17, 18, 19, 20, 21, 22, 23, 24))
            Click(f.OBJQTYAMT_CHK, "금액")
            OnUi(Sub() f.btnSearch.PerformClick())
            Assert.Equal({"수주금", "수주금누계", "작지금", "작지금누계", "차이금", "차이금누계"}, Cells(f, 16, 19, 20, 21, 22, 23, 24))
            Assert.Equal({"1,000", "1000", "900", "950", "100", "50"}, Cells(f, 18, 19, 20, 21, 22, 23, 24))
            ' 가나상사: sales 120 - 50 = 70/200, purchase to date 40 + 10 = 50/110, 70 - 50 = 20/90
            f = Search(main, main.NODE5_RPTNO_0520_KNIT_VENDOR)
            Assert.Equal({"가나상사", "70", "200", "50", "110", "20", "90"}, Cells(f, 18, 1, 19, 20, 21, 22, 23, 24))
            Assert.Empty(Messages)
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    ''' <summary>The visible filters as the invoice's: 작업구분 (PSEL 본작업 1 or blank, 샘플 2), 단가 유, 매입처 (a sale's order bought from it), 업체 with
    ''' its 사업부/부서/팀/담당 (the order's AREA/POTCD/TEAM/PERSON; on the purchase side the order's customer); sheet 2 adds the 팀계 rows.</summary>
    <Fact>
    Public Sub VisibleFiltersAndTheSheetNarrowTheRows()
        Sql("INSERT INTO T_CUSTOMER (SJCODE, GCODE, GNAME) VALUES ('000000', '0012', N'사하직물'), ('000000', '0056', N'아자상사') " &
            "INSERT INTO TSL15 (CODE, KNAME, SNAME) VALUES ('0012', N'사하직물', N'사하직물') " &
            "INSERT INTO DEPT_SUB_VIEW (CUST_CODE, DEPT_CODE, DEPT_NAME, PART_CODE, PART_NAME, TEAM_CODE, TEAM_NAME) VALUES ('0012', 'D1', N'편직사업부', 'P1', N'편직1부', 'T1', N'편직1팀') " &
            "INSERT INTO TCFUSER (emp_code, password, emp_kname, team_code, use_ox) VALUES ('e1', 'x', N'김영업', 'T1', '0') " &
            "INSERT INTO T_ORDER (FILENO, GCODE, BUYER, AREA, POTCD, TEAM, PERSON, PSEL) VALUES ('G1', '0012', 'B1', 'D1', 'P1', 'T1', 'e1', '1'), " &
            "('G2', '0012', 'B1', 'D1', 'P1', 'T2', 'e1', '1'), ('G3', '0012', 'B1', 'D1', 'P1', 'T1', 'e1', '2'), ('G4', '0012', 'B1', 'D2', 'P1', 'T1', 'e1', ''), " &
            "('G5', '0012', 'B1', 'D1', 'P2', 'T1', 'e1', '1'), ('G6', '0012', 'B1', 'D1', 'P1', 'T1', 'e2', '1')")
        ' the sales inputs of 사하직물 (G3 a sample, G4 without price); G1 bought from 아자상사, G2 from 다라무역
        Move("1", "IN", "G1", "0012", 10, 100)
        Move("1", "IN", "G2", "0012", 4, 40)
        Move("1", "IN", "G3", "0012", 2, 20)
        Move("1", "IN", "G4", "0012", 5, 0)
        Move("1", "IN", "G5", "0012", 1, 10)
        Move("1", "IN", "G6", "0012", 3, 30)
        Move("2", "IN", "G1", "0056", 8, 80)
        Move("2", "IN", "G2", "C2", 4, 40)
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            ' searches; gives the orders listed (SEL 2 rows as their label), then the total's quantity and amount (columns qc, qc + 1)
            Dim shown = Function(f As P_RPT_SALES_BUYING, qc As Integer) OnUi(Function()
                                                                                 f.btnSearch.PerformClick()
                                                                                 Dim sh = f.vS1.ActiveSheet
                                                                                 Dim rows = Enumerable.Range(18, sh.RowCount - 19).Select(Function(r) If(sh.Cells(r, 5).Text.EndsWith("계"), sh.Cells(r, 5).Text & " " & sh.Cells(r, qc).Text, sh.Cells(r, 2).Text)).Where(Function(t) t.StartsWith("G") OrElse t.Contains("계"))
                                                                                 Return String.Join(",", rows) & " | " & sh.Cells(sh.RowCount - 1, qc).Text & " " & sh.Cells(sh.RowCount - 1, qc + 1).Text
                                                                             End Function)
            Dim s = OnUi(Function()
                             main.RPTNO_0298_SALES_BUYER_KNIT_ALL_STORAGEINPUT_DETAIL.PerformClick()
                             Return main.MdiChildren.OfType(Of P_RPT_SALES_BUYING)().Last()
                         End Function)
            ' 본작업 (G4 blank too): 23 = 10 + 4 + 5 + 1 + 3, 180 = 100 + 40 + 0 + 10 + 30; the sample G3 left out
            Assert.Equal("G1,G2,G4,G5,G6 | 23 180", shown(s, 11))
            OnUi(Sub() s.objPRI.SelectIndex = 1)
            Assert.Equal("G1,G2,G5,G6 | 18 180", shown(s, 11))          ' 단가 유: G4 (amount 0) out, 23 - 5
            OnUi(Sub()
                     s.objPRI.SelectIndex = 2
                     s.objPSEL(0) = False
                     s.objPSEL(1) = True
                 End Sub)
            Assert.Equal("G3 | 2 20", shown(s, 11))                     ' 샘플 only
            OnUi(Sub()
                     s.objPSEL(0) = True
                     s.objPSEL(1) = False
                     s.objOUTGCODE.Code = "0056"
                 End Sub)
            Assert.Equal("G1 | 10 100", shown(s, 11))                   ' 매입처 아자상사: the order G1 bought from it
            ' sheet 2 (업체 and 사업부 chosen): D1's orders (G4 is D2's) with the 팀계 of T1 (G1 10 + G5 1 + G6 3 = 14) and T2 (G2 4)
            WhenShown(Of H_CUSTOMER)(Sub(h) h.btnBR1.PerformClick())
            OnUi(Sub()
                     s.objOUTGCODE.Code = ""
                     s.vS1.ActiveSheetIndex = 2
                     If Not s.grpCond.Visible Then s.btnCond.PerformClick()
                     s.objGCODE.btnTitle.PerformClick()
                     s.objDEPT.cboText.SelectedIndex = 1
                 End Sub)
            Assert.Equal("G1,G5,G6,팀계 14,G2,팀계 4 | 18 180", shown(s, 11))
            ' then 부서 P1, 팀 T1 and 담당 김영업: G5 (P2), G2 (T2), G6 (e2) out
            WhenShown(Of H_SANO)(Sub(h)
                                     CType(h.Controls.Find("vS1", True)(0), FarPoint.Win.Spread.FpSpread).ActiveSheet.SetActiveCell(1, 0)   ' 관리자, 김영업
                                     h.btnBR1.PerformClick()
                                 End Sub)
            OnUi(Sub()
                     If Not s.grpCond.Visible Then s.btnCond.PerformClick()
                     s.objPART.cboText.SelectedIndex = 1
                     s.objTEAM.cboText.SelectedIndex = 1
                     s.objPERSON.btnTitle.PerformClick()
                 End Sub)
            Assert.Equal({"0012", "D1", "P1", "T1", "e1"}, OnUi(Function() {s.objGCODE.Code, s.objDEPT.cboText.SelectedValue, s.objPART.cboText.SelectedValue, s.objTEAM.cboText.SelectedValue, s.objPERSON.Code}))
            Assert.Equal("G1,팀계 10 | 10 100", shown(s, 11))
            ' the purchase side: 업체 사하직물 keeps the purchases of its orders (G1 8 from 아자상사, G2 4 from 다라무역), 매입처 아자상사 its own
            Dim b = OnUi(Function()
                             main.RPTNO_0320_BUYING_BUYER_KNIT_ALL_STORAGEINPUT_DETAIL.PerformClick()
                             Dim w = main.MdiChildren.OfType(Of P_RPT_SALES_BUYING)().Last()
                             w.objGCODE.Code = "0012"
                             Return w
                         End Function)
            Assert.Equal("G1,G2 | 12 120", shown(b, 15))
            OnUi(Sub() b.objOUTGCODE.Code = "0056")
            Assert.Equal("G1 | 8 80", shown(b, 15))
            Assert.Empty(Messages)
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    ''' <summary>진행.완료 keeps the orders of its state: 완료 those of WCHK 2 (F3), 진행 the rest.</summary>
    <Fact>
    Public Sub OrderStateKeepsItsOrders()
        SalesInputs()
        Sql("UPDATE T_ORDER SET WCHK = '2' WHERE FILENO = 'F3'")
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            Dim f = Search(main, main.RPTNO_0415_SALES_OUTBOUND_KNIT_ALL_STORAGEINPUT_STATUS)
            Click(f.objWCHK, "완료")
            OnUi(Sub() f.btnSearch.PerformClick())
            Assert.Equal({"가나상사", "30", "90"}, Cells(f, 18, 1, 11, 12))
            Assert.Equal({"전체합계", "30"}, Cells(f, 19, 1, 11))
            Click(f.objWCHK, "진행")
            OnUi(Sub() f.btnSearch.PerformClick())
            Assert.Equal({"가나상사", "120", "300"}, Cells(f, 18, 1, 11, 12))      ' F1 alone
            Assert.Equal({"전체합계", "200"}, Cells(f, 20, 1, 11))                 ' 120 + 다라무역 80
            Assert.Empty(Messages)
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    ''' <summary>처리종합's 기준 누계 (the default) takes the movements before the period too, 당월 the period alone.</summary>
    <Fact>
    Public Sub SynthesisBasisTakesToDateOrThePeriod()
        Move("1", "IN", "F1", "C1", 120, 300)
        Move("1", "IN", "F1", "C1", 7, 7, Earlier)
        Move("1", "OUT", "F1", "C1", 50, 100)
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            Dim f = Search(main, main.RPTNO_0458_SALES_BUYER_KNIT_ALL_SYNTHESIS_DETAIL)
            ' 누계: 입고 120 + 7 = 127 / 307, 재고 127 - 50 = 77 / 207
            Assert.Equal({"F1", "127", "307", "50", "77", "207"}, Cells(f, 18, 2, 11, 12, 15, 17, 18))
            Click(f.objNU, "당월")
            OnUi(Sub() f.btnSearch.PerformClick())
            Assert.Equal({"F1", "120", "300", "50", "70", "200"}, Cells(f, 18, 2, 11, 12, 15, 17, 18))
            Assert.Empty(Messages)
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    ''' <summary>The 공정 field keeps its processes: in 생산부 (all departments) 공정 DYE leaves F2's DYE input alone.</summary>
    <Fact>
    Public Sub ProcessFieldKeepsItsProcesses()
        Move("1", "IN", "F1", "C1", 120, 300)
        Move("1", "IN", "F2", "C2", 15, 45, prccd:="DYE")
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            Dim f = Search(main, main.RPTNO_0298_SALES_BUYER_KNIT_ALL_STORAGEINPUT_DETAIL)
            Click(f.objGUBUN4, "생산부")
            OnUi(Sub()
                     f.objPROCESSING.Data = "DYE"
                     f.btnSearch.PerformClick()
                 End Sub)
            Assert.Equal({"바이어2", "F2", "DYE", "15", "45"}, Cells(f, 18, 1, 2, 6, 11, 12))
            Assert.Equal({"전체합계", "15", "45"}, Cells(f, 20, 1, 11, 12))
            Assert.Empty(Messages)
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    ''' <summary>발생기준 발생 keeps the rows with a figure in the period: 지급청구 내역 drops F3, billed four months ago.</summary>
    <Fact>
    Public Sub OccurrenceKeepsTheRowsWithAFigureInThePeriod()
        Move("2", "CUNGGU", "F2", "C2", 0, 400)
        Move("2", "CUNGGU", "F3", "C3", 0, 70, Earlier)
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            Dim f = Search(main, main.RPTNO_0325_BUYING_BUYER_KNIT_ALL_ACCOUNT_DETAIL)
            Assert.Equal({"F2", "F3"}, {Cells(f, 18, 2)(0), Cells(f, 19, 2)(0)})      ' 전체 (the default)
            Click(f.objOccur, "발생")
            OnUi(Sub() f.btnSearch.PerformClick())
            Assert.Equal({"F2", "400"}, Cells(f, 18, 2, 22))                      ' 청구 누계
            Assert.Equal({"전체합계", "400"}, Cells(f, 20, 1, 22))
            Assert.Equal(21, OnUi(Function() f.vS1.ActiveSheet.RowCount))
            Assert.Empty(Messages)
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub
End Class
