' The order and delivery reports (추가레포트 › 2.납기관리), from F_MAIN's menu items.
Imports Calvenex

Public Class OrderReportTests

    Public Sub New()
        FreshDatabase()
    End Sub

    Private Shared Function Login() As F_MAIN
        Return LoginTests.StartMain("admin", "admin")
    End Function

    ''' <summary>Two orders of one company (one fully shipped), one of another company; 본작업 (PSEL 1), C/O 해외 (OSEL 002).</summary>
    Private Shared Sub PutOrders()
        Dim today = Now.ToString("yyyyMMdd")
        Sql("INSERT INTO T_CUSTOMER (SJCODE, GCODE, GNAME) VALUES ('000000', 'G1', N'가나'), ('000000', 'G2', N'다라')")
        Sql("INSERT INTO T_ORDER (FILENO, PONO, STNO, GCODE, PSEL, OSEL, JDATE, NDATE) VALUES ('F1', 'P1', 'S1', 'G1', '1', '002', @p0, @p0), ('F2', 'P2', 'S2', 'G1', '1', '002', @p0, @p0), ('F3', 'P3', 'S3', 'G2', '1', '002', @p0, @p0)", today)
        Sql("INSERT INTO T_ORDER_INOUT (JDATE, SB, KIND, FILENO, SEQ, QTY, AMT) VALUES (@p0, '1', 'ORDER', 'F1', '1', 100, 1000), (@p0, '1', 'OUT', 'F1', '2', 100, 1000), " &
            "(@p0, '1', 'ORDER', 'F2', '1', 50, 500), (@p0, '1', 'PROD', 'F2', '2', 20, 0), (@p0, '1', 'ORDER', 'F3', '1', 7, 70)", today)
    End Sub

    ''' <summary>DELI_2 lists the orders through the process its 공정구분 names (원사 as it opens) of the 사업부 it names (KR, AREA 1):
    ''' each order goes through 원사, in KR.</summary>
    Private Shared Sub PutYarn()
        Sql("UPDATE T_ORDER SET AREA = '1'")
        Sql("INSERT INTO CALDANOR7171 (K7171_KSEL, K7171_KCODE, K7171_KNAME) VALUES ('009', '01', N'원사')")
        Sql("INSERT INTO T_ORDER_INOUT (JDATE, SB, KIND, FILENO, SEQ, PRCCD, QTY) SELECT JDATE, '1', 'PROD', FILENO, '9', '01', 0 FROM T_ORDER")
    End Sub

    ''' <summary>Clicks the menu item and returns the report window it opened.</summary>
    Friend Shared Function Open(Of T As Form)(main As F_MAIN, item As ToolStripMenuItem) As T
        Return OnUi(Function()
                        item.PerformClick()
                        Return main.MdiChildren.OfType(Of T)().Last()
                    End Function)
    End Function

    Friend Shared Function Cell(s As FarPoint.Win.Spread.FpSpread, r As Integer, c As Integer) As String
        Return OnUi(Function() s.ActiveSheet.Cells(r, c).Text)
    End Function

    Private Shared Function MenuItem(main As F_MAIN, name As String) As ToolStripMenuItem
        Return CType(GetType(F_MAIN).GetProperty(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance).GetValue(main), ToolStripMenuItem)
    End Function

    <Fact>
    Public Sub ProgressOrNotListsOrdersWithTotals()
        PutOrders()
        Dim main = Login()
        Try
            Dim f = Open(Of P_RPT_ORDER_PROGRESS_OR_NOT)(main, main.RPTNO_0037_PRCCD)
            OnUi(Sub() f.btnSearch.PerformClick())
            Assert.Empty(Messages)
            Dim p = 19
            Assert.Equal("F1", Cell(f.vS1, p, 1).Trim())
            Assert.Equal("F2", Cell(f.vS1, p + 1, 1).Trim())
            Assert.Equal("계", Cell(f.vS1, p + 2, 3))             ' SEL 333: the company's total line
            Assert.Equal("150", Cell(f.vS1, p + 2, 7))
            Assert.Equal("F3", Cell(f.vS1, p + 3, 1).Trim())
            Assert.Equal("전체합계", Cell(f.vS1, p + 5, 0).Trim())        ' SEL 999: the grand total
            Assert.Equal("157", Cell(f.vS1, p + 5, 7))
            Assert.Equal(Drawing.Color.Gray, OnUi(Function() f.vS1.ActiveSheet.Cells(p, 11).ForeColor))   ' F1 fully shipped
            Dim preview As String = Nothing
            WhenShown(Of PrintPreviewDialog)(Sub(d)
                                                 preview = d.Text
                                                 d.Close()
                                             End Sub)
            OnUi(Sub() f.tsbMain5.PerformButtonClick())         ' 인쇄 previews with T_REPORT's settings of the template
            Assert.NotNull(preview)
            Assert.Equal(FarPoint.Win.Spread.PrintOrientation.Landscape, OnUi(Function() f.vS1.ActiveSheet.PrintInfo.Orientation))
            Assert.Empty(Messages)
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    <Fact>
    Public Sub MoreOrLessListsOrdersWithTotals()
        PutOrders()
        Dim main = Login()
        Try
            Dim f = Open(Of P_RPT_ORDER_MORE_OR_LESS)(main, main.RPTNO_0017_PRCCD)     ' 예비오더. 작지오더: TNA3
            OnUi(Sub() f.btnSearch.PerformClick())
            Assert.Empty(Messages)
            Dim p = 18
            Assert.Equal("F1", Cell(f.vS1, p, 1).Trim())
            Assert.Equal("F3", Cell(f.vS1, p + 3, 1).Trim())
            Assert.Equal("전체합계", Cell(f.vS1, p + 5, 0).Trim())      ' SEL 999
            Assert.Equal("157", Cell(f.vS1, p + 5, 7).Trim())
            Assert.Equal("+50", Cell(f.vS1, p + 1, 12))                ' a positive 잔량 is signed
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    <Fact>
    Public Sub MoreOrLessReserveOrdersGiveTheNoDataMessage()
        PutOrders()
        Dim main = Login()
        Try
            Dim f = Open(Of P_RPT_ORDER_MORE_OR_LESS)(main, main.RPTNO_0018_PRCCD)     ' 예비오더 과부족: nothing to list
            OnUi(Sub() f.btnSearch.PerformClick())
            Assert.Equal({"Calvenex|[조건]을 만족하는 [자료]가 없습니다."}, Messages)
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    <Fact>
    Public Sub ProgressPlanListsOrdersWithTotals()
        PutOrders()
        Dim main = Login()
        Try
            Dim f = Open(Of P_RPT_ORDER_PROGRESS_PLAN)(main, main.RPTNO_0034_PRCCD)
            OnUi(Sub() f.btnSearch.PerformClick())
            Assert.Empty(Messages)
            Dim p = 19
            Assert.Equal("F2", Cell(f.vS1, p + 1, 1).Trim())
            Assert.Equal("계", Cell(f.vS1, p + 2, 3))              ' SEL 333
            Assert.Equal("50", Cell(f.vS1, p + 2, 14))             ' 잔량
            Assert.Equal("전체합계", Cell(f.vS1, p + 5, 0).Trim())  ' SEL 999
            Assert.Equal("57", Cell(f.vS1, p + 5, 14))
            Assert.Equal("", Cell(f.vS1, p + 5, 7).Trim())          ' total lines blank columns 4 to 7
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    ''' <summary>Without its template each window says so and its load goes on to the title: the designer's sheet has no sign box.</summary>
    <Fact>
    Public Sub MoreOrLessAndProgressPlanOpenWithoutTheirTemplates()
        Dim main = Login()
        Try
            Dim m = PerformanceReportTests.OpenWithout(Of P_RPT_ORDER_MORE_OR_LESS)("F_RPT_MORE_OR_LESS", main, Function(x) x.RPTNO_0017_PRCCD)
            Assert.Contains("F_RPT_MORE_OR_LESS.xml", Assert.Single(Messages))
            Assert.Contains("과부족", Cell(m.vS1, 12, 3))
            Messages.Clear()
            Dim p = PerformanceReportTests.OpenWithout(Of P_RPT_ORDER_PROGRESS_PLAN)("F_RPT_PROGRESS_PLAN", main, Function(x) x.RPTNO_0034_PRCCD)
            Assert.Contains("F_RPT_PROGRESS_PLAN.xml", Assert.Single(Messages))
            Assert.Contains("진행계획", Cell(p.vS1, 12, 3))
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    <Theory>
    <InlineData("RPTNO_0031_PRCCD")>
    <InlineData("RPTNO_0032_PRCCD")>
    Public Sub RemainderByDeliveryListsOrders(item As String)
        PutOrders()
        Dim main = Login()
        Try
            Dim f = Open(Of P_RPT_ORDER_REMAINDER_DELI)(main, MenuItem(main, item))
            OnUi(Sub() f.btnSearch.PerformClick())
            Assert.Empty(Messages)
            Dim p = 18
            Assert.Equal("F1", Cell(f.vS1, p, 2).Trim())
            Assert.Equal("+50", Cell(f.vS1, p + 1, 13))       ' a positive 잔량 is signed
            Assert.Equal(Drawing.Color.Gray, OnUi(Function() f.vS1.ActiveSheet.Cells(p, 8).ForeColor))   ' F1 fully shipped
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    <Fact>
    Public Sub ProductionOrderInfoListsOrders()
        PutOrders()
        Dim main = Login()
        Try
            Dim f = Open(Of P_RPT_PROCESSING_LIST_N_REMAINDER_DELI)(main, main.RPTNO_0021_PRCCD)
            OnUi(Sub() f.btnSearch.PerformClick())
            Assert.Empty(Messages)
            Dim p = 18
            Assert.Equal("F1", Cell(f.vS1, p, 6))
            Assert.Equal("2", Cell(f.vS1, p + 1, 2))           ' second order of the delivery week
            Assert.Equal("+50", Cell(f.vS1, p + 1, 18))        ' a 미 column shows a positive value signed
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    <Fact>
    Public Sub ShippedPlanListsOrdersWithTheWeekOfTheirDelivery()
        PutOrders()
        Dim main = Login()
        Try
            Dim f = Open(Of P_RPT_ORDER_SHIPPED_PLAN)(main, main.RPTNO_0020_PRCCD)
            OnUi(Sub() f.btnSearch.PerformClick())
            Assert.Empty(Messages)
            Dim p = 19
            Assert.Equal("F1", Cell(f.vS1, p, 1))
            Assert.Equal("F2", Cell(f.vS1, p + 1, 1))
            Assert.EndsWith(" 주", Cell(f.vS1, p - 3, 19))           ' the first week's header from the procedure
            Assert.Equal("50", Cell(f.vS1, p + 1, 19))              ' F2: 50 still to ship in its delivery week
            Assert.Equal("100", Cell(f.vS1, p, 20))                 ' F1: 100 shipped
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    ''' <summary>The week list opens on the current week: with 주별조건 on, the header's 납기일 is that week, Sunday to Saturday.</summary>
    <Fact>
    Public Sub ShippedPlanWeekConditionNamesTheCurrentWeek()
        PutOrders()
        Dim main = Login()
        Try
            Dim f = Open(Of P_RPT_ORDER_SHIPPED_PLAN)(main, main.RPTNO_0020_PRCCD)
            OnUi(Sub()
                     f.OBJWEEK_CHK.Checked = True
                     f.btnSearch.PerformClick()
                 End Sub)
            Assert.Empty(Messages)
            Dim sunday = Today.AddDays(-CInt(Today.DayOfWeek))
            Dim range = sunday.ToString("yyyy'년'MM'월'dd'일'") & "~" & sunday.AddDays(6).ToString("yyyy'년'MM'월'dd'일'")
            Assert.Contains(" 납기일 : " & range & "(", Cell(f.vS1, 1, 0))
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    ''' <summary>With 주별조건 on, the week picked (F4's delivery, three weeks after the current one) keeps the orders due in it: F4 alone.</summary>
    <Fact>
    Public Sub ShippedPlanWeekConditionKeepsTheOrdersDueThatWeek()
        PutOrders()
        Sql("INSERT INTO T_ORDER (FILENO, PONO, STNO, GCODE, PSEL, OSEL, JDATE, NDATE) VALUES ('F4', 'P4', 'S4', 'G1', '1', '002', @p0, @p1)", Now.ToString("yyyyMMdd"), Now.AddDays(21).ToString("yyyyMMdd"))
        Sql("INSERT INTO T_ORDER_INOUT (JDATE, SB, KIND, FILENO, SEQ, QTY, AMT) VALUES (@p0, '1', 'ORDER', 'F4', '1', 30, 300)", Now.ToString("yyyyMMdd"))
        Dim main = Login()
        Try
            Dim f = Open(Of P_RPT_ORDER_SHIPPED_PLAN)(main, main.RPTNO_0020_PRCCD)
            OnUi(Sub()
                     f.OBJWEEK_CHK.Checked = True
                     f.objSweek.SelectedIndex = 103                      ' the list opens on the current week, 100
                     f.btnSearch.PerformClick()
                 End Sub)
            Assert.Empty(Messages)
            Dim p = 19
            Assert.Equal({"F4", "가나 계"}, {Cell(f.vS1, p, 1), Cell(f.vS1, p + 1, 1)})
            Assert.Equal({"30", "30"}, {Cell(f.vS1, p, 9), Cell(f.vS1, p + 1, 25)})    ' its 30 to ship, in the fourth week
            Assert.Equal(p + 2, OnUi(Function() f.vS1.ActiveSheet.RowCount))
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    <Fact>
    Public Sub ProgressPlanDetailListsOrdersUnderTheProcedureHeader()
        PutOrders()
        Dim main = Login()
        Try
            Dim f = Open(Of P_RPT_TNA_NEW)(main, main.RPTNO_0036_PRCCD)
            OnUi(Sub() f.btnSearch.PerformClick())
            Assert.Empty(Messages)
            Dim p = 18
            Assert.Equal("F1", Cell(f.vS1, p, 2))
            Assert.Equal("+50", Cell(f.vS1, p + 1, 8))                  ' the 오더잔량 column shows what remains, signed
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    ''' <summary>0023 to 0030 open DELI_2 (the form that stood as DELI_1); the title picks the mode. 공정정보 numbers the orders of a week
    ''' and adds the legend under the total; 납기정보 numbers by delivery date, without the legend.</summary>
    <Theory>
    <InlineData("RPTNO_0023_POTCD", "PRC", "2", "전체공정")>
    <InlineData("RPTNO_0026_BUYER", "PRC_COVER", "1", "")>
    Public Sub ProcessingListTitlePicksTheMode(item As String, mode As String, secondNo As String, legend As String)
        PutOrders()
        PutYarn()
        Dim main = Login()
        Try
            Dim f = Open(Of P_RPT_PROCESSING_LIST_N_REMAINDER_DELI_2)(main, MenuItem(main, item))
            Assert.Equal(mode, OnUi(Function() CStr(GetType(P_RPT_PROCESSING_LIST_N_REMAINDER_DELI_2).GetField("xSUB_GUBUN", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f))))
            OnUi(Sub() f.btnSearch.PerformClick())
            Assert.Empty(Messages)
            Dim p = 18
            Assert.Equal("F1", Cell(f.vS1, p, 5))
            Assert.Equal("50", Cell(f.vS1, p + 1, 16))          ' 잔량 of F2
            Assert.Equal(secondNo, Cell(f.vS1, p + 1, 0).Trim())
            Assert.Equal("합 계", Cell(f.vS1, p + 3, 1))
            Assert.Equal(legend, Cell(f.vS1, p + 4, 69))
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    ''' <summary>DELI_2 sends its mode first: the company filter still reaches the procedure; 인쇄 previews.</summary>
    <Fact>
    Public Sub ProcessingListFiltersByCompanyAndPreviews()
        PutOrders()
        PutYarn()
        Sql("UPDATE T_ORDER SET PSEL = '2' WHERE FILENO = 'F3'")     ' a sample
        Dim main = Login()
        Try
            Dim f = Open(Of P_RPT_PROCESSING_LIST_N_REMAINDER_DELI_2)(main, main.RPTNO_0023_POTCD)
            OnUi(Sub()
                     f.objGCODE.Code = "G2"
                     f.OBJPSEL_CHK(0) = False                        ' with the first kind alone, 검색 turns 인쇄 off
                     f.OBJPSEL_CHK(1) = True
                     f.btnSearch.PerformClick()
                 End Sub)
            Assert.Equal("F3", Cell(f.vS1, 18, 5))
            Assert.Equal("합 계", Cell(f.vS1, 19, 1))
            Dim preview As String = Nothing
            WhenShown(Of PrintPreviewDialog)(Sub(d)
                                                 preview = d.Text
                                                 d.Close()
                                             End Sub)
            OnUi(Sub() f.tsbMain5.PerformButtonClick())
            Assert.NotNull(preview)
            Assert.Empty(Messages)
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub
End Class
