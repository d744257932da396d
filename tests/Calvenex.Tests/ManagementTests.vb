' The stock closings, PO intake (P_PO_IN with I_PO_IN), rights (P_COMPETENCE) and menus (P_PGLIST),
' each opened from its F_MAIN menu item.
Imports Calvenex
Imports FarPoint.Win.Spread

Public Class ManagementTests

    Public Sub New()
        FreshDatabase()
    End Sub

    ''' <summary>
    ''' The last MDI child of type T is the one that the preceding menu click opened.
    ''' </summary>
    Private Shared Function Child(Of T As Form)(main As F_MAIN) As T
        Return OnUi(Function() main.MdiChildren.OfType(Of T)().Last())
    End Function

    ''' <summary>Raises one of the grid's protected events (ButtonClicked, CellDoubleClick, Change) as a user action does.</summary>
    Private Shared Sub Raise(spread As FpSpread, name As String, args As EventArgs)
        ' name must be the exact protected method name; otherwise GetMethod returns Nothing and
        ' Invoke throws NullReferenceException.
        GetType(FpSpread).GetMethod(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(spread, {args})
    End Sub

    ''' <summary>Opens 작지접수 관리 from its menu item and searches the receipts of the dates.</summary>
    Private Shared Function SearchPoIntake(main As F_MAIN, sdate As Date, edate As Date) As P_PO_IN
        ' Both dates are set before the search click, so the grid holds the receipts of that range
        ' when the form is returned.
        OnUi(Sub() main.M_PO_MANAGEMENT.PerformClick())
        Dim f = Child(Of P_PO_IN)(main)
        OnUi(Sub()
                 f.objDATE.SDATE = sdate
                 f.objDATE.EDATE = edate
                 f.btnSearch.PerformClick()
             End Sub)
        Return f
    End Function

    Private Shared Function Descendants(c As Control) As IEnumerable(Of Control)
        ' Walks the control tree depth first, each control before its children, so a grid nested
        ' inside panels is found too.
        Return c.Controls.Cast(Of Control)().SelectMany(Function(x) {x}.Concat(Descendants(x)))
    End Function

    <Fact>
    Public Sub RealStockClosingRecordsTheCountOfItsDate()
        ' The two rows of 2024-03-31 total 12.5 + 7.5 = 20 KG. The 99 KG row of 2024-03-30 lies
        ' outside the closing date.
        Sql("INSERT INTO CALDANOR9000 (STD_DATE, K9000_LOC, K9000_RACK, K9000_NO, K9000_DGUBN, K9000_GCODE, K9000_FILENO, K9000_FCODE, K9000_CBNO, K9000_YLOT, K9000_FLOT, K9000_KG, K9000_STATUS, K9000_STOCKGONGJUNG) " &
            "VALUES ('20240331', 'L', 'R', '1', '3', 'G1', 'F1', 'C1', '', '', '', 12.5, '', ''), ('20240331', 'L', 'R', '2', '3', 'G1', 'F1', 'C1', '', '', '', 7.5, '', ''), " &
            "('20240330', 'L', 'R', '1', '3', 'G1', 'F1', 'C1', '', '', '', 99, '', '')")
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            OnUi(Sub() main.REALSTOCK_MAGAM.PerformClick())
            Dim f = Child(Of I_REALSTOCK_MAGAM)(main)
            OnUi(Sub()
                     f.objdate.SDATE = New Date(2024, 3, 31)
                     f.btnBR1.PerformClick()
                 End Sub)
            Dim t = Sql("SELECT STD_DATE, FILENO, KG FROM MK_REAL_FAB")
            Assert.Equal(1, t.Rows.Count)
            ' STD_DATE is stored as yyyy/MM/dd, not in the yyyyMMdd form of the source table.
            Assert.Equal("2024/03/31", t.Rows(0)("STD_DATE"))
            Assert.Equal(20.0, CDbl(t.Rows(0)("KG")))
            Assert.Equal({"|마감이 완료되었습니다."}, Messages.Select(Function(m) m.Substring(m.IndexOf("|"c))).ToArray())
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    <Fact>
    Public Sub ComputerStockClosingRecordsTheYearUpToTheDateBeforeOrAfter()
        ' Up to 2024-02-29 the year holds IN 100 and OUT 30, so QTY is 70 and AMT is 1000 − 300 =
        ' 700. The 50 of 2024-03-01 is after the date, and the 7 of 2023-12-31 is in the year
        ' before.
        Sql("INSERT INTO T_ORDER_INOUT (JDATE, SB, KIND, FILENO, SEQ, GCODE, PRCCD, QTY, AMT) VALUES " &
            "('20240105', '1', 'IN', 'F1', '1', 'G1', 'P1', 100, 1000), ('20240210', '1', 'OUT', 'F1', '2', 'G1', 'P1', 30, 300), " &
            "('20240301', '1', 'IN', 'F1', '3', 'G1', 'P1', 50, 500), ('20231231', '1', 'IN', 'F1', '4', 'G1', 'P1', 7, 70)")
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            OnUi(Sub() main.COMPUTER_MAGAM.PerformClick())
            Dim f = Child(Of I_COMPUTER_MAGAM)(main)
            OnUi(Sub()
                     f.objdate.SDATE = New Date(2024, 2, 29)
                     f.btnBR1.PerformClick()         ' 수정 전 (index 1) is the default: VAR_F 3
                     ' Index 2 stores the second run as BEFORE_AFTER 4, next to the 3 of the
                     ' default run.
                     f.objMODIFY.SelectIndex = 2
                     f.btnBR1.PerformClick()
                 End Sub)
            Dim t = Sql("SELECT JDATE, BEFORE_AFTER, QTY, AMT FROM T_COMPUTER_STOCK ORDER BY BEFORE_AFTER")
            Assert.Equal(2, t.Rows.Count)
            Assert.Equal({"3", "4"}, t.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("BEFORE_AFTER"))).ToArray())
            Assert.Equal("20240229", t.Rows(0)("JDATE"))
            Assert.Equal(70.0, CDbl(t.Rows(0)("QTY")))
            Assert.Equal(700.0, CDbl(t.Rows(1)("AMT")))
            ' Two closings give one message each.
            Assert.Equal(2, Messages.Count)
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    <Fact>
    Public Sub PoIntakeSearchesAndEntersThroughTheEntryDialog()
        ' Only the two March receipts fall in the searched range. YD totals 100 + 50.5 = 150.5 and
        ' AMT totals 1000 + 500 = 1500 in the totals row. The PSEL 2 receipt shows as 샘플.
        Sql("INSERT INTO T_PO_IN (IDATE, SEQ, FCODE, PSEL, STNO, GCODE_SALES, DEGREE, SJCODE) VALUES " &
            "('20240305', '001', N'면 30수', '1', 'ST-1', 'C1', '1', '000000'), ('20240306', '001', N'폴리', '2', 'ST-2', 'C1', '1', '000000'), " &
            "('20240401', '001', N'면', '1', 'ST-3', 'C1', '1', '000000')")
        Sql("INSERT INTO T_PO_IN_F (IDATE, SEQ, PRCCD, YD, KG, AMT) VALUES ('20240305', '001', '', 100, 10, 1000), ('20240306', '001', '', 50.5, 5, 500)")
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            Dim f = SearchPoIntake(main, New Date(2024, 3, 1), New Date(2024, 3, 31))
            OnUi(Sub()
                     Dim s = f.vS1.ActiveSheet
                     Assert.Equal(3, s.RowCount)                         ' the totals row, then the two receipts of March
                     Assert.Equal("ST-1", s.Cells(1, 8).Text)
                     Assert.Equal("샘플", s.Cells(2, 2).Text)
                     Assert.Equal("폴리", s.Cells(2, 14).Text)
                     Assert.Equal(150.5, CDbl(s.Cells(0, 16).Value))
                     Assert.Equal(1500.0, CDbl(s.Cells(0, 18).Value))
                     f.objPSEL(1) = False                                ' 본작업 only
                     f.btnSearch.PerformClick()
                     Assert.Equal(2, f.vS1.ActiveSheet.RowCount)
                 End Sub)
            ' 입력: a new receipt of the day, with the fabric name and one quantity line
            WhenShown(Of I_PO_IN)(Sub(d)
                                      ' Row 0 of the entry grid takes the fabric name in column 0
                                      ' and the quantity in column 2.
                                      d.objIDATE.SDATE = New Date(2024, 3, 5)
                                      d.objGCODE_SALES.Code = "C1" : d.objGCODE_SALES.Data = "C1"
                                      d.objSTYLE.Data = "ST-1"
                                      M_SPREAD.setData(d.vS1, 0, 0, "면 30수", "", False)
                                      M_SPREAD.setData(d.vS1, 2, 0, 20, "", False)
                                      d.btnBR1.PerformClick()
                                  End Sub)
            ' 2024-03-05 already has SEQ 001, so the new receipt becomes 002.
            OnUi(Sub() f.tsbMain1.PerformButtonClick())
            Dim t = Sql("SELECT SEQ, DEGREE, STNO, FCODE FROM T_PO_IN WHERE IDATE = '20240305' ORDER BY SEQ")
            Assert.Equal(2, t.Rows.Count)
            Assert.Equal("002", t.Rows(1)("SEQ"))
            Assert.Equal("1", CStr(t.Rows(1)("DEGREE")))         ' same style, company and date: the degree of the day
            Assert.Equal("면 30수", t.Rows(1)("FCODE"))
            Assert.Equal(20.0, CDbl(Sql("SELECT YD FROM T_PO_IN_F WHERE IDATE = '20240305' AND SEQ = '002'").Rows(0)(0)))
            Assert.Contains(Messages, Function(m) m.EndsWith("|등록되었습니다."))
            OnUi(Sub() Assert.Equal(3, f.vS1.ActiveSheet.RowCount))     ' the list was searched again
            ' 변경: the row's key opens the receipt with its lines; a changed quantity is saved
            WhenShown(Of I_PO_IN)(Sub(d)
                                      Assert.Equal("ST-1", d.objSTYLE.Data)
                                      Assert.Equal("100", CStr(M_SPREAD.getData(d.vS1, 2, 0)))
                                      M_SPREAD.setData(d.vS1, 2, 0, 80, "", False)
                                      d.btnBR1.PerformClick()
                                  End Sub)
            OnUi(Sub()
                     ' Row 1 is the first receipt below the totals row, ST-1 with SEQ 001, and
                     ' tsbMain3 opens it for change.
                     f.vS1.ActiveSheet.SetActiveCell(1, 0)
                     f.tsbMain3.PerformButtonClick()
                 End Sub)
            Assert.Equal(80.0, CDbl(Sql("SELECT YD FROM T_PO_IN_F WHERE IDATE = '20240305' AND SEQ = '001'").Rows(0)(0)))
            ' No exception text in any message shows that neither dialog pass failed.
            Assert.DoesNotContain(Messages, Function(m) m.Contains("Exception"))
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    <Fact>
    Public Sub PoIntakeChangeKeepsBothProcessLinesTheCustomerAndTheDepartment()
        ' Customer 1001 has one department with two parts, so the part and team lists can be
        ' switched within D1.
        Sql("INSERT INTO CALDANOR7101 (K7101_GCODE, K7101_GNAME, K7101_SNAME, K7101_XCHK) VALUES ('1001', N'가나섬유', N'가나섬유', '1')")
        Sql("INSERT INTO DEPT_SUB_VIEW (CUST_CODE, DEPT_CODE, DEPT_NAME, PART_CODE, PART_NAME, TEAM_CODE, TEAM_NAME) VALUES " &
            "('1001', 'D1', N'편직사업부', 'P1', N'편직1부', 'T1', N'편직1팀'), ('1001', 'D1', N'편직사업부', 'P2', N'편직2부', 'T2', N'편직2팀')")
        Sql("INSERT INTO T_PO_IN (IDATE, SEQ, FCODE, GJCD, PSEL, AREA, POTCD, TEAM, STNO, GCODE_SALES, DEGREE, SJCODE) VALUES " &
            "('20261201', '001', N'싱글져지', 'K01', '1', 'D1', 'P1', 'T1', 'ST-100', '1001', '1', '000000')")
        ' The receipt has two process lines, and only the K01 line is edited. The K02 line must
        ' come back unchanged.
        Sql("INSERT INTO T_PO_IN_F (IDATE, SEQ, PRCCD, YD, KG, AMT) VALUES ('20261201', '001', 'K01', 100, 40, 1000), ('20261201', '001', 'K02', 100, 38, 500)")
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            Dim f = SearchPoIntake(main, New Date(2026, 12, 1), New Date(2026, 12, 31))
            ' 변경: the order opens with its department, part and team; the first line becomes 130/50/1600,
            ' the order a sample, and the part and team 편직2부/편직2팀
            Dim shown As String = Nothing
            WhenShown(Of I_PO_IN)(Sub(d)
                                      ' The opening values are captured before any change, so
                                      ' shown reflects what the dialog loaded.
                                      shown = d.objGCODE_SALES.Data & "/" & d.objDEPT.cboText.Text & "/" & d.objPART.cboText.Text & "/" & d.objTEAM.cboText.Text
                                      d.objPSEL.SelectIndex = 2
                                      ' The part is set before the team, because the team list
                                      ' follows the chosen part.
                                      d.objPART.cboText.SelectedValue = "P2"
                                      d.objTEAM.cboText.SelectedValue = "T2"
                                      M_SPREAD.setData(d.vS1, 2, 0, 130, "", False)
                                      M_SPREAD.setData(d.vS1, 3, 0, 50, "", False)
                                      M_SPREAD.setData(d.vS1, 4, 0, 1600, "", False)
                                      d.btnBR1.PerformClick()
                                  End Sub)
            OnUi(Sub()
                     f.vS1.ActiveSheet.SetActiveCell(1, 0)
                     f.tsbMain3.PerformButtonClick()
                 End Sub)
            Assert.Equal("가나섬유/편직사업부/편직1부/편직1팀", shown)
            Dim h = Sql("SELECT PSEL, GCODE_SALES, AREA, POTCD, TEAM FROM T_PO_IN WHERE IDATE = '20261201' AND SEQ = '001'").Rows(0)
            Assert.Equal({"2", "1001", "D1", "P2", "T2"}, h.ItemArray.Select(Function(v) CStr(v)).ToArray())
            Dim t = Sql("SELECT PRCCD, YD, KG, AMT FROM T_PO_IN_F WHERE IDATE = '20261201' AND SEQ = '001' ORDER BY PRCCD")
            Assert.Equal({"K01 130 50 1600", "K02 100 38 500"},
                         t.Rows.Cast(Of DataRow).Select(Function(r) String.Join(" ", r.ItemArray.Select(Function(v) CStr(v)))).ToArray())
            Assert.Empty(Messages)
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    <Fact>
    Public Sub PoIntakeStyleTypedWithABlankKeepsItsDegreeCount()
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            Dim f = SearchPoIntake(main, New Date(2024, 3, 1), New Date(2024, 3, 31))
            ' one style received on two days, the first time typed with a leading blank: degrees 1 and 2
            For Each entry In {Tuple.Create(5, " ST-9"), Tuple.Create(6, "ST-9")}
                ' The handler is registered anew in each pass, before the click that opens the
                ' dialog.
                WhenShown(Of I_PO_IN)(Sub(d)
                                          d.objIDATE.SDATE = New Date(2024, 3, entry.Item1)
                                          d.objGCODE_SALES.Code = "C1" : d.objGCODE_SALES.Data = "C1"
                                          d.objSTYLE.Data = entry.Item2
                                          M_SPREAD.setData(d.vS1, 0, 0, "면 30수", "", False)
                                          M_SPREAD.setData(d.vS1, 2, 0, 20, "", False)
                                          d.btnBR1.PerformClick()
                                      End Sub)
                OnUi(Sub() f.tsbMain1.PerformButtonClick())
            Next
            Dim t = Sql("SELECT STNO, DEGREE FROM T_PO_IN ORDER BY IDATE")
            Assert.Equal({"ST-9|1", "ST-9|2"}, t.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("STNO")) & "|" & CStr(r("DEGREE"))).ToArray())
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    <Fact>
    Public Sub RightsListAndMenuGroupPickedShowAtTheNextLogin()
        Sql("INSERT INTO TCFUSER (emp_code, password, emp_kname, team_code, GRPCD, use_ox, Grade, TEAM) VALUES ('u1', 'pw', N'홍길동', '01', '000', '0', '1', '01')")
        Sql("INSERT INTO T_COMPETENCE (SANO, ID, PW, GRPCD_MENU) VALUES ('u1', 'u1', 'pw', '000')")
        Sql("INSERT INTO CALDANOR7171 (K7171_KSEL, K7171_KCODE, K7171_KNAME) VALUES ('900', '000', N'전체 메뉴'), ('900', '010', N'영업')")
        Sql("INSERT INTO TCF011 (UPMUGU_CODE, BULRU_CODE, CLASS_CODE, CLASS_NAME) VALUES ('30', '46', '010', N'영업')")
        ' Group 010 marks M_PO_MANAGEMENT with XCHK 1 and REALSTOCK_MAGAM with XCHK 2, which the
        ' second login shows as available and hidden.
        Sql("INSERT INTO T_PGLIST (GRPCD_MENU, PRGTAG, SORT, XCHK) VALUES ('010', 'M_PO_MANAGEMENT', 605, '1'), ('010', 'REALSTOCK_MAGAM', 603, '2')")
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            OnUi(Sub() main.COMPETENCE_MANAGE.PerformClick())
            Dim f = Child(Of P_COMPETENCE)(main)
            OnUi(Sub()
                     f.objPERSON.Data = "홍길"
                     f.btnSearch.PerformClick()
                     Dim s = f.vS1.ActiveSheet
                     Assert.Equal("u1", s.Cells(0, 2).Text)
                     Assert.Equal("홍길동", s.Cells(0, 3).Text)
                     Assert.Equal("관리팀", s.Cells(0, 4).Text)
                     Assert.Equal("pw", s.Cells(0, 9).Text)             ' the grid shows the password
                     ' Change is raised by hand after each cell edit, as a user's edit would raise
                     ' it. Column 0 names the right, and column 1 names its expiry date.
                     s.Cells(0, 0).Value = "손익"
                     Raise(f.vS1, "OnChange", New ChangeEventArgs(0, 0))
                     s.Cells(0, 1).Value = "20991231"
                     Raise(f.vS1, "OnChange", New ChangeEventArgs(0, 1))
                 End Sub)
            Assert.Contains(Messages, Function(m) m.EndsWith("|권한이 없습니다."))     ' only USER0001 edits the rights
            ' The refused edit leaves G_PROFIT_LOSS at its empty value.
            Assert.Equal("", Sql("SELECT G_PROFIT_LOSS FROM T_COMPETENCE WHERE SANO = 'u1'").Rows(0)(0))
            WhenShown(Of H_CALDANOR7171)(Sub(h)
                                             ' Row 1 of the group list is 010 영업, the second of
                                             ' the two 900 groups.
                                             Descendants(h).OfType(Of FpSpread)().First().ActiveSheet.SetActiveCell(1, 0)
                                             h.btnBR1.PerformClick()
                                         End Sub)
            OnUi(Sub()
                     f.vS1.ActiveSheet.SetActiveCell(0, 13)
                     Raise(f.vS1, "OnButtonClicked", New EditorNotifyEventArgs(0, 13, Nothing))
                     Assert.Equal("영업", f.vS1.ActiveSheet.Cells(0, 14).Text)
                 End Sub)
            Assert.Contains(Messages, Function(m) m.EndsWith("|담당자의 그룹을 바꾸시겠습니까?"))
            Assert.Equal("010", Sql("SELECT GRPCD_MENU FROM T_COMPETENCE WHERE SANO = 'u1'").Rows(0)(0))
        Finally
            OnUi(Sub() main.Dispose())
        End Try
        OnUi(Sub()          ' the program started again
                 ' Closing both connections stands for a restart, so the next login opens them
                 ' again.
                 M_L_VAR.cn.Close()
                 M_L_VAR.cn2.Close()
             End Sub)
        Dim again = LoginTests.StartMain("u1", "pw")
        Try
            OnUi(Sub()
                     Assert.Equal("010", M_L_VAR.Pub.GRPCD_MENU)
                     ' REALSTOCK_MAGAM has XCHK 2 in group 010, so it is not available to u1.
                     Assert.False(again.REALSTOCK_MAGAM.Available)
                     Assert.True(again.M_PO_MANAGEMENT.Available)
                 End Sub)
        Finally
            OnUi(Sub() again.Dispose())
        End Try
    End Sub

    <Fact>
    Public Sub RightsEditedByTheRightsUserKeepTheOtherRights()
        Sql("INSERT INTO THU02 (TEAM_CODE, TEAM_NAME) VALUES ('02', N'영업팀')")
        ' r1's name is USER0001, the one account that may edit rights. u2 holds two rights with
        ' different expiry dates.
        Sql("INSERT INTO TCFUSER (emp_code, password, emp_kname, team_code, GRPCD, use_ox, Grade) VALUES ('r1', 'pw', 'USER0001', '01', '000', '0', '1'), " &
            "('u2', 'pw', N'김영업', '02', '000', '0', '1')")
        Sql("INSERT INTO T_COMPETENCE (SANO, ID, PW, G_DYES, G_PRODUCT) VALUES ('r1', 'r1', 'pw', '', ''), ('u2', 'u2', 'pw', '20250101', '20240101')")
        Dim main = LoginTests.StartMain("r1", "pw")
        Try
            OnUi(Sub() main.COMPETENCE_MANAGE.PerformClick())
            Dim f = Child(Of P_COMPETENCE)(main)
            OnUi(Sub()
                     ' Filtering by department 02 leaves u2 alone in the list.
                     f.objBUSEO.SelectedValue = "02"
                     f.btnSearch.PerformClick()
                     Dim s = f.vS1.ActiveSheet
                     Assert.Equal("u2", s.Cells(0, 2).Text)
                     Assert.Equal("", s.Cells(1, 2).Text)                ' the department's employee only
                     s.Cells(0, 0).Value = "생산"
                     Raise(f.vS1, "OnChange", New ChangeEventArgs(0, 0))
                     Assert.Equal("20240101", s.Cells(0, 1).Text)        ' the right's expiry date is shown
                     s.Cells(0, 1).Value = "20261231"
                     Raise(f.vS1, "OnChange", New ChangeEventArgs(0, 1))
                 End Sub)
            ' Only G_PRODUCT takes the new date; G_DYES keeps 20250101.
            Dim t = Sql("SELECT G_PRODUCT, G_DYES FROM T_COMPETENCE WHERE SANO = 'u2'")
            Assert.Equal("20261231", t.Rows(0)("G_PRODUCT"))
            Assert.Equal("20250101", t.Rows(0)("G_DYES"))
            Assert.Empty(Messages)
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    <Fact>
    Public Sub MenuListDrillsIntoALevelAndSavesTheTicks()
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            OnUi(Sub() main.PGLIST_MANAGE.PerformClick())
            Dim f = Child(Of P_PGLIST)(main)
            OnUi(Sub()
                     ' FindString finds the first group entry starting with "[000]".
                     f.objMGROUP.cboText.SelectedIndex = f.objMGROUP.cboText.FindString("[000]")
                     Dim s = f.vS1.ActiveSheet
                     Assert.Equal("NODE1_REPORT", s.Cells(0, 2).Text)
                     Assert.Equal("NODE1_MANAGE", s.Cells(1, 2).Text)
                     s.SetActiveCell(1, 1)
                     ' Double-clicking row 1 opens the level below NODE1_MANAGE.
                     Raise(f.vS1, "OnCellDoubleClick", New CellClickEventArgs(1, 1, MouseButtons.Left, 0, 0))
                     Assert.Equal("PROFIT_LOSS_MANAGE", s.Cells(0, 2).Text)      ' the items under 관리메뉴
                     Dim r = Enumerable.Range(0, s.RowCount).First(Function(i) s.Cells(i, 2).Text = "REALSTOCK_MAGAM")
                     ' Unticking REALSTOCK_MAGAM and saving stores XCHK 2 for it, while the
                     ' still-ticked M_PO_MANAGEMENT keeps 1.
                     s.Cells(r, 0).Value = False
                     f.objGRPSAVE.PerformClick()
                     ' The last row of a lower level is the back entry.
                     Dim back = s.RowCount - 1
                     Assert.Equal("뒤로 가기", s.Cells(back, 1).Text)
                     s.SetActiveCell(back, 1)
                     Raise(f.vS1, "OnCellDoubleClick", New CellClickEventArgs(back, 1, MouseButtons.Left, 0, 0))
                     Assert.Equal("NODE1_REPORT", s.Cells(0, 2).Text)    ' back at the top level
                 End Sub)
            Assert.Equal("2", Sql("SELECT XCHK FROM T_PGLIST WHERE GRPCD_MENU = '000' AND PRGTAG = 'REALSTOCK_MAGAM'").Rows(0)(0))
            Assert.Equal("1", Sql("SELECT XCHK FROM T_PGLIST WHERE GRPCD_MENU = '000' AND PRGTAG = 'M_PO_MANAGEMENT'").Rows(0)(0))
        Finally
            OnUi(Sub() main.Dispose())
        End Try
        OnUi(Sub()          ' the program started again
                 M_L_VAR.cn.Close()
                 M_L_VAR.cn2.Close()
             End Sub)
        Dim again = LoginTests.StartMain("admin", "admin")
        Try
            OnUi(Sub()
                     ' After a fresh login the unticked item is hidden from admin's menu.
                     Assert.False(again.REALSTOCK_MAGAM.Available)
                     Assert.True(again.M_PO_MANAGEMENT.Available)
                 End Sub)
        Finally
            OnUi(Sub() again.Dispose())
        End Try
    End Sub

    <Fact>
    Public Sub MenuItemWithoutItemsUnderItKeepsTheTopLevelList()
        Sql("INSERT INTO T_PGLIST_RPT_BASIC (PRGTAG, PRGNAME, PRGNODE, SORT) VALUES ('NODE1_EMPTY', N'빈 메뉴', '1', 700)")
        Sql("INSERT INTO T_PGLIST (GRPCD_MENU, PRGTAG, PRGNODE, SORT, XCHK) VALUES ('000', 'NODE1_EMPTY', '1', 700, '1')")
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            OnUi(Sub() main.PGLIST_MANAGE.PerformClick())
            Dim f = Child(Of P_PGLIST)(main)
            OnUi(Sub()
                     f.objMGROUP.cboText.SelectedIndex = f.objMGROUP.cboText.FindString("[000]")
                     Dim s = f.vS1.ActiveSheet
                     ' Row 2 is NODE1_EMPTY, which has nothing under it, so the double-click
                     ' leaves the top-level list as it was.
                     s.SetActiveCell(2, 1)
                     Raise(f.vS1, "OnCellDoubleClick", New CellClickEventArgs(2, 1, MouseButtons.Left, 0, 0))
                     Assert.Equal({"NODE1_REPORT", "NODE1_MANAGE", "NODE1_EMPTY"}, Enumerable.Range(0, s.RowCount).Select(Function(i) s.Cells(i, 2).Text).ToArray())
                 End Sub)
            Assert.Equal(1, Messages.Count)         ' 조회된 자료가 없습니다.
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub
End Class
