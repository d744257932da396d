' 0021 생산 작지정보 and 0023–0030 영업 공정정보/납기정보: one procedure, two windows and their templates.
Imports Calvenex
Imports Calvenex.Tests.OrderReportTests   ' Open (through the menu item), Cell

Public Class ProcessingListTests

    Public Sub New()
        FreshDatabase()
    End Sub

    ''' <summary>Orders (본작업, C/O 해외, 사업부 KR: AREA 1) delivered 2024-03-12 (week 11): F1 가나/김영업 ORDER 100 PROD 60 제직 (03-05) + 48 염색 OUT 100 (완료, WCHK 2),
    ''' F2 가나/박영업 ORDER 50 PROD 20 제직, F3 다라/김영업 ORDER 7.</summary>
    Private Shared Sub PutOrders()
        Sql("INSERT INTO T_CUSTOMER (SJCODE, GCODE, GNAME) VALUES ('000000', 'G1', N'가나'), ('000000', 'G2', N'다라')")
        Sql("INSERT INTO T_BUYER (SJCODE, BUYER, BNAME) VALUES ('000000', 'B1', N'바이어1'), ('000000', 'B2', N'바이어2')")
        Sql("INSERT INTO TCFUSER (emp_code, password, emp_kname) VALUES ('e1', 'x', N'김영업'), ('e2', 'x', N'박영업')")
        Sql("INSERT INTO CALDANOR7171 (K7171_KSEL, K7171_KCODE, K7171_KNAME) VALUES ('009', '02', N'제직'), ('009', '04', N'염색')")
        Sql("INSERT INTO T_ORDER (FILENO, PONO, STNO, GCODE, BUYER, PERSON, PSEL, OSEL, JDATE, NDATE, WCHK, AREA) VALUES ('F1', 'P1', 'S1', 'G1', 'B1', 'e1', '1', '002', '20240301', '20240312', '2', '1'), " &
            "('F2', 'P2', 'S2', 'G1', 'B2', 'e2', '1', '002', '20240301', '20240312', '1', '1'), ('F3', 'P3', 'S3', 'G2', 'B1', 'e1', '1', '002', '20240301', '20240312', '', '1')")
        Sql("INSERT INTO T_ORDER_INOUT (JDATE, SB, KIND, FILENO, SEQ, PRCCD, QTY, AMT) VALUES ('20240301', '1', 'ORDER', 'F1', '1', '', 100, 1000), " &
            "('20240305', '1', 'PROD', 'F1', '2', '02', 60, 0), ('20240308', '1', 'PROD', 'F1', '3', '04', 48, 0), ('20240311', '1', 'OUT', 'F1', '4', '', 100, 1000), " &
            "('20240301', '1', 'ORDER', 'F2', '1', '', 50, 500), ('20240306', '1', 'PROD', 'F2', '2', '02', 20, 0), ('20240301', '1', 'ORDER', 'F3', '1', '', 7, 70)")
    End Sub

    ''' <summary>0021 lists the orders under the headings the window writes (영업순번, 생산담당, 영업담당,
    ''' 제직납기일), each in its delivery week ("24년11주" split on two lines), with its 출고 and signed 미출고.</summary>
    <Fact>
    Public Sub ProductionOrderInfoPutsEachFigureUnderItsHeading()
        PutOrders()
        PutProductionPersons()
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            Dim f = Open(Of P_RPT_PROCESSING_LIST_N_REMAINDER_DELI)(main, main.RPTNO_0021_PRCCD)
            OnUi(Sub() f.btnSearch.PerformClick())
            Assert.Empty(Messages)
            Dim h = 16, p = 18
            Assert.Equal("생산담당", Cell(f.vS1, h, 4))
            Assert.Equal("영업담당", Cell(f.vS1, h, 5))
            Assert.Equal("FILENO", Cell(f.vS1, h, 6))
            Assert.Equal("제직납기일", Cell(f.vS1, h, 13))
            Assert.Equal("출고", Cell(f.vS1, h, 17))
            Assert.Equal(" 24년 11주", Cell(f.vS1, p, 1))
            Assert.Equal("김영업", Cell(f.vS1, p, 5))
            Assert.Equal({"이생산", "최생산", ""}, PerformanceReportTests.Rows(f.vS1, p, p + 2, 4, 4))   ' F1, F2; F3 has none
            Assert.Equal("F1", Cell(f.vS1, p, 6))
            Assert.Equal("S1", Cell(f.vS1, p, 8))
            Assert.Equal("100", Cell(f.vS1, p, 12))                 ' 오더수량
            Assert.Equal("20240305", Cell(f.vS1, p, 13))            ' F1's 제직 row
            Assert.Equal("108", Cell(f.vS1, p, 16))                 ' 생산 60 + 48
            Assert.Equal("100", Cell(f.vS1, p, 17))                 ' 출고
            Assert.Equal("0", Cell(f.vS1, p, 18))                   ' 미출고 100 − 100
            Assert.Equal("박영업", Cell(f.vS1, p + 1, 5))
            Assert.Equal("1", Cell(f.vS1, p + 1, 3))                ' 박영업's first order of the week
            Assert.Equal("+50", Cell(f.vS1, p + 1, 18))             ' 50 − 0
            Assert.Equal("3", Cell(f.vS1, p + 2, 2))                ' third order of the week
            Assert.Equal("2", Cell(f.vS1, p + 2, 3))                ' 김영업's second
            Assert.Equal("+7", Cell(f.vS1, p + 2, 18))
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    ''' <summary>0021's numbers (전체순번, column 0) on three orders read as on a single one: the block's space follows each
    ''' number ("1 " to "3 "), as the week (" 24년 11주") carries the block's spaces.</summary>
    <Fact>
    Public Sub ProductionOrderInfoSpacesTheNumbersOfItsLastBlock()
        PutOrders()
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            Dim f = Open(Of P_RPT_PROCESSING_LIST_N_REMAINDER_DELI)(main, main.RPTNO_0021_PRCCD)
            OnUi(Sub() f.btnSearch.PerformClick())
            Assert.Equal({"1 ", "2 ", "3 "}, {Cell(f.vS1, 18, 0), Cell(f.vS1, 19, 0), Cell(f.vS1, 20, 0)})
            Assert.Equal(" 24년 11주", Cell(f.vS1, 18, 1))
            OnUi(Sub()
                     f.OBJWCHK.SelectIndex = 2                            ' 완료: F1 alone
                     f.btnSearch.PerformClick()
                 End Sub)
            Assert.Equal("1 ", Cell(f.vS1, 18, 0))
            Assert.Empty(Messages)
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    ''' <summary>진행.완료: 진행 leaves out F1 (완료, T_ORDER.WCHK 2), 완료 lists it alone.</summary>
    <Fact>
    Public Sub ProductionOrderInfoFollowsTheShippingState()
        PutOrders()
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            Dim f = Open(Of P_RPT_PROCESSING_LIST_N_REMAINDER_DELI)(main, main.RPTNO_0021_PRCCD)
            OnUi(Sub()
                     f.OBJWCHK.SelectIndex = 1
                     f.btnSearch.PerformClick()
                 End Sub)
            Assert.Equal("F2", Cell(f.vS1, 18, 6))
            Assert.Equal("F3", Cell(f.vS1, 19, 6))
            Assert.Equal("", Cell(f.vS1, 20, 6))
            OnUi(Sub()
                     f.OBJWCHK.SelectIndex = 2
                     f.btnSearch.PerformClick()
                 End Sub)
            Assert.Equal("F1", Cell(f.vS1, 18, 6))
            Assert.Equal("", Cell(f.vS1, 19, 6))
            Assert.Empty(Messages)
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    ''' <summary>0021's 작업구분 stays on 본작업 (the window locks it): the sample order F4 (가나, T_ORDER.PSEL 2) is not listed.</summary>
    <Fact>
    Public Sub ProductionOrderInfoListsTheMainWorkOrders()
        PutOrders()
        Sql("INSERT INTO T_ORDER (FILENO, PONO, STNO, GCODE, BUYER, PERSON, PSEL, JDATE, NDATE) VALUES ('F4', 'P4', 'S4', 'G1', 'B1', 'e1', '2', '20240301', '20240312')")
        Sql("INSERT INTO T_ORDER_INOUT (JDATE, SB, KIND, FILENO, SEQ, PRCCD, QTY, AMT) VALUES ('20240301', '1', 'ORDER', 'F4', '1', '', 30, 300)")
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            Dim f = Open(Of P_RPT_PROCESSING_LIST_N_REMAINDER_DELI)(main, main.RPTNO_0021_PRCCD)
            OnUi(Sub() f.btnSearch.PerformClick())
            Assert.Equal({"F1", "F2", "F3", ""}, PerformanceReportTests.Rows(f.vS1, 18, 21, 6, 6))
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    ''' <summary>0022's 납기 list, with old days far apart in TPD16 (2015, 2016) before the calendar: 일별 and 주별 still preselect today's entry.</summary>
    <Fact>
    Public Sub DeliveryListPreselectsTodayPastOldDays()
        Sql("INSERT INTO TPD16 (JAKUP_DATE) VALUES ('2015/03/02'), ('2015/09/07'), ('2016/01/04')")
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            Dim f = Open(Of P_RPT_PROCESSING_LIST_N_REMAINDER_DELI)(main, main.RPTNO_0022_PRCCD)
            Dim today = Date.Today.ToString("yyyyMMdd")
            PerformanceReportTests.Choose(f.OBJDELI_STAN, 1)
            Assert.Equal(today & "~" & today, OnUi(Function() CStr(f.OBJDELI_COMBO.cboText.SelectedValue)))
            PerformanceReportTests.Choose(f.OBJDELI_STAN, 2)
            Dim week = OnUi(Function() Split(CStr(f.OBJDELI_COMBO.cboText.SelectedValue), "~"))
            Assert.InRange(today, week(0), week(1))
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    ''' <summary>0022 (주체크) and 0024 (DELI_2, 주체크) with the week after this one picked in 납기: going to 0021's window and back
    ''' through the window's menu item keeps the picked week; the week box stays checked.</summary>
    <Fact>
    Public Sub WeekListKeepsThePickedWeekWhenTheWindowComesBack()
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            For Each item In {main.RPTNO_0022_PRCCD, main.RPTNO_0024_POTCD}
                Dim f = OnUi(Function()
                                 item.PerformClick()
                                 Return main.ActiveMdiChild
                             End Function)
                Dim combo = CType(f.Controls.Find("OBJDELI_COMBO", True)(0), ComboSelect).cboText
                Dim picked = OnUi(Function()
                                      combo.SelectedIndex += 1
                                      Return CStr(combo.SelectedValue)
                                  End Function)
                Open(Of Form)(main, main.RPTNO_0021_PRCCD)
                OnUi(Sub() item.PerformClick())
                Assert.Same(f, OnUi(Function() main.ActiveMdiChild))
                Assert.Equal(picked, OnUi(Function() CStr(combo.SelectedValue)))
                Assert.True(OnUi(Function() CType(f.Controls.Find("OBJWEEK_CHK", True)(0), CheckBox).Checked))
            Next
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    ''' <summary>Without its template each window says so and its load goes on to the header: the sheet has no sign box.</summary>
    <Fact>
    Public Sub BothWindowsOpenWithoutTheirTemplates()
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            Dim f = PerformanceReportTests.OpenWithout(Of P_RPT_PROCESSING_LIST_N_REMAINDER_DELI)("F_RPT_STNO_PROD_PERSON", main, Function(m) m.RPTNO_0021_PRCCD)
            Assert.Contains("F_RPT_STNO_PROD_PERSON.xml", Assert.Single(Messages))
            Assert.StartsWith("사업장 : ", Cell(f.vS1, 0, 0))
            Messages.Clear()
            Dim f2 = PerformanceReportTests.OpenWithout(Of P_RPT_PROCESSING_LIST_N_REMAINDER_DELI_2)("F_RPT_PROCESSING_LIST", main, Function(m) m.RPTNO_0023_POTCD)
            Assert.Contains("F_RPT_PROCESSING_LIST.xml", Assert.Single(Messages))
            Assert.StartsWith("사업장 : ", Cell(f2.vS1, 0, 0))
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    ''' <summary>The window in its 영업 작지정보 mode (a title no menu item gives it): the person picked in 담당자, 박영업, leaves F2 alone.</summary>
    <Fact>
    Public Sub SalesOrderInfoListsThePersonsOrdersOnly()
        PutOrders()
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            Dim f = OnUi(Function()
                             Dim w As Form = New P_RPT_PROCESSING_LIST_N_REMAINDER_DELI
                             M_L_CTRL.FRM_SHOW(main, w, "영업 작지정보 전체체크", True)
                             Return CType(w, P_RPT_PROCESSING_LIST_N_REMAINDER_DELI)
                         End Function)
            ' Enter in 담당자 opens the persons (H_SANO): 박영업 is picked
            Sql("UPDATE TCFUSER SET team_code = '01', use_ox = '0'")
            WhenShown(Of H_SANO)(Sub(h)
                                     Dim list = CType(h.Controls.Find("vS1", True)(0), FarPoint.Win.Spread.FpSpread).ActiveSheet
                                     list.SetActiveCell(Enumerable.Range(0, list.RowCount).First(Function(i) list.Cells(i, 0).Text = "박영업"), 0)
                                     h.btnBR1.PerformClick()
                                 End Sub)
            OnUi(Sub() GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance) _
                     .Invoke(f.objPERSON.txtText, {New KeyEventArgs(Keys.Enter)}))
            Assert.Equal({"박영업", "e2"}, OnUi(Function() {f.objPERSON.Data, f.objPERSON.Code}))
            OnUi(Sub() f.btnSearch.PerformClick())
            Assert.Empty(Messages)
            Assert.Equal({"박영업|F2", "|"}, PerformanceReportTests.Rows(f.vS1, 18, 19, 5, 6))
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    ''' <summary>0023's filters, on F1 to F3 (AREA 1 but F2 2; 영업구분 001 but F2; 작업기준 01 but F3 02; F3 also through 원사) and F4 (다라, 샘플,
    ''' 제직), F5 (가나, C/O 국내, 제직): as it opens (원사, 본작업 정작지, C/O 해외, 사업부 KR) F3 alone; 제직 with 샘플 and 본작업 가작지,
    ''' 사업부 KR.GT F1 to F4; 제직, 본작업 정작지, C/O 전체, 영업구분 001 and 작업기준 01 F1 and F5.</summary>
    <Fact>
    Public Sub SalesProcessInfoFollowsItsFilters()
        PutOrders()
        Sql("INSERT INTO CALDANOR7171 (K7171_KSEL, K7171_KCODE, K7171_KNAME) VALUES ('009', '01', N'원사')")
        Sql("INSERT INTO T_BASIC (SJCODE, KSEL, KCODE, KNAME) VALUES ('000000', '022', '01', N'수출용1'), ('000000', '022', '02', N'수출용2')")
        Sql("INSERT INTO T_ORDER (FILENO, PONO, STNO, GCODE, BUYER, PERSON, PSEL, OSEL, JDATE, NDATE) VALUES ('F4', 'P4', 'S4', 'G2', 'B1', 'e1', '2', '002', '20240301', '20240312'), " &
            "('F5', 'P5', 'S5', 'G1', 'B1', 'e1', '1', '001', '20240301', '20240312')")
        Sql("UPDATE T_ORDER SET AREA = CASE FILENO WHEN 'F2' THEN '2' ELSE '1' END, DIVISION = CASE FILENO WHEN 'F2' THEN '' ELSE '001' END, JSEL = CASE FILENO WHEN 'F3' THEN '02' ELSE '01' END")
        Sql("INSERT INTO T_ORDER_INOUT (JDATE, SB, KIND, FILENO, SEQ, PRCCD, QTY, AMT) VALUES ('20240302', '1', 'PROD', 'F3', '2', '01', 7, 0), ('20240303', '1', 'PROD', 'F3', '3', '02', 7, 0), " &
            "('20240304', '1', 'PROD', 'F4', '1', '02', 30, 0), ('20240304', '1', 'PROD', 'F5', '1', '02', 9, 0)")
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            Dim f = Open(Of P_RPT_PROCESSING_LIST_N_REMAINDER_DELI_2)(main, main.RPTNO_0023_POTCD)
            OnUi(Sub() f.btnSearch.PerformClick())
            Assert.Equal({"F3"}, PerformanceReportTests.Rows(f.vS1, 18, 18, 5, 5))
            Assert.Equal("합 계", Cell(f.vS1, 19, 1))
            PerformanceReportTests.Choose(f.objprccd1, 2)               ' 제직
            OnUi(Sub()
                     f.OBJPSEL_CHK(0) = False
                     f.OBJPSEL_CHK(1) = True
                     f.OBJPSEL_CHK(2) = True
                     f.OBJ_OH.SelectedIndex = 2                          ' KR.GT 사업부
                     f.btnSearch.PerformClick()
                 End Sub)
            Assert.Equal({"F1", "F2", "F3", "F4"}, PerformanceReportTests.Rows(f.vS1, 18, 21, 5, 5))
            Assert.Equal("합 계", Cell(f.vS1, 22, 1))
            OnUi(Sub()
                     f.OBJPSEL_CHK(0) = True
                     f.OBJPSEL_CHK(1) = False
                     f.OBJPSEL_CHK(2) = False
                     f.objCO.cboText.SelectedIndex = 0                   ' 전체
                     f.objAREA.Code = "001"
                     f.objJSEL.SelectedValue = "01"
                     f.btnSearch.PerformClick()
                 End Sub)
            Assert.Equal({"F1", "F5"}, PerformanceReportTests.Rows(f.vS1, 18, 19, 5, 5))
            Assert.Equal("합 계", Cell(f.vS1, 20, 1))
            Assert.Empty(Messages)
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    ''' <summary>0023's 과 (T_BASIC 025), picked in its lookup: 염색과 (002), which I_PO_IN recorded on the receipt of S2, keeps F2
    ''' alone of the 제직 orders F1 (S1, 편직과) and F2.</summary>
    <Fact>
    Public Sub SalesProcessInfoFollowsTheOrdersDivision()
        PutOrders()
        Sql("INSERT INTO T_BASIC (SJCODE, KSEL, KCODE, KNAME) VALUES ('000000', '025', '001', N'편직과'), ('000000', '025', '002', N'염색과')")
        Sql("INSERT INTO T_PO_IN (IDATE, SEQ, STNO, SALESDIVISION) VALUES ('20240301', '001', 'S1', '001'), ('20240301', '002', 'S2', '002')")
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            Dim f = Open(Of P_RPT_PROCESSING_LIST_N_REMAINDER_DELI_2)(main, main.RPTNO_0023_POTCD)
            PerformanceReportTests.Choose(f.objprccd1, 2)               ' 제직
            WhenShown(Of H_BASIC)(Sub(h) LookupTests.DoubleClick(h, 1))  ' 002 염색과
            OnUi(Sub() LookupTests.Title(f, f.OBJSALESDIVISION))
            Assert.Equal("002", OnUi(Function() f.OBJSALESDIVISION.Code))
            OnUi(Sub() f.btnSearch.PerformClick())
            Assert.Equal({"F2"}, PerformanceReportTests.Rows(f.vS1, 18, 18, 5, 5))
            Assert.Equal("합 계", Cell(f.vS1, 19, 1))
            Assert.Empty(Messages)
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    ''' <summary>0023 lists the 제직 orders (F1, F2) and marks each order's processes under their headings (제직 column 20,
    ''' 염색 column 22); 공정수 and 항목수 count them with the 14 and 12 order cells, and 합 계 counts each column; the window is named DELI_2.</summary>
    <Fact>
    Public Sub SalesProcessInfoMarksTheOrdersProcesses()
        PutOrders()
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            Dim f = Open(Of P_RPT_PROCESSING_LIST_N_REMAINDER_DELI_2)(main, main.RPTNO_0023_POTCD)
            Assert.EndsWith("[P_RPT_PROCESSING_LIST_N_REMAINDER_DELI_2]", OnUi(Function() f.Text))
            PerformanceReportTests.Choose(f.objprccd1, 2)               ' 공정구분 제직
            OnUi(Sub() f.btnSearch.PerformClick())
            Assert.Empty(Messages)
            Dim p = 18
            Assert.Equal("제직", Cell(f.vS1, p - 1, 20))
            Assert.Equal("염색", Cell(f.vS1, p - 1, 22))
            Assert.Equal("F1", Cell(f.vS1, p, 5))
            Assert.Equal("○", Cell(f.vS1, p, 20))
            Assert.Equal("○", Cell(f.vS1, p, 22))
            Assert.Equal("", Cell(f.vS1, p, 19))                    ' no 원사 row
            Assert.Equal("16", Cell(f.vS1, p, 68))                  ' 공정수 14 + 2
            Assert.Equal("14", Cell(f.vS1, p, 69))                  ' 항목수 12 + 2
            Assert.Equal("○", Cell(f.vS1, p + 1, 20))               ' F2: 제직 only
            Assert.Equal("", Cell(f.vS1, p + 1, 22))
            Assert.Equal("15", Cell(f.vS1, p + 1, 68))
            Assert.Equal("합 계", Cell(f.vS1, p + 2, 1))            ' F3 has no 제직
            Assert.Equal("2", Cell(f.vS1, p + 2, 20))               ' two orders through 제직
            Assert.Equal("1", Cell(f.vS1, p + 2, 22))
            Assert.Equal("0", Cell(f.vS1, p + 2, 19))
            Assert.Equal("31", Cell(f.vS1, p + 2, 68))              ' 16 + 15
            Assert.Equal("27", Cell(f.vS1, p + 2, 69))              ' 14 + 13
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    ''' <summary>The production persons (T_PERSON, as H_PERSON lists them): F1 000201 이생산, F2 000202 최생산, F3 none.</summary>
    Private Shared Sub PutProductionPersons()
        Sql("INSERT INTO T_PERSON (SJCODE, SANO, SNAME, POTCD, XCHK) VALUES ('000000', '000201', N'이생산', '', '1'), ('000000', '000202', N'최생산', '', '1')")
        Sql("UPDATE T_ORDER SET PROD_PERSON = CASE FILENO WHEN 'F1' THEN '000201' WHEN 'F2' THEN '000202' ELSE '' END")
    End Sub

    ''' <summary>0023 with 제직 (F1, F2) and 담당 선택 생산담당: 생산담당 이생산, picked in H_PERSON through its title button, keeps F1 alone.</summary>
    <Fact>
    Public Sub SalesProcessInfoFollowsTheProductionPerson()
        PutOrders()
        PutProductionPersons()
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            Dim f = Open(Of P_RPT_PROCESSING_LIST_N_REMAINDER_DELI_2)(main, main.RPTNO_0023_POTCD)
            PerformanceReportTests.Choose(f.objprccd1, 2)               ' 공정구분 제직
            WhenShown(Of H_PERSON)(Sub(h) LookupTests.DoubleClick(h, 0))
            OnUi(Sub()
                     LookupTests.Title(f, f.OBJPROD_PERSON)
                     f.btnSearch.PerformClick()
                 End Sub)
            Assert.Equal("000201", OnUi(Function() f.OBJPROD_PERSON.Code))
            Assert.Equal({"F1", "합 계"}, {Cell(f.vS1, 18, 5), Cell(f.vS1, 19, 1)})
            Assert.Empty(Messages)
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    ''' <summary>The window in its 영업 담당 mode (a title no menu item gives it): the person picked in 영업담당, 박영업, leaves F2 alone.</summary>
    <Fact>
    Public Sub SalesPersonOrderInfoListsThePersonsOrdersOnly()
        PutOrders()
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            Dim f = OnUi(Function()
                             Dim w As Form = New P_RPT_PROCESSING_LIST_N_REMAINDER_DELI_2
                             M_L_CTRL.FRM_SHOW(main, w, "영업 담당 작지정보 전체체크", True)
                             Return CType(w, P_RPT_PROCESSING_LIST_N_REMAINDER_DELI_2)
                         End Function)
            ' 박영업 by an employee number, as a user and as a person (T_PERSON, which the window's 영업담당 lookup H_PERSON lists)
            Sql("UPDATE TCFUSER SET emp_code = '000102' WHERE emp_code = 'e2'")
            Sql("UPDATE T_ORDER SET PERSON = '000102' WHERE PERSON = 'e2'")
            Sql("INSERT INTO T_PERSON (SJCODE, SANO, SNAME, POTCD, XCHK) VALUES ('000000', '000102', N'박영업', '', '1')")
            WhenShown(Of H_PERSON)(Sub(h) LookupTests.DoubleClick(h, 0))
            OnUi(Sub() LookupTests.Title(f, f.objPERSON))
            Assert.Equal({"박영업", "000102"}, OnUi(Function() {f.objPERSON.Data, f.objPERSON.Code}))
            PerformanceReportTests.Choose(f.objprccd1, 2)               ' 공정구분 제직: F1, F2
            OnUi(Sub() f.btnSearch.PerformClick())
            Assert.Empty(Messages)
            Assert.Equal({"박영업|F2", "|"}, PerformanceReportTests.Rows(f.vS1, 14, 15, 5, 6))
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    ''' <summary>0023 with 염색: F1 (week 11) and F4 (다라, week 12) each alone in its week are NO 1 and 2, each 순번 1 in its week,
    ''' 오더순번 1 and 2; F6 (가나, week 12) of 사업부 GT (AREA 2) shows under GT alone and with KR.GT between them.</summary>
    <Fact>
    Public Sub SalesProcessInfoNumbersEachOrderAndFollowsTheDivision()
        PutOrders()
        Sql("INSERT INTO T_ORDER (FILENO, PONO, STNO, GCODE, BUYER, PERSON, PSEL, OSEL, JDATE, NDATE, AREA) VALUES ('F4', 'P4', 'S4', 'G2', 'B1', 'e1', '1', '002', '20240301', '20240319', '1'), " &
            "('F6', 'P6', 'S6', 'G1', 'B1', 'e1', '1', '002', '20240301', '20240319', '2')")
        Sql("INSERT INTO T_ORDER_INOUT (JDATE, SB, KIND, FILENO, SEQ, PRCCD, QTY, AMT) VALUES ('20240308', '1', 'PROD', 'F4', '1', '04', 5, 0), ('20240308', '1', 'PROD', 'F6', '1', '04', 6, 0)")
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            Dim f = Open(Of P_RPT_PROCESSING_LIST_N_REMAINDER_DELI_2)(main, main.RPTNO_0023_POTCD)
            PerformanceReportTests.Choose(f.objprccd1, 4)               ' 공정구분 염색
            OnUi(Sub() f.btnSearch.PerformClick())
            Assert.Empty(Messages)
            Dim row = Function(r As Integer) String.Join(" ", {0, 1, 2, 4, 5}.Select(Function(c) Cell(f.vS1, r, c).Trim()))
            Assert.Equal("오더순번", Cell(f.vS1, 17, 4))
            Assert.Equal({"1 11주 1 1 F1", "2 12주 1 2 F4", "합 계"}, {row(18), row(19), Cell(f.vS1, 20, 1)})
            OnUi(Sub()
                     f.OBJ_OH.SelectedIndex = 1                          ' GT 사업부
                     f.btnSearch.PerformClick()
                 End Sub)
            Assert.Equal({"1 12주 1 1 F6", "합 계"}, {row(18), Cell(f.vS1, 19, 1)})
            OnUi(Sub()
                     f.OBJ_OH.SelectedIndex = 2                          ' KR.GT 사업부
                     f.btnSearch.PerformClick()
                 End Sub)
            Assert.Equal({"F1", "F6", "F4"}, PerformanceReportTests.Rows(f.vS1, 18, 20, 5, 5))
            Assert.Empty(Messages)
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub
End Class
