' The stock and payment invoices of P_RPT_SALES_BUYING_INVOICE (USP_PRT_ORDER_REPORT_2024_VER2), each window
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

    ''' <summary>매출 재고 송장: the stock of the period is IN less OUT per order, dated the stock count day; the other kinds do not count.</summary>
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

    ''' <summary>Without its template 입고 송장 says so (its load opens it twice) and its load goes on to the dates.</summary>
    <Fact>
    Public Sub InvoiceOpensWithoutItsTemplate()
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            Dim f = PerformanceReportTests.OpenWithout(Of P_RPT_SALES_BUYING_INVOICE)("F_RPT_SALES_BUYING_INVOICE", main, Function(m) m.RPTNO_0309_KNIT)
            Assert.Equal(2, Messages.Count)
            Assert.All(Messages, Sub(m) Assert.Contains("F_RPT_SALES_BUYING_INVOICE.xml", m))
            Assert.Equal(Now.Date, OnUi(Function() f.objDATE.EDATE.Date))
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    ''' <summary>입고 송장 with a row that the fill cannot read (다라무역's input without a quantity): the error shows, the progress
    ''' panel goes away and the grid is shown and enabled again with the rows before it.</summary>
    <Fact>
    Public Sub InvoiceThatFailsToFillShowsTheGridAgain()
        Sql("INSERT INTO T_ORDER (FILENO, PONO, STNO, GCODE) VALUES ('F3', 'P3', 'S3', 'C2') " &
            "INSERT INTO T_ORDER_INOUT (JDATE, SB, KIND, FILENO, SEQ, GCODE, PRCCD, QTY, AMT) VALUES (@p0, '1', 'IN', 'F3', '1', 'C2', 'KNIT', NULL, 60)", Today)
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            Dim sh = Search(main, main.RPTNO_0309_KNIT)
            Dim f = OnUi(Function() main.MdiChildren.OfType(Of P_RPT_SALES_BUYING_INVOICE)().Last())
            Assert.Single(Messages)
            Assert.Equal({"가나상사", "F1", "120", "300"}, Texts(sh, 18, 1, 2, 7, 9))
            Assert.Equal({False, False, True, True}, OnUi(Function() {f.PanelP11.Visible, f.ProgressBar1.Visible, f.vS1.Visible, f.vS1.Enabled}))
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    ''' <summary>입금결제, 지급결제 송장: the paid amount shows under 입금/지급금; the whitened quantity and unit price stay empty.</summary>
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

    ''' <summary>입금청구, 지급청구 송장: the visible filters narrow the rows: 작업구분 (the order's PSEL: 본작업 1 or blank, 샘플 2), 부가세 과세
    ''' (AMT + VAT), 단가 유 (rows with an amount), 매입처 (a sales row's order bought from it; a purchase row's supplier), the
    ''' 사업부/부서/팀/담당 of 업체 (the order's AREA/POTCD/TEAM/PERSON).</summary>
    <Fact>
    Public Sub InvoiceFiltersNarrowTheRows()
        Dim day = Now.AddDays(-1)      ' yesterday: the rows of the constructor (today) stay out
        Sql("INSERT INTO T_CUSTOMER (SJCODE, GCODE, GNAME) VALUES ('000000', '0012', N'가나상사'), ('000000', '0056', N'마바섬유') " &
            "INSERT INTO TSL15 (CODE, KNAME, SNAME) VALUES ('0012', N'가나상사', N'가나상사') " &
            "INSERT INTO DEPT_SUB_VIEW (CUST_CODE, DEPT_CODE, DEPT_NAME, PART_CODE, PART_NAME, TEAM_CODE, TEAM_NAME) VALUES ('0012', 'D1', N'편직사업부', 'P1', N'편직1부', 'T1', N'편직1팀') " &
            "INSERT INTO TCFUSER (emp_code, password, emp_kname, team_code, use_ox) VALUES ('e1', 'x', N'김영업', 'T1', '0') " &
            "INSERT INTO T_ORDER (FILENO, GCODE, AREA, POTCD, TEAM, PERSON, PSEL) VALUES ('G1', '0012', 'D1', 'P1', 'T1', 'e1', '1'), ('G2', '0012', 'D1', 'P1', 'T2', 'e1', '1'), " &
            "('G3', '0012', 'D1', 'P1', 'T1', 'e1', '2'), ('G4', '0012', 'D2', 'P1', 'T1', 'e1', ''), ('G5', '0012', 'D1', 'P2', 'T1', 'e1', '1'), ('G6', '0012', 'D1', 'P1', 'T1', 'e2', '1')")
        ' the billings of 가나상사 (G3 a sample, G4 without price), two of them bought: G1 from 마바섬유, G2 from 다라무역
        Sql("INSERT INTO T_ORDER_INOUT (JDATE, SB, KIND, FILENO, SEQ, GCODE, PRCCD, QTY, AMT, VAT) VALUES " &
            "(@p0, '1', 'CUNGGU', 'G1', '1', '0012', 'KNIT', 10, 500, 50), (@p0, '1', 'CUNGGU', 'G2', '1', '0012', 'KNIT', 4, 200, 20), " &
            "(@p0, '1', 'CUNGGU', 'G3', '1', '0012', 'KNIT', 2, 70, 7), (@p0, '1', 'CUNGGU', 'G4', '1', '0012', 'KNIT', 5, 0, 0), " &
            "(@p0, '1', 'CUNGGU', 'G5', '1', '0012', 'KNIT', 1, 30, 3), (@p0, '1', 'CUNGGU', 'G6', '1', '0012', 'KNIT', 2, 40, 4), " &
            "(@p0, '2', 'CUNGGU', 'G1', '1', '0056', 'KNIT', 8, 80, 8), (@p0, '2', 'CUNGGU', 'G2', '1', 'C2', 'KNIT', 4, 40, 4)", day.ToString("yyyyMMdd"))
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            Dim open = Function(item As ToolStripMenuItem) OnUi(Function()
                                                                    item.PerformClick()
                                                                    Dim w = main.MdiChildren.OfType(Of P_RPT_SALES_BUYING_INVOICE)().Last()
                                                                    w.objDATE.SDATE = day
                                                                    w.objDATE.EDATE = day
                                                                    Return w
                                                                End Function)
            ' searches; gives the orders listed, then the total's quantity and amount
            Dim shown = Function(w As P_RPT_SALES_BUYING_INVOICE) OnUi(Function()
                                                                          w.btnSearch.PerformClick()
                                                                          Dim sh = w.vS1.ActiveSheet
                                                                          Dim files = Enumerable.Range(18, sh.RowCount - 18).Select(Function(r) sh.Cells(r, 2).Text.Trim()).Where(Function(t) t.StartsWith("G"))
                                                                          Return String.Join(",", files) & " " & sh.Cells(sh.RowCount - 1, 7).Text.Trim() & " " & sh.Cells(sh.RowCount - 1, 9).Text.Trim()
                                                                      End Function)
            Dim f = open(main.RPTNO_0315_KNIT)
            Assert.True(OnUi(Function() f.OBJVAT.Visible AndAlso f.objPRI.Visible AndAlso f.objOUTGCODE.Visible))
            ' 본작업 (G4 blank too), 비과세, 단가 전체: 22 = 10 + 4 + 5 + 1 + 2, 770 = 500 + 200 + 0 + 30 + 40; the sample G3 left out
            Assert.Equal("G1,G2,G4,G5,G6 22 770", shown(f))
            OnUi(Sub() f.OBJVAT.SelectIndex = 1)
            Assert.Equal("G1,G2,G4,G5,G6 22 847", shown(f))      ' 과세: 770 + VAT 50 + 20 + 3 + 4
            OnUi(Sub()
                     f.OBJVAT.SelectIndex = 2
                     f.objPRI.SelectIndex = 1
                 End Sub)
            Assert.Equal("G1,G2,G5,G6 17 770", shown(f))         ' 단가 유: G4 (amount 0) out, 22 - 5
            OnUi(Sub()
                     f.objPRI.SelectIndex = 2
                     f.objPSEL(0) = False
                     f.objPSEL(1) = True
                 End Sub)
            Assert.Equal("G3 2 70", shown(f))                    ' 샘플 only
            OnUi(Sub()
                     f.objPSEL(0) = True
                     f.objPSEL(1) = False
                     f.objOUTGCODE.Code = "0056"
                 End Sub)
            Assert.Equal("G1 10 500", shown(f))                  ' 매입처 마바섬유: the order G1 bought from it
            ' 업체 가나상사 picked, then its 사업부, 부서, 팀 and the 담당 김영업: G4 (D2), G5 (P2), G2 (T2), G6 (e2) out
            WhenShown(Of H_CUSTOMER)(Sub(h) h.btnBR1.PerformClick())
            WhenShown(Of H_SANO)(Sub(h)
                                     CType(h.Controls.Find("vS1", True)(0), FarPoint.Win.Spread.FpSpread).ActiveSheet.SetActiveCell(1, 0)   ' 관리자, 김영업
                                     h.btnBR1.PerformClick()
                                 End Sub)
            OnUi(Sub()
                     f.objOUTGCODE.Code = ""
                     If Not f.grpCond.Visible Then f.btnCond.PerformClick()
                     f.objGCODE.btnTitle.PerformClick()
                     f.objDEPT.cboText.SelectedIndex = 1
                     f.objPART.cboText.SelectedIndex = 1
                     f.objTEAM.cboText.SelectedIndex = 1
                     f.objPERSON.btnTitle.PerformClick()
                 End Sub)
            Assert.Equal({"0012", "D1", "P1", "T1", "e1"}, OnUi(Function() {f.objGCODE.Code, f.objDEPT.cboText.SelectedValue, f.objPART.cboText.SelectedValue, f.objTEAM.cboText.SelectedValue, f.objPERSON.Code}))
            Assert.Equal("G1 10 500", shown(f))
            ' 지급청구: 매입처 마바섬유 keeps its own purchase G1 8 / 80, not 다라무역's G2
            Dim b = open(main.RPTNO_0337_KNIT)
            Assert.Equal("G2,G1 12 120", shown(b))           ' 다라무역 G2 4 / 40, 마바섬유 G1 8 / 80
            OnUi(Sub() b.objOUTGCODE.Code = "0056")
            Assert.Equal("G1 8 80", shown(b))
            Assert.Empty(Messages)
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    ''' <summary>The 편직부 입고 송장 leaves out 다라무역's DYE input (F4); 진행.완료 완료 keeps the orders of WCHK 2, 진행 the rest.</summary>
    <Fact>
    Public Sub InvoiceKeepsTheTitlesDepartmentAndTheOrderState()
        Sql("INSERT INTO T_ORDER (FILENO, GCODE, WCHK) VALUES ('F3', 'C1', '2'), ('F4', 'C2', '1') " &
            "INSERT INTO T_ORDER_INOUT (JDATE, SB, KIND, FILENO, SEQ, GCODE, PRCCD, QTY, AMT) VALUES (@p0, '1', 'IN', 'F3', '1', 'C1', 'KNIT', 30, 90), (@p0, '1', 'IN', 'F4', '1', 'C2', 'DYE', 15, 45)", Today)
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            Dim sh = Search(main, main.RPTNO_0309_KNIT)
            ' 가나상사 F1 120 / 300 and F3 30 / 90; no 다라무역 row
            Assert.Equal({"F1", "F3"}, {Texts(sh, 18, 2)(0), Texts(sh, 19, 2)(0)})
            Assert.Equal({"소 계", "150", "390"}, Texts(sh, 21, 1, 7, 9))
            Assert.Equal(22, OnUi(Function() sh.RowCount))
            Dim f = OnUi(Function() main.MdiChildren.OfType(Of P_RPT_SALES_BUYING_INVOICE)().Last())
            OnUi(Sub()
                     f.objWCHK.SelectIndex = 2
                     f.btnSearch.PerformClick()
                 End Sub)
            Assert.Equal({"F3", "30", "90"}, Texts(sh, 18, 2, 7, 9))          ' 완료
            Assert.Equal({"소 계", "30", "90"}, Texts(sh, 20, 1, 7, 9))
            OnUi(Sub()
                     f.objWCHK.SelectIndex = 1
                     f.btnSearch.PerformClick()
                 End Sub)
            Assert.Equal({"F1", "120", "300"}, Texts(sh, 18, 2, 7, 9))        ' 진행
            Assert.Equal({"소 계", "120", "300"}, Texts(sh, 20, 1, 7, 9))
            Assert.Empty(Messages)
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub
End Class
