' J42, J43: the stock and payment invoices of P_RPT_SALES_BUYING_INVOICE (USP_PRT_ORDER_REPORT_2024_VER2), each window
' opened from its F_MAIN menu item and searched on today's rows.
Imports Calvenex

Public Class SalesInvoiceTests

    Private ReadOnly Today As String = Now.ToString("yyyyMMdd")

    Public Sub New()
        FreshDatabase()
        Sql("INSERT INTO T_CUSTOMER (SJCODE, GCODE, GNAME) VALUES ('000000', 'C1', N'가나상사'), ('000000', 'C2', N'다라무역') " &
            "INSERT INTO T_ORDER (FILENO, PONO, STNO, GCODE) VALUES ('F1', 'P1', 'S1', 'C1'), ('F2', 'P2', 'S2', 'C2')")
        ' every kind on both sides today: sales (SB 1) of F1 for 가나상사, purchase (SB 2) of F2 from 다라무역
        Sql("INSERT INTO T_ORDER_INOUT (JDATE, SB, KIND, FILENO, SEQ, GCODE, PRCCD, QTY, AMT) VALUES " &
            "(@p0, '1', 'ORDER', 'F1', '1', 'C1', 'KNIT', 100, 1000), (@p0, '1', 'IN', 'F1', '1', 'C1', 'KNIT', 120, 300), " &
            "(@p0, '1', 'OUT', 'F1', '1', 'C1', 'KNIT', 20, 50), (@p0, '1', 'CUNGGU', 'F1', '1', 'C1', 'KNIT', 0, 500), " &
            "(@p0, '1', 'PAY', 'F1', '1', 'C1', 'KNIT', 0, 300), (@p0, '2', 'IN', 'F2', '1', 'C2', 'KNIT', 40, 90), " &
            "(@p0, '2', 'CUNGGU', 'F2', '1', 'C2', 'KNIT', 0, 400), (@p0, '2', 'PAY', 'F2', '1', 'C2', 'KNIT', 0, 150)", Today)
    End Sub

    ''' <summary>Clicks the menu item, runs the invoice window's search and returns its sheet.</summary>
    Private Shared Function Search(main As F_MAIN, item As ToolStripMenuItem) As FarPoint.Win.Spread.SheetView
        Return OnUi(Function()
                        item.PerformClick()
                        Dim f = main.MdiChildren.OfType(Of P_RPT_SALES_BUYING_INVOICE)().Last()
                        f.btnSearch.PerformClick()
                        Return f.vS1.ActiveSheet
                    End Function)
    End Function

    Private Shared Function Texts(sh As FarPoint.Win.Spread.SheetView, r As Integer, ParamArray cols() As Integer) As String()
        Return OnUi(Function() cols.Select(Function(c) sh.Cells(r, c).Text.Trim()).ToArray())
    End Function

    ''' <summary>J42 재고 송장: the stock of the period is IN less OUT per order, dated the stock count day; the other kinds do not count.</summary>
    <Fact>
    Public Sub StockInvoiceShowsInLessOut()
        Sql("INSERT INTO MK_NIGHT_FAC2 (STD_DATE, GCODE, FILENO, FCODE, YD, KG) VALUES (@p0, 'C1', 'F1', 'KNIT', 0, 1)", Now.ToString("yyyy'/'MM'/'dd"))
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            Dim sh = Search(main, main.RPTNO_0314_KNIT)
            Assert.Equal({"재고량", "단가", "재고금"}, Texts(sh, 16, 7, 8, 9))
            ' stock = IN 120 - OUT 20 = 100 YD, 300 - 50 = 250 USD, 250 / 100 = 2.5 a yard (ORDER 100, CUNGGU 500, PAY 300 left out)
            Assert.Equal({Today, "가나상사", "F1", "100", "2.5", "250"}, Texts(sh, 18, 0, 1, 2, 7, 8, 9))
            Assert.Equal({"계", "100", "250"}, Texts(sh, 19, 2, 7, 9))
            Assert.Equal({"소 계", "100", "250"}, Texts(sh, 20, 1, 7, 9))
            Assert.Equal(21, OnUi(Function() sh.RowCount))     ' the purchase IN 40 of 다라무역 is not on the sales side
            Assert.Empty(Messages)
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    ''' <summary>J42 입금결제, J43 지급결제 송장: the paid amount shows under 입금/지급금; the whitened quantity and unit price stay empty.</summary>
    <Fact>
    Public Sub PaymentInvoicesShowThePaidAmount()
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            Dim sh = Search(main, main.RPTNO_0317_KNIT)
            Assert.Equal({"입금량", "단가", "입금"}, Texts(sh, 16, 7, 8, 9))
            Assert.Equal(Drawing.Color.White, OnUi(Function() sh.Cells(17, 8).ForeColor))
            Assert.Equal({"가나상사", "F1", "", "", "300"}, Texts(sh, 18, 1, 2, 7, 8, 9))   ' PAY 300, not CUNGGU 500
            Assert.Equal({"계", "300"}, Texts(sh, 19, 2, 9))
            Assert.Equal({"소 계", "300"}, Texts(sh, 20, 1, 9))
            sh = Search(main, main.RPTNO_0339_KNIT)
            Assert.Equal({"지급량", "단가", "지급금"}, Texts(sh, 16, 7, 8, 9))
            Assert.Equal({"다라무역", "F2", "", "", "150"}, Texts(sh, 18, 1, 2, 7, 8, 9))   ' the purchase PAY 150, not CUNGGU 400
            Assert.Equal({"소 계", "150"}, Texts(sh, 20, 1, 9))
            Assert.Empty(Messages)
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub
End Class
