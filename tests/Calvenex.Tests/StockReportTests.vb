' The order-intake, loss and stock reports, opened through F_MAIN's menu as
' the program joins them, searched and read back from the grid.
Imports Calvenex

''' <summary>
''' Each test inserts its own rows, logs in as admin, opens one report window through an F_MAIN menu
''' item, clicks search and reads the shown cell text back from vS1. The main window is disposed in
''' a Finally block, so it is closed even when an assertion fails.
''' </summary>
Public Class StockReportTests

    ''' <summary>
    ''' xUnit builds a new instance of the class for every Fact, so FreshDatabase runs before each
    ''' test and rows inserted by one test are not seen by the next.
    ''' </summary>
    Public Sub New()
        FreshDatabase()
    End Sub

    ''' <summary>Clicks the menu item and returns the report window it opened.</summary>
    Friend Shared Function Open(Of T As Form)(main As F_MAIN, item As Func(Of F_MAIN, ToolStripMenuItem)) As T
        ' The click and the lookup run in one OnUi call, so MdiChildren is read after the click
        ' handler has returned. Last is taken so that, when a window of type T is already open
        ' (the 0001/0003, 0137/0138 and 0116 pairs), the test gets the last one in MdiChildren.
        Return OnUi(Function()
                        item(main).PerformClick()
                        Return main.MdiChildren.OfType(Of T)().Last()
                    End Function)
    End Function

    ''' <summary>
    ''' Reads Text rather than Value, so assertions compare the formatted strings the sheet shows,
    ''' such as "+10", "100" or "소 계". Row and column are zero-based sheet indexes.
    ''' </summary>
    Friend Shared Function Cell(s As FarPoint.Win.Spread.FpSpread, r As Integer, c As Integer) As String
        Return OnUi(Function() s.ActiveSheet.Cells(r, c).Text)
    End Function

    ''' <summary>One order F-1 of customer 업체1 with today's quantities per kind (T_ORDER_INOUT).</summary>
    Private Shared Sub OrderWith(ParamArray kindQty() As Object)
        Sql("INSERT INTO T_CUSTOMER (SJCODE, GCODE, GNAME) VALUES ('000000', 'G1', N'업체1')")
        Sql("INSERT INTO T_ORDER (FILENO, PONO, STNO, GCODE, PSEL) VALUES ('F-1', 'PO-1', 'ST-1', 'G1', '1')")
        For i = 0 To kindQty.Length - 1 Step 2
            ' Every row is dated today in yyyyMMdd form, the same form the other inserts use for
            ' JDATE, IDATE and STD_DATE.
            Sql("INSERT INTO T_ORDER_INOUT (JDATE, SB, KIND, FILENO, SEQ, PRCCD, QTY) VALUES (@p0, '1', @p1, 'F-1', '1', 'K', @p2)", Now.ToString("yyyyMMdd"), kindQty(i), kindQty(i + 1))
        Next
    End Sub

    ''' <summary>Order F-1 of 업체1 with a computer stock closing (T_COMPUTER_STOCK) and a physical stock (CALDANOR9000) today.</summary>
    Private Shared Sub StockOf(before As Double, after As Double, real As Double, Optional loc As String = "A")
        ' Called with no pairs, so it only supplies customer G1 and order F-1 for the stock rows
        ' to refer to.
        OrderWith()
        Dim today = Now.ToString("yyyyMMdd")
        Sql("INSERT INTO T_COMPUTER_STOCK (JDATE, BEFORE_AFTER, FILENO, GCODE, PRCCD, QTY) VALUES (@p0, '3', 'F-1', 'G1', 'K', @p1)", today, before)
        Sql("INSERT INTO T_COMPUTER_STOCK (JDATE, BEFORE_AFTER, FILENO, GCODE, PRCCD, QTY) VALUES (@p0, '4', 'F-1', 'G1', 'K', @p1)", today, after)
        ' real goes to K9000_KG and loc to K9000_LOC, while K9000_YD is fixed at 50. This is why
        ' the customer report shows YD 50 next to the KG passed in.
        Sql("INSERT INTO CALDANOR9000 (STD_DATE, K9000_LOC, K9000_RACK, K9000_NO, K9000_DGUBN, K9000_GCODE, K9000_FILENO, K9000_FCODE, K9000_CBNO, K9000_YLOT, K9000_FLOT, K9000_STATUS, K9000_STOCKGONGJUNG, K9000_JUL, K9000_YD, K9000_KG) " &
            "VALUES (@p0, @p2, 'R1', '1', '1', 'G1', 'F-1', 'FC', '1', 'Y1', 'L1', '1', 'K', 2, 50, @p1)", today, real, loc)
    End Sub

    <Fact>
    Public Sub PoIntakeByBuyerListsTheMonthWithTotals()
        Dim today = Now.ToString("yyyyMMdd")
        Sql("INSERT INTO MK_BUYER (BUY_CODE, BUY_NAME) VALUES ('B1', N'바이어1')")
        Sql("INSERT INTO TSL15 (CODE, SNAME) VALUES ('V1', N'벤더1')")
        Sql("INSERT INTO T_PO_IN (IDATE, SEQ, PSEL, BUYER, GCODE, STNO, FCODE) VALUES (@p0, '001', '1', 'B1', 'V1', 'ST-1', 'F1')", today)
        ' The second intake has PSEL '2' and no vendor. Its YD 7 must stay out of the buyer
        ' report, so the total there remains 100 rather than 107.
        Sql("INSERT INTO T_PO_IN (IDATE, SEQ, PSEL, BUYER, STNO, FCODE) VALUES (@p0, '002', '2', 'B1', 'ST-2', 'F1')", today)
        ' Quantities are joined to their intake through IDATE and SEQ; SEQ '001' carries YD 100,
        ' KG 40 and AMT 500.
        Sql("INSERT INTO T_PO_IN_F (IDATE, SEQ, PRCCD, YD, KG, AMT) VALUES (@p0, '001', '', 100, 40, 500)", today)
        Sql("INSERT INTO T_PO_IN_F (IDATE, SEQ, PRCCD, YD, KG, AMT) VALUES (@p0, '002', '', 7, 3, 9)", today)
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            Dim f = Open(Of P_RPT_PO)(main, Function(m) m.NODE5_RPTNO_0001_KNIT_BUYER)
            OnUi(Sub()
                     ' Both selections come from the menu item alone, before any search.
                     Assert.Equal(1, f.GUBUN1.SelectIndex)      ' 작지접수
                     Assert.Equal(2, f.GUBUN2.SelectIndex)      ' 바이어별
                     f.btnSearch.PerformClick()
                 End Sub)
            ' An empty Messages list shows the search raised no message box.
            Assert.Empty(Messages)
            Assert.Equal("합 계", Cell(f.vS1, 18, 1))           ' the total first, then each buyer's 계 over its rows
            Assert.Equal("100", Cell(f.vS1, 18, 7))
            Assert.Equal("바이어1 계", Cell(f.vS1, 19, 1))      ' the sample row is left out: main work only
            Assert.Equal("500", Cell(f.vS1, 19, 9))
            Assert.Equal("바이어1", Cell(f.vS1, 20, 1))
            Assert.Equal("ST-1", Cell(f.vS1, 20, 4))
            Assert.Equal("100", Cell(f.vS1, 20, 7))
            Assert.Contains("바이어별 작지접수 관리", Cell(f.vS1, 9, 1))
            ' Eighteen rows come before the first data row, then one total, one buyer subtotal and
            ' one detail row: 18 + 3 = 21. No row was added for the PSEL '2' intake.
            Assert.Equal(21, OnUi(Function() f.vS1.ActiveSheet.RowCount))
            ' the difference item: its title picks the difference layout (first data row 19) and the vendor breakdown
            Dim d = Open(Of P_RPT_PO)(main, Function(m) m.NODE5_RPTNO_0003_KNIT_VENDOR)
            OnUi(Sub()
                     ' The vendor item opens with both selections at 3, unlike the buyer item's 1
                     ' and 2.
                     Assert.Equal({3, 3}, {d.GUBUN1.SelectIndex, d.GUBUN2.SelectIndex})
                     d.btnSearch.PerformClick()
                 End Sub)
            Assert.Empty(Messages)
            ' With the difference layout's first data row at 19, the vendor name is checked two
            ' rows further down.
            Assert.Equal("벤더1", Cell(d.vS1, 21, 1))
            Assert.Equal("+100", Cell(d.vS1, 21, 7))         ' receipt 100 - no order: positive differences are signed
            Assert.Contains("벤더별 작지접수.작지오더 차이 관리", Cell(d.vS1, 9, 1))
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    <Fact>
    Public Sub JakjiLossAgainstRealLossMarksTheDifference()
        ' The worked numbers: 작지LOSS = NEED 110 − ORDER 100 = 10, and 실제LOSS = PROD 108 − OUT 100
        ' = 8.
        OrderWith("ORDER", 100, "NEED", 110, "PROD", 108, "OUT", 100)
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            Dim f = Open(Of P_RPT_PRODOUT_STOCK4)(main, Function(m) m.RPTNO_0007)
            OnUi(Sub() f.btnSearch.PerformClick())
            Assert.Empty(Messages)
            Assert.Equal("업체1", Cell(f.vS1, 18, 1))
            Assert.Equal("10", Cell(f.vS1, 18, 8))          ' 작지LOSS = need - order
            Assert.Equal("+8", Cell(f.vS1, 18, 11))         ' 실제LOSS = prod - out, the last two columns signed
            ' +2 is the gap between the two losses, 10 − 8.
            Assert.Equal("+2", Cell(f.vS1, 18, 12))
            Assert.Equal("S/#계", Cell(f.vS1, 19, 4))
            Assert.Equal("합 계", Cell(f.vS1, 20, 1))
            Assert.Contains("작지LOSS.실제LOSS 차이 전체체크", Cell(f.vS1, 9, 2))
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    <Fact>
    Public Sub WorkOrderShipmentAgainstActualShipment()
        ' OUT 100 is the only quantity the checked columns are compared against: 110 − 100 gives
        ' +10, and IN 104 − 100 gives 4.
        OrderWith("NEED", 110, "PROD", 105, "OUT", 100, "IN", 104)
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            Dim f = Open(Of P_RPT_PRODOUT_STOCK2)(main, Function(m) m.RPTNO_0137)
            OnUi(Sub() f.btnSearch.PerformClick())
            Assert.Empty(Messages)
            Assert.Equal("F-1", Cell(f.vS1, 18, 2))
            Assert.Equal("110", Cell(f.vS1, 18, 6))
            Assert.Equal("+10", Cell(f.vS1, 18, 9))         ' the 차이 column is signed
            Assert.Equal("4", Cell(f.vS1, 18, 10))
            Assert.Equal("합 계", Cell(f.vS1, 20, 1))
            Assert.Contains("작지출고.실제출고 차이 전체체크", Cell(f.vS1, 9, 1))
            ' A second window of the same type; Open returns the last child, so w is this one and
            ' not f.
            Dim w = Open(Of P_RPT_PRODOUT_STOCK2)(main, Function(m) m.RPTNO_0138)
            OnUi(Sub() w.btnSearch.PerformClick())
            Assert.Contains("작지출고.실제출고 차이 주체크", Cell(w.vS1, 9, 1))   ' the title picks the weekly mode
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    <Fact>
    Public Sub ProcessNeedAgainstProcessStockAndNoData()
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            ' No rows are inserted before this search, so the fresh database yields the no-data
            ' message.
            Dim f = Open(Of P_RPT_PRODOUT_STOCK3)(main, Function(m) m.RPTNO_0122)
            OnUi(Sub() f.btnSearch.PerformClick())
            Assert.Equal({"Calvenex|[조건]을 만족하는 [자료]가 없습니다."}, Messages)
            ' Cleared so the following Empty check judges only the second search.
            Messages.Clear()
            ' The rows are inserted while the window stays open; the next search picks them up
            ' without reopening it.
            OrderWith("NEED", 50, "OUT", 60)
            OnUi(Sub() f.btnSearch.PerformClick())
            Assert.Empty(Messages)
            Assert.Equal("업체1", Cell(f.vS1, 18, 1))
            ' -10 is NEED 50 − OUT 60, shown with its minus sign.
            Assert.Equal("-10", Cell(f.vS1, 18, 9))
            Assert.Equal("업체1 계", Cell(f.vS1, 19, 1))
            Assert.Contains("공정필요", Cell(f.vS1, 9, 1))
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    <Fact>
    Public Sub ComputerAgainstPhysicalStockPrintsOnlyWhenOccurred()
        ' Computer stock after modification is 100 and physical stock is 90, so the difference
        ' column reads 10. This report prints it unsigned, unlike 0127's "+10".
        StockOf(0, 100, 90)
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            Dim f = Open(Of P_RPT_STOCK_DIFFERENCE)(main, Function(m) m.RPTNO_0118)
            OnUi(Sub() f.btnSearch.PerformClick())
            Assert.Empty(Messages)
            Assert.Equal("F-1", Cell(f.vS1, 18, 2))
            Assert.Equal({"100", "90", "10"}, {Cell(f.vS1, 18, 5), Cell(f.vS1, 18, 6), Cell(f.vS1, 18, 7)})
            Assert.Equal("소 계", Cell(f.vS1, 19, 4))
            Assert.Equal("합 계", Cell(f.vS1, 20, 4))
            OnUi(Sub()
                     ' With the 발생 condition at index 2, printing is refused with a message and no
                     ' preview.
                     f.objOCCUR2.SelectIndex = 2
                     f.tsbMain5.PerformButtonClick()
                 End Sub)
            Assert.Equal({"Calvenex|발생 검색조건 [유]로만 출력 가능합니다."}, Messages)
            Dim previewed As Boolean
            ' The handler is registered before the print click, so the dialog opened by that click
            ' is caught and closed without blocking the test.
            WhenShown(Of PrintPreviewDialog)(Sub(d)
                                                 previewed = True
                                                 d.Close()
                                             End Sub)
            OnUi(Sub()
                     ' Index 1 is the only setting under which printing reaches the preview.
                     f.objOCCUR2.SelectIndex = 1
                     f.tsbMain5.PerformButtonClick()
                 End Sub)
            Assert.True(previewed)
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    <Fact>
    Public Sub DifferenceBeforeAfterModificationKeepsItsNotes()
        StockOf(80, 100, 90)
        ' Copies each QTY into SALES_QTY, so 0127 reads the same 80 and 100 as 0126 would.
        Sql("UPDATE T_COMPUTER_STOCK SET SALES_QTY = QTY")      ' 0127 compares the sales customer's department computer stock
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            Dim f = Open(Of P_RPT_COMPUTER_ACTUAL_STOCK_DIFFERENCE_BEFORE_AFTER_MODIFICATION)(main, Function(m) m.NODE3_RPTNO_0127)
            Assert.Equal(1, OnUi(Function() f.vS1.ActiveSheetIndex))      ' "2." in the title picks the second sheet
            OnUi(Sub() f.btnSearch.PerformClick())
            Assert.Empty(Messages)
            ' Compares after 100 with real 90 and prints +10 signed.
            Assert.Equal({"100", "90", "+10"}, {Cell(f.vS1, 18, 5), Cell(f.vS1, 18, 6), Cell(f.vS1, 18, 7)})
            Assert.Equal("소 계", Cell(f.vS1, 19, 1))
            Assert.Equal("합 계", Cell(f.vS1, 20, 1))
            Assert.Equal("특 이 사 항", Cell(f.vS1, 21, 0))
            OnUi(Sub()
                     ' The note is typed into column 1 of row 21, next to the 특 이 사 항 label in
                     ' column 0.
                     f.vS1.ActiveSheet.Cells(21, 1).Value = "재고 확인"
                     f.obj_Spetial_Note.PerformClick()
                 End Sub)
            Assert.Equal({"Calvenex|저장되었습니다."}, Messages)
            ' The note is keyed by SHEET_INDEX '1', matching the second sheet that 0127 opened on,
            ' and by SEQ '001'.
            Assert.Equal("재고 확인", Sql("SELECT NOTE FROM T_COMPUTER_ACTUAL_STOCK_DIFFERENCE_BEFORE_AFTER_MODIFICATION_SPECIAL_NOTE WHERE SHEET_INDEX = '1' AND SEQ = '001'").Rows(0)(0))
            OnUi(Sub()
                     f.objMODIFY.SelectIndex = 1            ' before modification: the other closing
                     f.btnSearch.PerformClick()
                 End Sub)
            Assert.Equal("80", Cell(f.vS1, 18, 5))
            ' Before modification: 80 − 90 = -10.
            Assert.Equal("-10", Cell(f.vS1, 18, 7))
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    <Fact>
    Public Sub DifferenceBeforeAfterModificationSavesTheNotesUnderTheReportShown()
        ' SALES_QTY is not set here, since 0126 is the report used.
        StockOf(80, 100, 90)
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            Dim f = Open(Of P_RPT_COMPUTER_ACTUAL_STOCK_DIFFERENCE_BEFORE_AFTER_MODIFICATION)(main, Function(m) m.NODE3_RPTNO_0126)
            OnUi(Sub() f.btnSearch.PerformClick())          ' after modification, as the window opens
            Assert.Equal("100", Cell(f.vS1, 18, 5))
            OnUi(Sub()
                     ' objMODIFY changes after the search, yet the save must still file the note
                     ' under the report on screen.
                     f.objMODIFY.SelectIndex = 1            ' switched after the search: the report shown is still the after one
                     f.vS1.ActiveSheet.Cells(21, 1).Value = "재고 확인"
                     f.obj_Spetial_Note.PerformClick()
                 End Sub)
            Assert.Equal({"Calvenex|저장되었습니다."}, Messages)
            ' BEFORE_AFTER '2' records the after report that was shown, not the before choice made
            ' at the time of saving.
            Assert.Equal("2", Sql("SELECT BEFORE_AFTER FROM T_COMPUTER_ACTUAL_STOCK_DIFFERENCE_BEFORE_AFTER_MODIFICATION_SPECIAL_NOTE WHERE NOTE = N'재고 확인'").Rows(0)(0))
            ' objMODIFY is still 1, so this search shows the before report: 80, with no note.
            OnUi(Sub() f.btnSearch.PerformClick())          ' before modification: not its note
            Assert.Equal("80", Cell(f.vS1, 18, 5))
            ' Trimmed so an empty cell compares equal to "" whether or not it holds padding.
            Assert.Equal("", Cell(f.vS1, 21, 1).Trim())
            OnUi(Sub()
                     ' Back to the after report, where the saved note appears again.
                     f.objMODIFY.SelectIndex = 2
                     f.btnSearch.PerformClick()
                 End Sub)
            Assert.Equal("재고 확인", Cell(f.vS1, 21, 1))
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    <Fact>
    Public Sub DifferenceBeforeAfterModificationOpensWithoutItsTemplate()
        Dim xml = IO.Path.Combine(Application.StartupPath, "REPORT_XML", "F_RPT_COMPUTEL_ACTUAL_STOCK_DIFFERENCE_BEFORE_AFTER_MODIFICATION_YJ.xml")
        ' The template is moved aside before the Try block, and the Finally block moves it back,
        ' so later tests find it even when this one fails.
        IO.File.Move(xml, xml & ".away")
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            Dim f = Open(Of P_RPT_COMPUTER_ACTUAL_STOCK_DIFFERENCE_BEFORE_AFTER_MODIFICATION)(main, Function(m) m.NODE3_RPTNO_0126)
            Assert.Contains("F_RPT_COMPUTEL_ACTUAL_STOCK_DIFFERENCE_BEFORE_AFTER_MODIFICATION_YJ.xml", Assert.Single(Messages))   ' the sheet without a template has no sign box
            Assert.StartsWith("조회일 : ", Cell(f.vS1, 1, 0))      ' the load went on to the header
        Finally
            IO.File.Move(xml & ".away", xml)
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    ''' <summary>Opens the window of the menu item without the template REPORT_XML\name.xml and checks that only the template's
    ''' message showed; returns the window.</summary>
    Private Shared Function OpenWithout(Of T As Form)(name As String, main As F_MAIN, item As Func(Of F_MAIN, ToolStripMenuItem)) As T
        Messages.Clear()
        ' Assigning to the function name sets the return value; the Assert below still runs before
        ' it is returned.
        OpenWithout = PerformanceReportTests.OpenWithout(Of T)(name, main, item)
        Assert.Contains(name & ".xml", Assert.Single(Messages))   ' the sheet without a template has no sign box
    End Function

    ''' <summary>Without its template each window says so and its load goes on: the designer's sheet has no sign box.</summary>
    <Fact>
    Public Sub StockWindowsOpenWithoutTheirTemplates()
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            Dim shipment = OpenWithout(Of P_RPT_PRODOUT_STOCK2)("F_RPT_PRODOUT_STOCK2_PRCCD_VN", main, Function(m) m.RPTNO_0137)
            ' The window reached the period list, whose value spans 20010101~21001231.
            Assert.Equal("20010101~21001231", OnUi(Function() CStr(shipment.OBJDELI_COMBO.cboText.SelectedValue)))   ' the load went on to the period list
            Dim process = OpenWithout(Of P_RPT_PRODOUT_STOCK3)("F_RPT_PRODOUT_STOCK3_PRCCD_VN", main, Function(m) m.RPTNO_0122)
            ' objPSEL item 0 ticked shows the load set its defaults after the missing template was
            ' reported.
            Assert.True(OnUi(Function() process.objPSEL.Item(0)))   ' 본작업 ticked
            Dim loss = OpenWithout(Of P_RPT_PRODOUT_STOCK4)("F_RPT_JAKJI_LOSS_REAL_LOSS_DIFFERENCE", main, Function(m) m.RPTNO_0007)
            Assert.Equal("20010101~21001231", OnUi(Function() CStr(loss.OBJDELI_COMBO.cboText.SelectedValue)))
            Dim d = OpenWithout(Of P_RPT_STOCK_DIFFERENCE)("F_RPT_DIFFERENCE_STOCK", main, Function(m) m.RPTNO_0118)
            Assert.StartsWith("조회일 : ", Cell(d.vS1, 1, 0))      ' the load went on to the header
            ' Cleared so the count below includes only messages from the 0116 window.
            Messages.Clear()
            Dim buyer = IO.Path.Combine(Application.StartupPath, "REPORT_XML", "F_RPT_KNIT_STOCK2_MODIFY_BUYER.xml")
            ' The nested Try restores this template before the outer Finally disposes the main
            ' window.
            IO.File.Move(buyer, buyer & ".away")
            Try
                Dim f = Open(Of P_RPT_NEW_STOCK2_MODIFY_YJ)(main, Function(m) m.RPTNO_0116_OUTBOUND)
                Assert.Equal(2, Messages.Count)        ' the load and the choice of report each open the template
                Assert.All(Messages, Sub(m) Assert.Contains("F_RPT_KNIT_STOCK2_MODIFY_BUYER.xml", m))
                Assert.Equal("업체", Cell(f.vS1, 16, 1))      ' the choice of report went on to its column title
            Finally
                IO.File.Move(buyer & ".away", buyer)
            End Try
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    <Fact>
    Public Sub PhysicalStockByCustomerOfTheKnittingLocations()
        ' Physical stock of 30 KG (with YD 50) at location 002. The two computer closings are 0
        ' and play no part here.
        StockOf(0, 0, 30, "002")
        Sql("INSERT INTO TSL15 (CODE, SNAME) VALUES ('G1', N'업체1')")
        ' 99 KG at location 009. If this row were counted, the total on row 20 would read 129
        ' instead of 30.
        Sql("INSERT INTO CALDANOR9000 (STD_DATE, K9000_LOC, K9000_RACK, K9000_NO, K9000_DGUBN, K9000_GCODE, K9000_FILENO, K9000_FCODE, K9000_CBNO, K9000_YLOT, K9000_FLOT, K9000_STATUS, K9000_STOCKGONGJUNG, K9000_KG) " &
            "VALUES (@p0, '009', 'R9', '1', '1', 'G1', 'F-1', 'FC', '1', 'Y1', 'L1', '1', 'K', 99)", Now.ToString("yyyyMMdd"))   ' not a location of the report
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            Dim f = Open(Of P_RPT_REALSTOCK_NEW_COVER)(main, Function(m) m.RPTNO_0117_OUTBOUND)
            OnUi(Sub()
                     Assert.Equal(2, f.OBJREPORT.SelectIndex)      ' 업체별
                     f.btnSearch.PerformClick()
                 End Sub)
            Assert.Empty(Messages)
            ' Trim is deliberately not used here, because the trailing space is part of the
            ' expected text.
            Assert.Equal("업체1 ", Cell(f.vS1, 18, 1))      ' the page block's space keeps merges apart
            Assert.Equal("F-1", Cell(f.vS1, 18, 2))
            Assert.Equal({"50", "30"}, {Cell(f.vS1, 18, 5), Cell(f.vS1, 18, 6)})      ' 002 = 편직원사창고: YD 50, KG 30
            Assert.Equal("소 계", Cell(f.vS1, 19, 4))
            Assert.Equal("합 계", Cell(f.vS1, 20, 4))
            Assert.Equal("30", Cell(f.vS1, 20, 6))
            ' Three data rows after the 18 leading rows: 18 + 3 = 21. The 009 row added nothing.
            Assert.Equal(21, OnUi(Function() f.vS1.ActiveSheet.NonEmptyRowCount))
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    <Fact>
    Public Sub ComputerStockAcrossTheProcessesByCustomerOrBuyer()
        OrderWith()
        ' The buyer link is used only by the 0116 buyer window at the end of the test.
        Sql("UPDATE T_ORDER SET BUYER = 'B1' WHERE FILENO = 'F-1'")
        Sql("INSERT INTO MK_BUYER (BUY_CODE, BUY_NAME) VALUES ('B1', N'바이어1')")
        ' Process codes D and K get their names under KSEL 009; the report's column titles read
        ' them as 염색부 and 편직부.
        Sql("INSERT INTO CALDANOR7171 (K7171_KSEL, K7171_KCODE, K7171_KNAME) VALUES ('009', 'D', N'염색'), ('009', 'K', N'편직')")
        Dim today = Now.ToString("yyyyMMdd")
        ' D carries 20 and 300, and K carries 70 and 700. The sheet shows D in columns 6–7 and K
        ' in columns 8–9, although K was inserted first.
        Sql("INSERT INTO T_COMPUTER_STOCK (JDATE, BEFORE_AFTER, FILENO, GCODE, PRCCD, QTY, AMT) VALUES (@p0, '4', 'F-1', 'G1', 'K', 70, 700), (@p0, '4', 'F-1', 'G1', 'D', 20, 300)", today)
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            Dim f = Open(Of P_RPT_NEW_STOCK2_MODIFY_YJ)(main, Function(m) m.RPTNO_0116_OUTBOUND)
            OnUi(Sub() f.btnSearch.PerformClick())
            Assert.Empty(Messages)
            Assert.Equal({"업체", "염색부", "편직부"}, {Cell(f.vS1, 16, 1), Cell(f.vS1, 16, 6), Cell(f.vS1, 16, 8)})
            Assert.Equal("업체1", Cell(f.vS1, 18, 1).Trim())
            Assert.Equal({"20", "300", "70", "700"}, {Cell(f.vS1, 18, 6), Cell(f.vS1, 18, 7), Cell(f.vS1, 18, 8), Cell(f.vS1, 18, 9)})
            Assert.Equal("소 계", Cell(f.vS1, 19, 4))
            Assert.Equal("합 계", Cell(f.vS1, 20, 4))
            Dim b = Open(Of P_RPT_NEW_STOCK2_MODIFY_YJ)(main, Function(m) m.RPTNO_0116_BUYER)
            OnUi(Sub() b.btnSearch.PerformClick())
            Assert.Equal("바이어", Cell(b.vS1, 16, 1))           ' the title picks the buyer breakdown
            Assert.Equal("바이어1", Cell(b.vS1, 18, 1).Trim())
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    <Fact>
    Public Sub ComputerStockInTwoRowsPerOrderKeepsEachOrdersRowsTogether()
        ' a report of the 처리 kind shows each order in two rows (YD, KG): after SEL and three text
        ' columns, its result holds a pair of values for each sheet column from NUMCOL on
        Sql("ALTER PROCEDURE USP_RPT_STOCK_VER15 " & String.Join(", ", Enumerable.Range(1, 60).Select(Function(i) "@P" & i & " NVARCHAR(4000) = ''")) & " AS " &
            "SELECT N'편직' AS PRC1 " &
            "SELECT SEL, GKEY, FILENO, STNO, Y1, K1, Y2, K2 FROM (SELECT '1' AS SEL, N'업체1' AS GKEY, 'F-1' AS FILENO, 'ST-1' AS STNO, 11 AS Y1, 12 AS K1, 13 AS Y2, 14 AS K2, 1 AS ORD " &
            "UNION ALL SELECT '1', N'업체1', 'F-2', 'ST-2', 21, 22, 23, 24, 2 UNION ALL SELECT '1', N'업체2', 'F-3', 'ST-3', 31, 32, 33, 34, 3) R ORDER BY ORD")
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            Dim f = Open(Of P_RPT_NEW_STOCK2_MODIFY_YJ)(main, Function(m) m.RPTNO_0116_OUTBOUND)
            OnUi(Sub()
                     ' The title is set before the search so its 처리 wording picks the two-row
                     ' layout.
                     f.Text = "업체별 전산재고 처리"
                     f.btnSearch.PerformClick()
                 End Sub)
            Assert.Empty(Messages)
            Dim rows = Enumerable.Range(18, 6).Select(Function(r) String.Join(" ", {Cell(f.vS1, r, 2), Cell(f.vS1, r, 5), Cell(f.vS1, r, 6), Cell(f.vS1, r, 7)})).ToArray()
            ' Each order's Y values go to its YD row and its K values to its KG row: F-1 gives YD
            ' 11 13 and KG 12 14. The three orders stay in the procedure's ORD order.
            Assert.Equal({"F-1 YD 11 13", "F-1 KG 12 14", "F-2 YD 21 23", "F-2 KG 22 24", "F-3 YD 31 33", "F-3 KG 32 34"}, rows)
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    <Fact>
    Public Sub ProductionDepartmentRowsShowTheirRunningTotals()
        ' under a 생산부서 caption a row with SEL D shows the running total of the D rows so far in
        ' its search, a second search the same
        Sql("ALTER PROCEDURE USP_RPT_STOCK_VER15 " & String.Join(", ", Enumerable.Range(1, 60).Select(Function(i) "@P" & i & " NVARCHAR(4000) = ''")) & " AS " &
            "SELECT N'편직' AS PRC1 " &
            "SELECT SEL, GKEY, FILENO, STNO, PONO, COMBO, Q1, A1 FROM (SELECT '1' AS SEL, N'업체1' AS GKEY, 'F-1' AS FILENO, 'ST-1' AS STNO, 'PO-1' AS PONO, '' AS COMBO, 5 AS Q1, 50 AS A1, 1 AS ORD " &
            "UNION ALL SELECT 'D', N'업체1 누계', '', '', '', '', 5, 50, 2) R ORDER BY ORD")
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            Dim f = Open(Of P_RPT_NEW_STOCK2_MODIFY_YJ)(main, Function(m) m.RPTNO_0116_OUTBOUND)
            ' The title is changed before either search so both run under the 생산부서 caption.
            OnUi(Sub() f.Text = "생산부서 업체별 전산재고 전체체크")
            ' The second pass must show 5 and 50 again, not 10 and 100. This shows the running
            ' total starts over with each search.
            For Each search In {1, 2}
                OnUi(Sub() f.btnSearch.PerformClick())
                Assert.Empty(Messages)
                ' Row 19 is the D row, right after the single order row on 18.
                Assert.Equal({"5", "50"}, {Cell(f.vS1, 19, 6), Cell(f.vS1, 19, 7)})
            Next
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub
    <Fact>
    Public Sub PoIntakeReportConvertsToExcel()
        Dim today = Now.ToString("yyyyMMdd")
        Sql("INSERT INTO MK_BUYER (BUY_CODE, BUY_NAME) VALUES ('B1', N'바이어1')")
        Sql("INSERT INTO T_PO_IN (IDATE, SEQ, PSEL, BUYER, STNO, FCODE) VALUES (@p0, '001', '1', 'B1', 'ST-1', 'F1')", today)
        Sql("INSERT INTO T_PO_IN_F (IDATE, SEQ, PRCCD, YD, KG, AMT) VALUES (@p0, '001', '', 100, 40, 500)", today)
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            Dim f = Open(Of P_RPT_PO)(main, Function(m) m.NODE5_RPTNO_0001_KNIT_BUYER)
            OnUi(Sub() f.btnSearch.PerformClick())
            OnUi(Sub() f.tsbSub1.PerformButtonClick())      ' 변환: modExcel.ExportExcel, no Excel here
            ' Single requires exactly one message starting with that text, and the saved file's
            ' path is taken from it.
            Dim saved = Messages.Single(Function(m) m.StartsWith("Excel 변환|설치된 Excel이 없습니다."))
            ' 8 is the length of "저장 위치 : " (three spaces, four letters and a colon), so the
            ' substring begins at the path itself.
            Dim file = saved.Substring(saved.IndexOf("저장 위치 : ") + 8)
            Using s = IO.File.OpenRead(file)
                ' HSSFWorkbook reads the legacy binary .xls format, so this also checks the file
                ' is in that format.
                Dim sheet = New NPOI.HSSF.UserModel.HSSFWorkbook(s).GetSheetAt(0)
                ' GetRow returns Nothing for rows that were never created, so those are filtered
                ' out before the cells are read.
                Dim texts = Enumerable.Range(0, sheet.LastRowNum + 1).Select(Function(r) sheet.GetRow(r)).Where(Function(r) r IsNot Nothing) _
                    .SelectMany(Function(r) r.Cells.Select(Function(c) c.ToString())).ToList()
                Assert.Contains("바이어1", texts)
                Assert.Contains("ST-1", texts)
                Assert.Contains("합 계", texts)
            End Using
            ' The exported file is deleted only after every assertion above has passed.
            IO.File.Delete(file)
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub
End Class
