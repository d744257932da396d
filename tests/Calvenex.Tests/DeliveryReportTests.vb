' 0031 to 0036 (추가레포트 › 2.납기관리): the remaining orders by delivery date, the progress plan and its detail, opened
' through F_MAIN's menu as the program joins them, searched and read back from the grid; and the filters of 0007 to 0022, 0031
' and 0037 (사업부 = the order's AREA, 부서 = POTCD, 본작업 = PSEL 1 or blank, 샘플 = 2, 진행/완료 by the order's state, T_ORDER.WCHK 2 = 완료).
Imports Calvenex

Public Class DeliveryReportTests

    Public Sub New()
        FreshDatabase()
    End Sub

    Private Shared ReadOnly Today As String = Now.ToString("yyyyMMdd")
    ''' <summary>F4's delivery, five weeks on: a week of its own.</summary>
    Private Shared ReadOnly Later As Date = Now.Date.AddDays(35)

    ''' <summary>Main-work orders of 가나: F1 100 (all 100 shipped, 1000 each way; 완료, WCHK 2), F2 50 (500, 20 produced), F4 30 (300, due
    ''' later); of 다라: F3 7 (70). A sample order F5 9 of 가나. All taken today by 김영업; F1 to F3 and F5 due today.</summary>
    Private Shared Sub PutOrders()
        Sql("INSERT INTO T_CUSTOMER (SJCODE, GCODE, GNAME) VALUES ('000000', '0011', N'가나'), ('000000', '0022', N'다라')")
        Sql("INSERT INTO TCFUSER (emp_code, password, emp_kname, team_code, use_ox) VALUES ('e1', 'x', N'김영업', '01', '0')")
        Sql("INSERT INTO T_ORDER (FILENO, PONO, STNO, GCODE, PERSON, PSEL, JDATE, NDATE, WCHK) VALUES ('F1', 'P1', 'S1', '0011', 'e1', '1', @p0, @p0, '2'), " &
            "('F2', 'P2', 'S2', '0011', 'e1', '1', @p0, @p0, '1'), ('F3', 'P3', 'S3', '0022', 'e1', '1', @p0, @p0, ''), ('F4', 'P4', 'S4', '0011', 'e1', '1', @p0, @p1, ''), " &
            "('F5', 'P5', 'S5', '0011', 'e1', '2', @p0, @p0, '')", Today, Later.ToString("yyyyMMdd"))
        Sql("INSERT INTO T_ORDER_INOUT (JDATE, SB, KIND, FILENO, SEQ, QTY, AMT) VALUES (@p0, '1', 'ORDER', 'F1', '1', 100, 1000), (@p0, '1', 'OUT', 'F1', '2', 100, 1000), " &
            "(@p0, '1', 'ORDER', 'F2', '1', 50, 500), (@p0, '1', 'PROD', 'F2', '2', 20, 0), (@p0, '1', 'ORDER', 'F3', '1', 7, 70), " &
            "(@p0, '1', 'ORDER', 'F4', '1', 30, 300), (@p0, '1', 'ORDER', 'F5', '1', 9, 90)", Today)
    End Sub

    Private Shared Function Open(Of T As Form)(main As F_MAIN, item As ToolStripMenuItem) As T
        Return OnUi(Function()
                        item.PerformClick()
                        Return main.MdiChildren.OfType(Of T)().Last()
                    End Function)
    End Function

    Private Shared Function Cell(s As FarPoint.Win.Spread.FpSpread, r As Integer, c As Integer) As String
        Return OnUi(Function() s.ActiveSheet.Cells(r, c).Text.Trim())
    End Function

    ''' <summary>0032 lists the week picked, by week (주 계) and in all (합 계); 0033 spreads the orders over one block a delivery
    ''' date, each headed by its date and led by the group number. Main work only: the sample F5 is never listed.</summary>
    <Fact>
    Public Sub RemainderByDeliveryWeekListsThatWeekAndTheDetailOneBlockADate()
        PutOrders()
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            Dim f = Open(Of P_RPT_ORDER_REMAINDER_DELI)(main, main.RPTNO_0032_PRCCD)    ' this week
            OnUi(Sub() f.btnSearch.PerformClick())
            Assert.Empty(Messages)
            Dim p = 18
            Assert.Equal({"F1", "F2", "계", "F3", "계"}, Enumerable.Range(p, 5).Select(Function(r) Cell(f.vS1, r, 2)))
            Assert.Equal("150", Cell(f.vS1, p + 2, 8))             ' 가나: 100 + 50
            Assert.Equal("주 계", Cell(f.vS1, p + 5, 0))
            Assert.Equal("157", Cell(f.vS1, p + 5, 8))             ' 100 + 50 + 7: F4 is due another week, F5 is a sample
            Assert.Equal("+57", Cell(f.vS1, p + 5, 13))            ' 잔량 0 + 50 + 7
            Assert.Equal("합 계", Cell(f.vS1, p + 6, 0))
            Dim sunday = Later.AddDays(-CInt(Later.DayOfWeek))
            OnUi(Sub()
                     f.OBJDELI_COMBO.cboText.SelectedValue = sunday.ToString("yyyyMMdd") & "~" & sunday.AddDays(6).ToString("yyyyMMdd")
                     f.btnSearch.PerformClick()
                 End Sub)
            Assert.Equal("F4", Cell(f.vS1, p, 2))
            Assert.Equal("주 계", Cell(f.vS1, p + 2, 0))
            Assert.Equal("30", Cell(f.vS1, p + 2, 8))
            Assert.Equal("", Cell(f.vS1, p + 4, 2))                ' nothing after the 합 계 row

            Dim d = Open(Of P_RPT_ORDER_REMAINDER_DELI)(main, main.RPTNO_0033_PRCCD)   ' 세부(전체): every delivery date
            OnUi(Sub() d.btnSearch.PerformClick())
            Assert.Empty(Messages)
            Assert.Equal({"오더", Today, Later.ToString("yyyyMMdd")}, {Cell(d.vS1, p - 2, 2), Cell(d.vS1, p - 2, 6), Cell(d.vS1, p - 2, 10)})
            Assert.Equal({"F1", "F2", "F4", "계", "F3", "계"}, Enumerable.Range(p, 6).Select(Function(r) Cell(d.vS1, r, 2)))
            Assert.Equal({"100", "", "", ""}, {Cell(d.vS1, p, 6), Cell(d.vS1, p, 7), Cell(d.vS1, p, 10), Cell(d.vS1, p, 11)})   ' F1: nothing left
            Assert.Equal({"", "", "30", "30"}, {Cell(d.vS1, p + 2, 6), Cell(d.vS1, p + 2, 7), Cell(d.vS1, p + 2, 10), Cell(d.vS1, p + 2, 11)})
            Assert.Equal({"150", "50", "30", "30"}, {Cell(d.vS1, p + 3, 6), Cell(d.vS1, p + 3, 7), Cell(d.vS1, p + 3, 10), Cell(d.vS1, p + 3, 11)})   ' 가나 계
            Assert.Equal({"2", "2", "2"}, {Cell(d.vS1, p + 4, 0), Cell(d.vS1, p + 4, 4), Cell(d.vS1, p + 4, 8)})   ' 다라 is group 2 in every block
            Assert.Equal("합 계", Cell(d.vS1, p + 6, 1))
            Assert.Equal({"157", "57", "30", "30"}, {Cell(d.vS1, p + 6, 6), Cell(d.vS1, p + 6, 7), Cell(d.vS1, p + 6, 10), Cell(d.vS1, p + 6, 11)})
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    ''' <summary>At site 3 (Pub.NAT "3", the third language) the sign box shows SIGN_VIET.PNG, not SIGN.PNG: as 0031 opens and after
    ''' a search of 0033, which reopens its template. A SIGN_VIET.PNG of its own size tells the two apart.</summary>
    <Fact>
    Public Sub RemainderWindowsKeepTheSiteSignature()
        PutOrders()
        Dim viet = IO.Path.Combine(Application.StartupPath, "SIGN_VIET.PNG")
        IO.File.Move(viet, viet & ".away")
        Using b As New Drawing.Bitmap(20, 10)
            b.Save(viet, Drawing.Imaging.ImageFormat.Png)
        End Using
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            M_L_VAR.Pub.NAT = "3"
            Dim sign = Function(f As P_RPT_ORDER_REMAINDER_DELI) OnUi(Function() f.vS1.ActiveSheet.GetShape("rectangle1").Picture.Width)
            Assert.Equal(20, sign(Open(Of P_RPT_ORDER_REMAINDER_DELI)(main, main.RPTNO_0031_PRCCD)))
            Dim d = Open(Of P_RPT_ORDER_REMAINDER_DELI)(main, main.RPTNO_0033_PRCCD)
            OnUi(Sub() d.btnSearch.PerformClick())
            Assert.Empty(Messages)
            Assert.Equal(20, sign(d))
        Finally
            IO.File.Delete(viet)
            IO.File.Move(viet & ".away", viet)
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    ''' <summary>The weekly windows 0035, 0038, 0008 and 0138 keep the week picked when another window has been in front.</summary>
    <Fact>
    Public Sub WeeklyWindowsKeepThePickedWeekWhenTheyComeBack()
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            For Each item In {main.RPTNO_0035_PRCCD, main.RPTNO_0038_PRCCD, main.RPTNO_0008, main.RPTNO_0138}
                Dim f = OnUi(Function()
                                 item.PerformClick()
                                 Return main.ActiveMdiChild
                             End Function)
                Dim combo = CType(f.Controls.Find("OBJDELI_COMBO", True)(0), ComboSelect).cboText
                Dim picked = OnUi(Function()
                                      combo.SelectedIndex += 1
                                      Return CStr(combo.SelectedValue)
                                  End Function)
                Open(Of Form)(main, main.RPTNO_0034_PRCCD)
                OnUi(Sub() item.PerformClick())
                Assert.Same(f, OnUi(Function() main.ActiveMdiChild))
                Assert.Equal(picked, OnUi(Function() CStr(combo.SelectedValue)))
            Next
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    ''' <summary>0034: the amounts in 오더금액/출고금액, a company's total line with its 오더수량.</summary>
    <Fact>
    Public Sub ProgressPlanShowsTheAmountsAndTheTotalsOrderQuantity()
        PutOrders()
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            Dim f = Open(Of P_RPT_ORDER_PROGRESS_PLAN)(main, main.RPTNO_0034_PRCCD)
            OnUi(Sub() f.btnSearch.PerformClick())
            Assert.Empty(Messages)
            Dim p = 19
            Assert.Equal({"F1", "김영업", "1000", "1000"}, {Cell(f.vS1, p, 1), Cell(f.vS1, p, 5), Cell(f.vS1, p, 15), Cell(f.vS1, p, 16)})
            Assert.Equal({"F2", "50", "500"}, {Cell(f.vS1, p + 1, 1), Cell(f.vS1, p + 1, 14), Cell(f.vS1, p + 1, 15)})   ' 잔량 50 - 0
            Assert.Equal({"계", "180", "80", "1800"}, {Cell(f.vS1, p + 3, 3), Cell(f.vS1, p + 3, 8), Cell(f.vS1, p + 3, 14), Cell(f.vS1, p + 3, 15)})   ' 가나: 100 + 50 + 30
            Assert.Equal({"전체합계", "187", "1870", "1000"}, {Cell(f.vS1, p + 6, 0), Cell(f.vS1, p + 6, 8), Cell(f.vS1, p + 6, 15), Cell(f.vS1, p + 6, 16)})
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    ''' <summary>0034: the title begins with the work kind and names the person picked in 담당자 (H_SANO) once.</summary>
    <Fact>
    Public Sub ProgressPlanTitleNamesThePickedPersonOnce()
        PutOrders()
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            Dim f = Open(Of P_RPT_ORDER_PROGRESS_PLAN)(main, main.RPTNO_0034_PRCCD)
            WhenShown(Of H_SANO)(Sub(h) LookupTests.DoubleClick(h, 1))
            OnUi(Sub() LookupTests.Title(f, f.objPERSON))
            OnUi(Sub() f.btnSearch.PerformClick())
            Assert.Empty(Messages)
            Assert.Equal("본작업  김영업 제직 작지오더 진행계획 전체체크", Cell(f.vS1, 12, 3))
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    ''' <summary>0036: the first column under 오더잔량 holds what remains to ship, signed; 오더수량 and the rest follow their headings,
    ''' 출고금액 filled. The 담당자 title button and Enter in 담당자 open the persons (H_SANO).</summary>
    <Fact>
    Public Sub ProgressPlanDetailPutsEachFigureUnderItsHeadingAndLooksUpThePerson()
        PutOrders()
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            Dim f = Open(Of P_RPT_TNA_NEW)(main, main.RPTNO_0036_PRCCD)
            OnUi(Sub() f.btnSearch.PerformClick())
            Assert.Empty(Messages)
            Dim p = 18
            Assert.Equal({"오더잔량", "잔량", "오더수량", "출고", "출고금액"}, {Cell(f.vS1, p - 2, 8), Cell(f.vS1, p - 1, 8), Cell(f.vS1, p - 1, 9), Cell(f.vS1, p - 1, 13), Cell(f.vS1, p - 1, 15)})
            Assert.Equal({"F1", "0", "100", "100", "1000", "1000"}, {Cell(f.vS1, p, 2), Cell(f.vS1, p, 8), Cell(f.vS1, p, 9), Cell(f.vS1, p, 13), Cell(f.vS1, p, 14), Cell(f.vS1, p, 15)})
            Assert.Equal({"+50", "50"}, {Cell(f.vS1, p + 1, 8), Cell(f.vS1, p + 1, 9)})     ' F2: 50 - 0 still to ship
            Assert.Equal({"합계", "+87", "187", "1870", "1000"}, {Cell(f.vS1, p + 6, 3), Cell(f.vS1, p + 6, 8), Cell(f.vS1, p + 6, 9), Cell(f.vS1, p + 6, 14), Cell(f.vS1, p + 6, 15)})   ' 0 + 50 + 30 + 7; 100 + 50 + 30 + 7
            ' the title button, then Enter in the field: H_SANO lists the persons
            Dim listed As New List(Of String)
            Dim opens As Action() = {Sub() LookupTests.Title(f, f.objPERSON),
                                     Sub() GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.objPERSON.txtText, {New KeyEventArgs(Keys.Enter)})}
            For Each a In opens
                WhenShown(Of H_SANO)(Sub(h)
                                         Dim list = CType(h.Controls.Find("vS1", True)(0), FarPoint.Win.Spread.FpSpread).ActiveSheet
                                         listed.Add(String.Join(",", Enumerable.Range(0, list.RowCount).Select(Function(i) list.Cells(i, 0).Text)))
                                         h.Close()
                                     End Sub)
                OnUi(a)
            Next
            Assert.Equal({"관리자,김영업", "관리자,김영업"}, listed)
            Assert.Empty(Messages)
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    ''' <summary>0036's procedure in place of db/'s: the headings from 오더잔량 on, the sixth given, then one row each SEL, GKEY,
    ''' FILENO, REMAIN_QTY (under 오더잔량) and OUT_QTY (under the sixth heading) given; 오더수량 10, the other figures 0.</summary>
    Private Shared Sub TnaResult(heading6 As String, ParamArray rows() As String)
        Sql("ALTER PROCEDURE USP_RPT_PROCESSING_LIST_N_REMAINDER_DELI_NEW6_1_VER3 " & String.Join(", ", Enumerable.Range(1, 16).Select(Function(i) "@P" & i & " NVARCHAR(4000) = ''")) & " AS " &
            "SELECT N'잔량' AS HEAD_1, N'오더수량' AS HEAD_2, N'필요수량' AS HEAD_3, N'입고' AS HEAD_4, N'생산' AS HEAD_5, N'" & heading6 & "' AS HEAD_6, N'오더금액' AS HEAD_7, N'출고금액' AS HEAD_8 " &
            "SELECT SEL, GKEY, FILENO, '' AS PONO, '' AS STNO, '' AS BNAME, '' AS JDATE, '' AS NDATE, REMAIN_QTY, '10' AS ORDER_QTY, '0' AS NEED_QTY, '0' AS IN_QTY, '0' AS PROD_QTY, " &
            "OUT_QTY, '0' AS ORDER_AMT, '0' AS OUT_AMT, '' AS C16 FROM (" & String.Join(" UNION ALL ", rows.Select(Function(r, i) "SELECT " & r & ", " & i & " AS ORD")) & ") R ORDER BY ORD")
    End Sub

    ''' <summary>0036 on blank figures: one in a total row counts as 0 when the 오더잔량 column is signed, so the search ends without
    ''' an error and signs the rows below it too; under a heading that begins with 미 one shows blank, not the first order's signed
    ''' figure that its row was copied with.</summary>
    <Fact>
    Public Sub ProgressPlanDetailTakesBlankFigures()
        TnaResult("출고", "1 AS SEL, N'가나' AS GKEY, 'F1' AS FILENO, '5' AS REMAIN_QTY, '5' AS OUT_QTY", "2, N'가나 계', '', '', '5'", "7, N'합계', '', '5', '5'")
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            Dim f = Open(Of P_RPT_TNA_NEW)(main, main.RPTNO_0036_PRCCD)
            OnUi(Sub() f.btnSearch.PerformClick())
            Assert.Empty(Messages)
            Dim p = 18
            Assert.Equal({"+5", "", "+5"}, Enumerable.Range(p, 3).Select(Function(r) Cell(f.vS1, r, 8)))
            Assert.Equal("합계", Cell(f.vS1, p + 2, 3))
            TnaResult("미출고", "1 AS SEL, N'가나' AS GKEY, 'F1' AS FILENO, '5' AS REMAIN_QTY, '3' AS OUT_QTY", "1, N'가나', 'F2', '2', ''", "7, N'합계', '', '7', '3'")
            OnUi(Sub() f.btnSearch.PerformClick())
            Assert.Empty(Messages)
            Assert.Equal({"F1", "F2"}, {Cell(f.vS1, p, 2), Cell(f.vS1, p + 1, 2)})
            Assert.Equal({"+3", "", "+3"}, Enumerable.Range(p, 3).Select(Function(r) Cell(f.vS1, r, 13)))
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    ''' <summary>가나 as a customer to pick (TSL15) with its 사업부 and 부서 (DEPT_SUB_VIEW): F1 (and the sample F5) 편직사업부 편직1부,
    ''' F2 편직사업부 편직2부, F4 염색사업부 염색1부 and without a work type (PSEL blank: 본작업).</summary>
    Private Shared Sub PutDepartments()
        Sql("INSERT INTO TSL15 (CODE, KNAME, SNAME) VALUES ('0011', N'가나 주식회사', N'가나')")
        Sql("INSERT INTO DEPT_SUB_VIEW (CUST_CODE, DEPT_CODE, DEPT_NAME, PART_CODE, PART_NAME, TEAM_CODE, TEAM_NAME) VALUES ('0011', 'D1', N'편직사업부', 'P1', N'편직1부', 'T1', N'편직1팀'), " &
            "('0011', 'D1', N'편직사업부', 'P2', N'편직2부', 'T2', N'편직2팀'), ('0011', 'D2', N'염색사업부', 'P3', N'염색1부', 'T3', N'염색1팀')")
        Sql("UPDATE T_ORDER SET AREA = 'D1', POTCD = 'P1' WHERE FILENO IN ('F1', 'F5')")
        Sql("UPDATE T_ORDER SET AREA = 'D1', POTCD = 'P2' WHERE FILENO = 'F2'")
        Sql("UPDATE T_ORDER SET AREA = 'D2', POTCD = 'P3', PSEL = '' WHERE FILENO = 'F4'")
    End Sub

    ''' <summary>The orders listed (the F… texts of column c from row 18) and, when t is not -1, column t of the last row (the grand total).</summary>
    Private Shared Function Listed(s As FarPoint.Win.Spread.FpSpread, c As Integer, Optional t As Integer = -1) As String
        Return OnUi(Function()
                        Dim sh = s.ActiveSheet
                        Dim files = Enumerable.Range(18, sh.RowCount - 18).Select(Function(r) sh.Cells(r, c).Text.Trim()).Where(Function(x) x Like "F#")
                        Return String.Join(",", files) & If(t = -1, "", " = " & sh.Cells(sh.RowCount - 1, t).Text.Trim())
                    End Function)
    End Function

    ''' <summary>Searches the window as it stands, then with 가나 picked through the 업체 lookup (which loads its 사업부 list), with
    ''' 사업부 편직사업부 and with 부서 편직1부; gives what each search listed (Listed on columns c, t).</summary>
    Private Shared Function ByDepartment(f As B_PFP1, c As Integer, Optional t As Integer = -1) As String()
        Dim combo = Function(name As String) CType(f.Controls.Find(name, True)(0), ComboSelect).cboText
        WhenShown(Of H_CUSTOMER)(Sub(h) LookupTests.DoubleClick(h, 0))
        Dim steps As Action() = {Sub() Return, Sub() LookupTests.Title(f, CType(f.Controls.Find("objGCODE", True)(0), TextSelect)),
                                 Sub() combo("objDEPT").SelectedIndex = 1, Sub() combo("objPART").SelectedIndex = 1}
        Return steps.Select(Function(a)
                                OnUi(Sub()
                                         a()
                                         f.btnSearch.PerformClick()
                                     End Sub)
                                Return Listed(CType(f.Controls.Find("vS1", True)(0), FarPoint.Win.Spread.FpSpread), c, t)
                            End Function).ToArray()
    End Function

    ''' <summary>0017 and 0020 keep the 작업구분 their windows lock on 본작업: the sample F5 (9) is left out.</summary>
    <Fact>
    Public Sub MoreOrLessAndShippedPlanKeepTheLockedMainWork()
        PutOrders()
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            Dim m = Open(Of P_RPT_ORDER_MORE_OR_LESS)(main, main.RPTNO_0017_PRCCD)
            OnUi(Sub() m.btnSearch.PerformClick())
            Assert.Equal("F1,F2,F4,F3 = 187", Listed(m.vS1, 1, 7))        ' 100 + 50 + 30 + 7
            Dim p = Open(Of P_RPT_ORDER_SHIPPED_PLAN)(main, main.RPTNO_0020_PRCCD)
            OnUi(Sub() p.btnSearch.PerformClick())
            Assert.Equal("F1,F2,F3", Listed(p.vS1, 1))                          ' F4, due after the plan's fifth week, is not in it
            Assert.Equal({"가나 계", "150"}, {Cell(p.vS1, 21, 1), Cell(p.vS1, 21, 9)})   ' 100 + 50
            Assert.Empty(Messages)
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    ''' <summary>The orders of the delivery windows (DELI_ORDERS through 0031, NEW8_1 through 0037) and of 0021 (DELI_1_VER8) follow
    ''' 업체, 사업부 and 부서; F4 without a work type counts as 본작업, the sample F5 never shows.</summary>
    <Fact>
    Public Sub DeliveryWindowsFollowDivisionAndDepartment()
        PutOrders()
        PutDepartments()
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            ' as opened: 100 + 50 + 30 + 7; 가나: 100 + 50 + 30; 편직사업부: F1 100 + F2 50; 편직1부: F1
            Dim expected = {"F1,F2,F4,F3 = 187", "F1,F2,F4 = 180", "F1,F2 = 150", "F1 = 100"}
            Assert.Equal(expected, ByDepartment(Open(Of P_RPT_ORDER_REMAINDER_DELI)(main, main.RPTNO_0031_PRCCD), 2, 8))
            Assert.Equal(expected, ByDepartment(Open(Of P_RPT_ORDER_PROGRESS_OR_NOT)(main, main.RPTNO_0037_PRCCD), 1, 7))
            Assert.Equal({"F1,F2,F3,F4", "F1,F2,F4", "F1,F2", "F1"}, ByDepartment(Open(Of P_RPT_PROCESSING_LIST_N_REMAINDER_DELI)(main, main.RPTNO_0021_PRCCD), 6))
            Assert.Empty(Messages)
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    ''' <summary>0007: 구분 진행 (F1, 완료, left out) and 완료 (F1 alone), 작업구분 샘플 alone (F5), 업체, 사업부 and 부서;
    ''' 0008: the week picked (F4's, five weeks on) holds F4 alone.</summary>
    <Fact>
    Public Sub LossDifferenceFollowsItsFilters()
        PutOrders()
        PutDepartments()
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            Dim f = Open(Of P_RPT_PRODOUT_STOCK4)(main, main.RPTNO_0007)
            Dim searched = Function(a As Action)
                               OnUi(Sub()
                                        a()
                                        f.btnSearch.PerformClick()
                                    End Sub)
                               Return Listed(f.vS1, 2, 6)
                           End Function
            Assert.Equal("F2,F4,F3 = 87", searched(Sub() f.objWCHK.SelectIndex = 1))      ' 진행 (WCHK 1 or blank): 50 + 30 + 7
            Assert.Equal("F1 = 100", searched(Sub() f.objWCHK.SelectIndex = 2))           ' 완료: F1's WCHK 2
            Assert.Equal("F5 = 9", searched(Sub()
                                                f.objWCHK.SelectIndex = 3
                                                f.objPSEL.Item(0) = False
                                                f.objPSEL.Item(1) = True
                                            End Sub))
            OnUi(Sub()
                     f.objPSEL.Item(0) = True
                     f.objPSEL.Item(1) = False
                 End Sub)
            Assert.Equal({"F1,F2,F4,F3 = 187", "F1,F2,F4 = 180", "F1,F2 = 150", "F1 = 100"}, ByDepartment(f, 2, 6))
            Dim w = Open(Of P_RPT_PRODOUT_STOCK4)(main, main.RPTNO_0008)
            Dim sunday = Later.AddDays(-CInt(Later.DayOfWeek))
            OnUi(Sub()
                     w.OBJDELI_COMBO.cboText.SelectedValue = sunday.ToString("yyyyMMdd") & "~" & sunday.AddDays(6).ToString("yyyyMMdd")
                     w.btnSearch.PerformClick()
                 End Sub)
            Assert.Equal("F4 = 30", Listed(w.vS1, 2, 6))
            Assert.Empty(Messages)
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub
End Class
