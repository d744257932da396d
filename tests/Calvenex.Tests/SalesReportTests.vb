' The sales and purchase invoices and reports (P_RPT_SALES_BUYING_INVOICE, P_RPT_SALES_BUYING) and their 마감,
' opened from F_MAIN's menu items as the program joins them.
Imports Calvenex

Public Class SalesReportTests

    Private ReadOnly Today As String = Now.ToString("yyyyMMdd")

    Public Sub New()
        FreshDatabase()
        Sql("INSERT INTO T_CUSTOMER (SJCODE, GCODE, GNAME) VALUES ('000000', 'C1', N'가나상사'), ('000000', 'C2', N'다라무역')")
        Sql("INSERT INTO T_BUYER (SJCODE, BUYER, BNAME) VALUES ('000000', 'B1', N'바이어1')")
        Sql("INSERT INTO T_ORDER (FILENO, PONO, STNO, GCODE, BUYER) VALUES ('F1', 'P1', 'S1', 'C1', 'B1'), ('F2', 'P2', 'S2', 'C2', 'B1')")
    End Sub

    Private Sub Move(sb As String, kind As String, fileno As String, gcode As String, prccd As String, qty As Double, amt As Double, Optional jdate As String = Nothing)
        Sql("INSERT INTO T_ORDER_INOUT (JDATE, SB, KIND, FILENO, SEQ, GCODE, PRCCD, QTY, AMT) VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8)",
            If(jdate, Today), sb, kind, fileno, Guid.NewGuid().ToString("N").Substring(0, 8), gcode, prccd, qty, amt)
    End Sub

    ''' <summary>Clicks the menu item and returns the window it opened.</summary>
    Private Shared Function Open(Of T As Form)(main As F_MAIN, item As ToolStripMenuItem) As T
        Return OnUi(Function()
                        item.PerformClick()
                        Return main.MdiChildren.OfType(Of T)().Last()
                    End Function)
    End Function

    Private Shared Function Texts(sh As FarPoint.Win.Spread.SheetView, r As Integer, ParamArray cols() As Integer) As String()
        Return cols.Select(Function(c) sh.Cells(r, c).Text.Trim()).ToArray()
    End Function

    ''' <summary>A sales input detail by buyer lists the period's sales inputs per buyer (both orders are 바이어1's), with the subtotal and total lines styled.</summary>
    <Fact>
    Public Sub SalesInputDetailListsTheInputsPerBuyer()
        Move("1", "IN", "F1", "C1", "KNIT", 120, 300)
        Move("1", "IN", "F2", "C2", "KNIT", 80, 200)
        Move("1", "OUT", "F1", "C1", "KNIT", 50, 100)
        Move("2", "IN", "F1", "C1", "KNIT", 999, 999)
        Move("1", "IN", "F1", "C1", "KNIT", 7, 7, Now.AddMonths(-3).ToString("yyyyMMdd"))
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            Dim f = Open(Of P_RPT_SALES_BUYING)(main, main.RPTNO_0298_SALES_BUYER_KNIT_ALL_STORAGEINPUT_DETAIL)
            OnUi(Sub()
                     Assert.StartsWith("매출_바이어별_편직부_입고_내역", f.Text)
                     f.btnSearch.PerformClick()
                     Dim sh = f.vS1.ActiveSheet
                     Assert.Equal(22, sh.RowCount)
                     Assert.Equal("매출업체", sh.Cells(16, 1).Text)
                     Assert.Equal({"바이어1", "F1", "S1", "P1", "바이어1", "KNIT", "120"}, Texts(sh, 18, 1, 2, 3, 4, 5, 6, 11))
                     Assert.Equal("", sh.Cells(18, 15).Text.Trim())             ' no output: the kind is 입고
                     Assert.Equal({"바이어1", "F2", "80"}, Texts(sh, 19, 1, 2, 11))
                     Assert.Equal({"계", "200"}, Texts(sh, 20, 4, 11))
                     Assert.Equal(M_CTR.cRPTETOT4, sh.Cells(20, 4).BackColor)
                     Assert.Equal({"전체합계", "200"}, Texts(sh, 21, 1, 11))
                     Assert.Equal(M_CTR.cRPTETOT3, sh.Cells(21, 0).BackColor)
                     Assert.Contains("입고 내역", sh.Cells(9, 5).Text)
                 End Sub)
            Assert.Empty(Messages)
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    ''' <summary>The title picks direction, breakdown, view, department, stage and team, whatever the item.</summary>
    <Fact>
    Public Sub TheTitlePicksTheOptions()
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            Dim pick = Function(item As ToolStripMenuItem) As Integer()
                           Dim f = Open(Of P_RPT_SALES_BUYING)(main, item)
                           Return OnUi(Function() New Integer() {f.objGUBUN1.SelectIndex, f.objGUBUN2.SelectIndex, f.objGUBUN3.SelectIndex, f.objGUBUN4.SelectIndex, f.objGUBUN5.SelectIndex, f.objGUBUN5_1.SelectIndex, f.objGUBUN6.SelectIndex})
                       End Function
            ' 미출고 before 출고, and the team 검단출고팀 does not make the stage 출고
            Assert.Equal({1, 2, 2, 1, 6, 1, 3}, pick(main.RPTNO_0302_SALES_BUYER_KNIT_QCRELEASE_MIOUT_DETAIL))
            ' 미청구 before 청구; 매출업체별
            Assert.Equal({1, 5, 2, 1, 9, 1, 8}, pick(main.RPTNO_0305_SALES_OUTBOUND_KNIT_ALL_MIACC_DETAIL))
            ' 현황 with the 오더 stage and the 원사팀
            Assert.Equal({1, 2, 1, 1, 1, 1, 1}, pick(main.RPTNO_0407_SALES_BUYER_KNIT_YARN_ORDER_STATUS))
            ' purchase: 작지 sets objGUBUN5_1; 매입업체별
            Assert.Equal({2, 4, 1, 1, 1, 1, 8}, pick(main.RPTNO_0429_BUYING_OUTSOURCING_KNIT_ALL_ORDER_STATUS))
            ' difference: the paired keywords set objGUBUN5
            Assert.Equal({3, 3, 1, 1, 7, 1, 8}, pick(main.NODE5_RPTNO_0520_KNIT_VENDOR))
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    ''' <summary>A purchase input detail reads the purchase side per the breakdown; the breakdown and the stage rename the captions.</summary>
    <Fact>
    Public Sub PurchaseInputDetailReadsThePurchaseSide()
        Move("2", "IN", "F1", "C1", "KNIT", 40, 90)
        Move("1", "IN", "F2", "C2", "KNIT", 999, 999)
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            Dim f = Open(Of P_RPT_SALES_BUYING)(main, main.RPTNO_0320_BUYING_BUYER_KNIT_ALL_STORAGEINPUT_DETAIL)
            OnUi(Sub()
                     Assert.StartsWith("매입_바이어별_편직부_입고_내역", f.Text)
                     f.btnSearch.PerformClick()
                     Dim sh = f.vS1.ActiveSheet
                     Assert.Equal({"바이어", "출고량", "입고량", "미입고량"}, Texts(sh, 16, 1, 13, 15, 24))
                     Assert.Equal(21, sh.RowCount)
                     Assert.Equal({"바이어1", "F1", "40"}, Texts(sh, 18, 1, 2, 15))      ' grouped by the buyer, as the caption says
                     Assert.Equal({"전체합계", "40"}, Texts(sh, 20, 1, 15))
                 End Sub)
            Assert.Empty(Messages)
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    ''' <summary>A sales order status counts the orders only; the customer filter filters; sheet 1 asks for a customer; no rows gives the no-data message.</summary>
    <Fact>
    Public Sub SalesOrderStatusFiltersAndChecks()
        Move("1", "ORDER", "F1", "C1", "KNIT", 100, 1000)
        Move("1", "ORDER", "F2", "C2", "KNIT", 60, 600)
        Move("1", "IN", "F1", "C1", "KNIT", 5, 5)
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            Dim f = Open(Of P_RPT_SALES_BUYING)(main, main.RPTNO_0407_SALES_BUYER_KNIT_ALL_ORDER_STATUS)
            OnUi(Sub()
                     f.btnSearch.PerformClick()
                     Dim sh = f.vS1.ActiveSheet
                     ' 현황 by buyer: one row, both orders being 바이어1's (100 + 60)
                     Assert.Equal({"수주량", "160", "1600", ""}, {sh.Cells(16, 7).Text, sh.Cells(18, 7).Text.Trim(), sh.Cells(18, 8).Text.Trim(), sh.Cells(18, 11).Text.Trim()})
                     Assert.Equal({"전체합계", "160"}, Texts(sh, 19, 1, 7))
                     f.objGCODE.Code = "C2"
                     f.btnSearch.PerformClick()
                     Assert.Equal(20, sh.RowCount)
                     Assert.Equal({"바이어1", "60"}, Texts(sh, 18, 1, 7))
                     f.objGCODE.Code = "C9"
                     f.btnSearch.PerformClick()
                     Assert.Equal("", sh.Cells(18, 1).Text.Trim())
                 End Sub)
            Assert.Equal({"Calvenex|[조건]을 만족하는 [자료]가 없습니다."}, Messages)
            Messages.Clear()
            OnUi(Sub()
                     f.objGCODE.Code = ""
                     f.vS1.ActiveSheetIndex = 1
                     f.btnSearch.PerformClick()
                 End Sub)
            Assert.Single(Messages)
            Assert.EndsWith("[업체]를 [선택]하여 주십시오.", Messages(0))
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    ''' <summary>A purchase order (작업지시서) status counts the purchase orders per vendor; 인쇄 previews the sheet.</summary>
    <Fact>
    Public Sub PurchaseOrderStatusCountsTheWorkOrders()
        Move("2", "ORDER", "F2", "C2", "KNIT", 30, 300)
        Move("2", "OUT", "F2", "C2", "KNIT", 9, 9)
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            Dim f = Open(Of P_RPT_SALES_BUYING)(main, main.RPTNO_0429_BUYING_VENDOR_KNIT_ALL_ORDER_STATUS)
            OnUi(Sub()
                     Assert.StartsWith("매입_벤더별_편직부_작지_현황", f.Text)
                     f.btnSearch.PerformClick()
                     Dim sh = f.vS1.ActiveSheet
                     Assert.Equal("벤더", sh.Cells(16, 1).Text)
                     Assert.Equal({"다라무역", "30", ""}, Texts(sh, 18, 1, 7, 15))
                 End Sub)
            Assert.Empty(Messages)
            Dim previewed As Boolean
            WhenShown(Of PrintPreviewDialog)(Sub(d)
                                                 previewed = True
                                                 d.Close()
                                             End Sub)
            OnUi(Sub() f.tsbMain5.PerformButtonClick())
            Assert.True(previewed)
            Assert.Empty(Messages)
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    ''' <summary>A sales/purchase difference puts both sides of the stage and sales - purchase on the order's row; its captions follow the breakdown.</summary>
    <Fact>
    Public Sub DifferenceReadsBothSides()
        Move("1", "IN", "F1", "C1", "KNIT", 50, 500)
        Move("2", "IN", "F1", "C1", "KNIT", 20, 200)
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            Dim f = Open(Of P_RPT_SALES_BUYING)(main, main.NODE5_RPTNO_0398_KNIT_BUYER)
            OnUi(Sub()
                     Assert.StartsWith("차이_바이어별_편직부_입고.입고_내역", f.Text)
                     f.btnSearch.PerformClick()
                     Dim sh = f.vS1.ActiveSheet
                     Assert.Equal({"바이어", "차이량누계"}, {sh.Cells(15, 1).Text, sh.Cells(16, 24).Text})
                     Assert.Equal({"바이어1", "50", "20", "30"}, Texts(sh, 18, 1, 13, 17, 21))    ' 50 - 20
                 End Sub)
            Assert.Empty(Messages)
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    ''' <summary>The invoices read the sales or the purchase side of their stage; the captions follow it.</summary>
    <Fact>
    Public Sub InvoicesReadTheirSideAndStage()
        Move("1", "IN", "F1", "C1", "KNIT", 12, 120)
        Move("1", "OUT", "F1", "C1", "KNIT", 3, 30)
        Move("2", "IN", "F2", "C2", "KNIT", 8, 80)
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            Dim s = Open(Of P_RPT_SALES_BUYING_INVOICE)(main, main.RPTNO_0309_KNIT)
            OnUi(Sub()
                     Assert.StartsWith("(매출)편직부 업체별 입고 송장", s.Text)
                     s.btnSearch.PerformClick()
                     Dim sh = s.vS1.ActiveSheet
                     Assert.Equal({"매출업체", "입고량", "단가", "입고금"}, Texts(sh, 16, 1, 7, 8, 9))
                     Assert.Equal({Today, "가나상사", "F1", "12", "10", "120"}, Texts(sh, 18, 0, 1, 2, 7, 8, 9))   ' the output is not an input
                     Assert.Equal({"계", "12"}, Texts(sh, 19, 2, 7))
                     Assert.Equal(M_CTR.cRPTETOT4, sh.Cells(19, 2).BackColor)
                     Assert.Equal({"소 계", "12"}, Texts(sh, 20, 1, 7))
                     Assert.Equal(21, sh.RowCount)
                 End Sub)
            Dim b = Open(Of P_RPT_SALES_BUYING_INVOICE)(main, main.RPTNO_0331_KNIT)
            OnUi(Sub()
                     b.btnSearch.PerformClick()
                     Dim sh = b.vS1.ActiveSheet
                     Assert.Equal("매입업체", sh.Cells(16, 1).Text)
                     Assert.Equal({"다라무역", "F2", "8"}, Texts(sh, 18, 1, 2, 7))
                 End Sub)
            Assert.Empty(Messages)
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    ''' <summary>마감 asks, then records the period's yarn, process and fabric stock where the stock reports read it.</summary>
    <Fact>
    Public Sub ClosingRecordsThePeriodsStock()
        Move("1", "IN", "F1", "C1", "YARN", 100, 0)
        Move("1", "OUT", "F1", "C1", "YARN", 30, 0)
        Move("1", "IN", "F1", "C1", "KNIT", 50, 0)
        Move("1", "IN", "F2", "C2", "", 7, 0)
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            Dim f = Open(Of P_RPT_SALES_BUYING)(main, main.RPTNO_0298_SALES_BUYER_KNIT_ALL_STORAGEINPUT_DETAIL)
            OnUi(Sub() f.objFINISH.PerformClick())
            Assert.Equal(2, Messages.Count)
            Assert.Contains("기간의 편직 재고 마감을 돌리시겠습니까?", Messages(0))
            Assert.EndsWith("마감이 완료되었습니다. 다시 조회해주세요.", Messages(1))
            Dim fac = Sql("SELECT FCODE, KG FROM MK_NIGHT_FAC2 ORDER BY FCODE")
            Assert.Equal({"KNIT|50", "YARN|70"}, fac.Rows.Cast(Of DataRow)().Select(Function(r) r(0) & "|" & CDbl(r(1))))
            Assert.Equal(7.0, CDbl(Sql("SELECT KG FROM MK_NIGHT_FAB2").Rows(0)(0)))
            Assert.Equal(Now.ToString("yyyy'/'MM'/'dd"), Sql("SELECT DISTINCT STD_DATE FROM MK_NIGHT_FAC2").Rows(0)(0))    ' the period's end, as the stock reports read it
            Answers.Enqueue(DialogResult.No)
            Sql("DELETE FROM MK_NIGHT_FAC2")
            OnUi(Sub() f.objFINISH.PerformClick())
            Assert.Equal(3, Messages.Count)
            Assert.Equal(0, Sql("SELECT * FROM MK_NIGHT_FAC2").Rows.Count)
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub
End Class
