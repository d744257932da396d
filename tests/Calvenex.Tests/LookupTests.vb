' The lookup dialogs behind the filter fields, opened through M_L_CODE from the
' windows as the program joins them; each search lists the matching rows, the pick goes back to the field.
Imports Calvenex
Imports FarPoint.Win.Spread

Public Class LookupTests

    Public Sub New()
        FreshDatabase()
    End Sub

    ''' <summary>
    ''' The menu click opens the window as an MDI child. The last child of type T is taken because
    ''' an earlier window of the same type may still be open.
    ''' </summary>
    Private Shared Function Open(Of T As Form)(main As F_MAIN, item As Func(Of F_MAIN, ToolStripItem)) As T
        Return OnUi(Function()
                        item(main).PerformClick()
                        Dim f = main.MdiChildren.OfType(Of T)().Last()
                        Messages.Clear()     ' what the window's own load said is its own business; the lookups must say nothing
                        Return f
                    End Function)
    End Function

    ''' <summary>Clicks a field's title button, showing the condition panel first when the grid took the focus (the user's Ctrl+A).</summary>
    Friend Shared Sub Title(f As B_PFP1, field As TextSelect)
        ' Button.PerformClick raises nothing on a hidden button, and btnTitle sits on grpCond, so
        ' the panel is shown first.
        If Not f.grpCond.Visible Then f.btnCond.PerformClick()
        field.btnTitle.PerformClick()
    End Sub

    ''' <summary>The rows of a dialog's list, two columns (from col) joined by "|".</summary>
    Private Shared Function Rows(f As Form, Optional col As Integer = 0) As String
        ' Finds the list grid vS1 anywhere in the dialog and joins cells col and col+1 of each
        ' row. A row whose two cells are both empty gives "|" and is dropped, so an empty list
        ' yields "". Example: cells 0012 and 가나상사 give "0012|가나상사".
        Dim s = CType(f.Controls.Find("vS1", True)(0), FpSpread).ActiveSheet
        Return String.Join(",", Enumerable.Range(0, s.RowCount).Select(Function(r) s.Cells(r, col).Text & "|" & s.Cells(r, col + 1).Text).Where(Function(x) x <> "|"))
    End Function

    ''' <summary>Searches the dialog for the text, as the user does in its search box.</summary>
    Private Shared Sub Search(f As B_HELP2, text As String)
        f.objSearch.Data = text
        f.btnSearch.PerformClick()
    End Sub

    ''' <summary>Picks an initial in the dialog's letter list (ALL, 가 to 하, A to Z).</summary>
    Private Shared Sub Letter(f As Form, row As Integer)
        ' Moving the active cell of vS2 is how the letter is chosen; the Search that follows
        ' applies it.
        CType(f.Controls.Find("vS2", True)(0), FpSpread).ActiveSheet.SetActiveCell(row, 0)
    End Sub

    ''' <summary>Double-clicks a row of the dialog's list, as the user picks it.</summary>
    Friend Shared Sub DoubleClick(f As Form, row As Integer, Optional col As Integer = 0)
        ' OnCellDoubleClick is protected, so reflection calls it to raise CellDoubleClick as a
        ' mouse would. The active cell is set first, so handlers that read the active row see the
        ' same row as the event.
        Dim vS1 = CType(f.Controls.Find("vS1", True)(0), FpSpread)
        vS1.ActiveSheet.SetActiveCell(row, col)
        ' GetMethod returns Nothing if the name does not match, and the Invoke would then throw
        ' NullReferenceException.
        GetType(FpSpread).GetMethod("OnCellDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance) _
            .Invoke(vS1, {New CellClickEventArgs(row, col, MouseButtons.Left, 0, 0)})
    End Sub

    ''' <summary>Presses Space on a row of the dialog's list (on its name cell), as the user ticks or unticks it.</summary>
    Private Shared Sub PressSpace(f As Form, row As Integer)
        ' Column 1 is made active because the dialog's Space handling is meant for the name cell,
        ' as a user would press it there.
        Dim vS1 = CType(f.Controls.Find("vS1", True)(0), FpSpread)
        vS1.ActiveSheet.SetActiveCell(row, 1)
        ' OnKeyDown is protected; invoking it runs the grid's own key handling together with the
        ' dialog's KeyDown handlers.
        GetType(FpSpread).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance) _
            .Invoke(vS1, {New KeyEventArgs(Keys.Space)})
    End Sub

    <Fact>
    Public Sub CustomerPickFillsTheFieldAndTheDepartmentPartTeamLists()
        ' The list shows SNAME, but the search 무역 matches 다라무역 주식회사 and ABC 무역 by their full
        ' names. 가나상사 주식회사 drops out, which leaves two rows, and row 1 of those is ABC, code 0056.
        Sql("INSERT INTO TSL15 (CODE, KNAME, SNAME) VALUES ('0012', N'가나상사 주식회사', N'가나상사'), ('0034', N'다라무역 주식회사', N'다라무역'), ('0056', N'ABC 무역', N'ABC')")
        ' Department rows exist only for 0034 and 0012, so picking ABC leaves objDEPT without a
        ' list.
        Sql("INSERT INTO DEPT_SUB_VIEW (CUST_CODE, DEPT_CODE, DEPT_NAME, PART_CODE, PART_NAME, TEAM_CODE, TEAM_NAME) VALUES " &
            "('0034', 'D1', N'편직사업부', 'P1', N'편직1부', 'T1', N'편직1팀'), ('0034', 'D1', N'편직사업부', 'P1', N'편직1부', 'T2', N'편직2팀'), " &
            "('0034', 'D1', N'편직사업부', 'P2', N'편직2부', 'T3', N'편직3팀'), ('0034', 'D2', N'염색사업부', 'P3', N'염색1부', 'T4', N'염색1팀'), " &
            "('0012', 'D3', N'가공사업부', 'P4', N'가공1부', 'T5', N'가공1팀')")
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            Dim f = Open(Of P_RPT_PO)(main, Function(m) m.NODE5_RPTNO_0001_KNIT_GCODE_SALES)
            Dim listed As New List(Of String)
            ' The handler is registered before Title clicks the button, because the dialog opens
            ' during that click.
            WhenShown(Of H_CUSTOMER)(Sub(h)
                                         listed.Add(Rows(h))          ' first listing: all, by code
                                         Search(h, "무역")
                                         listed.Add(Rows(h))
                                         DoubleClick(h, 1)
                                     End Sub)
            OnUi(Sub() Title(f, f.objGCODE_SALES))
            Assert.Equal({"0012|가나상사,0034|다라무역,0056|ABC", "0034|다라무역,0056|ABC"}, listed)
            OnUi(Sub()
                     Assert.Equal("ABC", f.objGCODE_SALES.Data)
                     Assert.Equal("0056", f.objGCODE_SALES.Code)
                     Assert.Null(f.objDEPT.cboText.DataSource)     ' no departments for this customer
                 End Sub)

            ' The search 다라 leaves one row, so row 0 is 다라무역, code 0034.
            WhenShown(Of H_CUSTOMER)(Sub(h)
                                         Search(h, "다라")
                                         DoubleClick(h, 0)
                                     End Sub)
            OnUi(Sub() Title(f, f.objGCODE_SALES))
            Dim lists = OnUi(Function()
                                 ' names reads each item's DisplayMember column from the
                                 ' DataRowView items bound to the combo.
                                 Dim names = Function(c As ComboSelect) String.Join(",", c.cboText.Items.Cast(Of DataRowView)().Select(Function(v) v(c.cboText.DisplayMember).ToString()))
                                 Dim r As New List(Of String) From {f.objGCODE_SALES.Code, names(f.objDEPT)}
                                 ' Trace for 0034: the departments are the "all" item plus D1 and
                                 ' D2. Index 1 (편직사업부) lists parts P1 and P2, and index 1 of the
                                 ' parts (편직1부) lists teams T1 and T2. Going back to index 0
                                 ' unbinds the part list.
                                 f.objDEPT.cboText.SelectedIndex = 1
                                 r.Add(names(f.objPART))
                                 f.objPART.cboText.SelectedIndex = 1
                                 r.Add(names(f.objTEAM))
                                 f.objDEPT.cboText.SelectedIndex = 0
                                 r.Add(If(f.objPART.cboText.DataSource Is Nothing, "cleared", "kept"))
                                 Return r
                             End Function)
            Assert.Equal({"0034", "사업부 전체,편직사업부,염색사업부", "부서 전체,편직1부,편직2부", "팀 전체,편직1팀,편직2팀", "cleared"}, lists)

            ' Enter: a typed name or number that is one active customer fills the code without the dialog;
            ' a name that matches none opens it (here cancelled, the field keeps the text)
            Sql("INSERT INTO CALDANOR7101 (K7101_GCODE, K7101_GNAME, K7101_XCHK) VALUES ('000777', N'한빛섬유', '1'), ('000778', N'옛섬유', '2')")
            Dim opened As Integer
            ' opened counts the dialog shows; btnBR2 closes the dialog without a pick.
            WhenShown(Of H_CUSTOMER)(Sub(h)
                                         opened += 1
                                         h.btnBR2.PerformClick()
                                     End Sub)
            Dim typed = OnUi(Function()
                                 Dim r As New List(Of String)
                                 f.objGCODE_SALES.Data = "한빛섬유"
                                 ' Trace: 한빛섬유 is one row, so the result is True and Code becomes
                                 ' 000777. 777 is matched as the number of 000777, so the result
                                 ' is True and Data becomes the name. 옛섬유 opens the cancelled
                                 ' dialog, so the result is False and the text stays.
                                 r.Add(M_L_CODE.OBJ_GCODE(f.objGCODE_SALES, Keys.Enter).ToString() & " " & f.objGCODE_SALES.Code)
                                 f.objGCODE_SALES.Data = "777"
                                 r.Add(M_L_CODE.OBJ_GCODE(f.objGCODE_SALES, Keys.Enter).ToString() & " " & f.objGCODE_SALES.Data)
                                 f.objGCODE_SALES.Data = "옛섬유"
                                 r.Add(M_L_CODE.OBJ_GCODE(f.objGCODE_SALES, Keys.Enter).ToString() & " " & f.objGCODE_SALES.Data)
                                 Return r
                             End Function)
            Assert.Equal({"True 000777", "True 한빛섬유", "False 옛섬유"}, typed)
            ' One opening in all shows that the first two lookups filled the field without the
            ' dialog.
            Assert.Equal(1, opened)
            Assert.Empty(Messages)
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    <Fact>
    Public Sub StyleAndPersonDialogsFilterByTextAndInitialLetter()
        ' S100 comes from a PO and from a sample, so it is listed twice with its source in
        ' brackets. T200 does not start with S and is filtered out by the letter.
        Sql("INSERT INTO MK_JSTYLE (PO_NO, STYLE_NO) VALUES ('PO1', 'S100'), ('PO2', 'T200'), ('PO3', 'S300')")
        Sql("INSERT INTO SMP_MAIN (SMP_NO, STYLE_NO) VALUES ('SM1', 'S100')")
        ' e3 has use_ox 1 and is left out of the person list. 관리자 is the seeded admin.
        Sql("INSERT INTO TCFUSER (emp_code, password, emp_kname, team_code, use_ox) VALUES ('e1', 'x', N'김영업', '01', '0'), ('e2', 'x', N'박생산', '01', '0'), ('e3', 'x', N'김퇴사', '01', '1'), ('e4', 'x', N'한생산', '01', '0')")
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            Dim f = Open(Of P_RPT_PRODOUT_STOCK3)(main, Function(m) m.RPTNO_0122)
            Dim listed As New List(Of String)
            WhenShown(Of H_STYLE)(Sub(h)
                                      listed.Add(Rows(h))                 ' opens empty until a search
                                      ' Letter S with an empty search gives S100 (PO1), S100 (SM1)
                                      ' and S300 (PO3). The search PO3 then leaves one row, which
                                      ' btnBR1 returns.
                                      Letter(h, 33)  ' the letter S
                                      Search(h, "")
                                      listed.Add(Rows(h))
                                      Search(h, "PO3")
                                      listed.Add(Rows(h))
                                      h.btnBR1.PerformClick()
                                  End Sub)
            OnUi(Sub() Title(f, f.objSTYLE))
            Assert.Equal({"", "S100^(PO1)|,S100^(SM1)|,S300^(PO3)|", "S300^(PO3)|"}, listed)
            Assert.Equal("S300^(PO3)", OnUi(Function() f.objSTYLE.Data))

            WhenShown(Of H_SANO)(Sub(h)
                                     listed.Add(Rows(h))
                                     Letter(h, 14)  ' the last initial 하 ends at "A": open upwards
                                     Search(h, "")
                                     listed.Add(Rows(h))
                                     ' 가 up to 나 keeps 관리자 and 김영업, whose first syllables sort
                                     ' before 나, and drops 박생산 and 한생산. Row 1 is 김영업, code e1.
                                     Letter(h, 1)   ' the letter 가: 가 up to 나
                                     Search(h, "")
                                     listed.Add(Rows(h))
                                     DoubleClick(h, 1)
                                 End Sub)
            OnUi(Sub() Title(f, f.objPERSON))
            ' Skip(3) passes over the three listings of the style dialog.
            Assert.Equal({"관리자|,김영업|,박생산|,한생산|", "한생산|", "관리자|,김영업|"}, listed.Skip(3))
            OnUi(Sub()
                     Assert.Equal("김영업", f.objPERSON.Data)
                     Assert.Equal("e1", f.objPERSON.Code)
                 End Sub)
            Assert.Empty(Messages)

            ' 검색 with a style but no PO: OBJ_STYLE2 opens the dialog on that style's POs
            WhenShown(Of H_STYLE)(Sub(h)
                                      listed.Add(Rows(h))
                                      ' S100 has a PO and a sample, so the dialog lists both. Row
                                      ' 1 is the sample, SM1.
                                      DoubleClick(h, 1)
                                  End Sub)
            OnUi(Sub()
                     f.objSTYLE.Data = "S100"
                     f.btnSearch.PerformClick()
                 End Sub)
            Assert.Equal("S100^(PO1)|,S100^(SM1)|", listed.Last())
            Assert.Equal("S100^(SM1)", OnUi(Function() f.objSTYLE.Data))
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    <Fact>
    Public Sub BuyerAndFabricDialogsHandTheCodeBack()
        ' The buyers are listed by name. Letter N leaves NEW BALANCE and NIKE, and BAL leaves NEW
        ' BALANCE alone, so row 0 gives B03.
        Sql("INSERT INTO MK_BUYER (BUY_CODE, BUY_NAME) VALUES ('B01', 'NIKE'), ('B02', 'ADIDAS'), ('B03', 'NEW BALANCE')")
        Sql("INSERT INTO CALDANOR7111 (K7111_FCODE, K7111_FNAME) VALUES ('000101', 'COTTON JERSEY'), ('000102', 'POLY FLEECE'), ('000103', 'COTTON RIB')")
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            Dim f = Open(Of P_PO_IN)(main, Function(m) m.M_PO_MANAGEMENT)
            Dim listed As New List(Of String)
            WhenShown(Of H_BUYER)(Sub(h)
                                      listed.Add(Rows(h))
                                      Letter(h, 28)   ' the letter N: N up to O
                                      Search(h, "")
                                      listed.Add(Rows(h))
                                      Search(h, "BAL")
                                      DoubleClick(h, 0)
                                  End Sub)
            OnUi(Sub() Title(f, f.objBUYER))
            Assert.Equal({"ADIDAS|,NEW BALANCE|,NIKE|", "NEW BALANCE|,NIKE|"}, listed)
            OnUi(Sub()
                     Assert.Equal("NEW BALANCE", f.objBUYER.Data)
                     Assert.Equal("B03", f.objBUYER.Code)
                 End Sub)

            WhenShown(Of H_FABRIC)(Sub(h)
                                       listed.Add(Rows(h))
                                       ' COTTON matches 000101 and 000103 but not POLY FLEECE, and
                                       ' row 1 of the result is COTTON RIB.
                                       Search(h, "COTTON")
                                       listed.Add(Rows(h))
                                       DoubleClick(h, 1)
                                   End Sub)
            OnUi(Sub()
                     f.objFCODE.Visible = True     ' the process-column toggle shows the fabric field
                     Title(f, f.objFCODE)
                 End Sub)
            Assert.Equal({"", "000101|COTTON JERSEY,000103|COTTON RIB"}, listed.Skip(2))     ' opens empty until a search
            OnUi(Sub()
                     Assert.Equal("COTTON RIB", f.objFCODE.Data)
                     Assert.Equal("000103", f.objFCODE.Code)
                     ' Enter: a typed fabric name or number that is one fabric fills the field without the dialog
                     f.objFCODE.Data = "POLY FLEECE"
                     ' POLY FLEECE is one fabric by name, so the code becomes 000102. 101 is then
                     ' matched as the number of 000101, which brings back its name.
                     Assert.True(M_L_CODE.OBJ_FCODE(f.objFCODE, Keys.Enter))
                     Assert.Equal("000102", f.objFCODE.Code)
                     f.objFCODE.Data = "101"
                     Assert.True(M_L_CODE.OBJ_FCODE(f.objFCODE, Keys.Enter))
                     Assert.Equal("COTTON JERSEY|000101", f.objFCODE.Data & "|" & f.objFCODE.Code)
                 End Sub)
            Assert.Empty(Messages)
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    <Fact>
    Public Sub MenuGroupPickerSetsTheEmployeesGroup()
        ' Only the K7171_KSEL 900 rows are menu groups, so the 009 row 편직 never appears. The
        ' search 생산 leaves 002, which is row 0.
        Sql("INSERT INTO CALDANOR7171 (K7171_KSEL, K7171_KCODE, K7171_KNAME) VALUES ('900', '001', N'영업그룹'), ('900', '002', N'생산그룹'), ('009', '003', N'편직')")
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            Dim f = Open(Of P_COMPETENCE)(main, Function(m) m.COMPETENCE_MANAGE)
            Dim listed As New List(Of String)
            WhenShown(Of H_CALDANOR7171)(Sub(h)
                                             listed.Add(Rows(h))
                                             Search(h, "생산")
                                             listed.Add(Rows(h))
                                             DoubleClick(h, 0)
                                         End Sub)
            OnUi(Sub()
                     f.vS1.ActiveSheet.SetActiveCell(0, 13)     ' GRPCD_SEL of the admin row
                     ' OnButtonClicked is protected; invoking it raises ButtonClicked for the
                     ' button cell at row 0, column 13, as a click would.
                     GetType(FpSpread).GetMethod("OnButtonClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance) _
                         .Invoke(f.vS1, {New EditorNotifyEventArgs(0, 13, Nothing)})
                 End Sub)
            Assert.Equal({"001|영업그룹,002|생산그룹", "002|생산그룹"}, listed)
            OnUi(Sub()
                     ' The picked name goes to column 14's text and its code to the tag. The same
                     ' pick is already stored in T_COMPETENCE when the next Sql reads it.
                     Assert.Equal("생산그룹", f.vS1.ActiveSheet.Cells(0, 14).Text)
                     Assert.Equal("002", f.vS1.ActiveSheet.Cells(0, 14).Tag)
                 End Sub)
            Assert.Equal("002", Sql("SELECT GRPCD_MENU FROM T_COMPETENCE WHERE SANO = 'admin'").Rows(0)(0))
            ' The title before "|" is cut off, so only the confirmation text is compared.
            Assert.Equal({"|담당자의 그룹을 바꾸시겠습니까?"}, Messages.Select(Function(m) m.Substring(m.IndexOf("|"))))
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    <Fact>
    Public Sub DepartmentPickerOfTheProfitReportFillsTheField()
        ' Only the K4471_SEL 01 rows are listed. The search 염색 leaves code 20, and btnBR1 returns
        ' it.
        Sql("INSERT INTO CALDANOR4471 (K4471_SEL, K4471_CODE, K4471_NAME) VALUES ('01', '10', N'편직부'), ('01', '20', N'염색부'), ('02', '30', N'기타')")
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            Dim f = Open(Of P_RPT_PROFIT_LOSS)(main, Function(m) m.NODE4_RPTNO_0249)
            Dim listed As New List(Of String)
            WhenShown(Of H_CALDANOR4471)(Sub(h)
                                             listed.Add(Rows(h))
                                             Search(h, "염색")
                                             listed.Add(Rows(h))
                                             h.btnBR1.PerformClick()
                                         End Sub)
            ' the field is hidden in the designer: its title button is clicked as the control raises it
            OnUi(Sub() GetType(Button).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.objPOTCD.btnTitle, {EventArgs.Empty}))
            Assert.Equal({"10|편직부,20|염색부", "20|염색부"}, listed)
            OnUi(Sub()
                     Assert.Equal("염색부", f.objPOTCD.Data)
                     Assert.Equal("20", f.objPOTCD.Code)
                 End Sub)
            Assert.Empty(Messages)
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    <Fact>
    Public Sub ProcessDialogReturnsTheTickedProcesses()
        ' Only the KSEL 009 rows are processes, so 편직그룹 is not listed. Rows(h, 1) reads columns 1
        ' and 2 because column 0 holds the tick.
        Sql("INSERT INTO CALDANOR7171 (K7171_KSEL, K7171_KCODE, K7171_KNAME, K7171_PROCESS) VALUES ('009', '01', N'편직', 'KNIT'), ('009', '02', N'염색', 'DYE'), ('009', '03', N'가공', 'FINISH'), ('900', '04', N'편직그룹', 'GROUP')")
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            Dim f = Open(Of P_RPT_SALES_BUYING)(main, Function(m) m.NODE5_RPTNO_0390_KNIT_BUYER)
            Dim listed As New List(Of String)
            WhenShown(Of H_PROCESSING_M)(Sub(h)
                                             listed.Add(Rows(h, 1))
                                             DoubleClick(h, 0)         ' tick 편직
                                             Search(h, "염")
                                             listed.Add(Rows(h, 1))
                                             DoubleClick(h, 0)         ' tick 염색
                                             h.btnBR1.PerformClick()
                                         End Sub)
            OnUi(Sub() Title(f, f.objPROCESSING))
            ' The tick on 편직 survives the search for 염, so both codes come back as KNIT,DYE.
            Assert.Equal({"KNIT|편직,DYE|염색,FINISH|가공", "DYE|염색"}, listed)
            Assert.Equal("KNIT,DYE", OnUi(Function() f.objPROCESSING.Data))
            Assert.Empty(Messages)
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    <Fact>
    Public Sub ProcessDialogReturnsTheProcessesTickedWithSpace()
        Sql("INSERT INTO CALDANOR7171 (K7171_KSEL, K7171_KCODE, K7171_KNAME, K7171_PROCESS) VALUES ('009', '01', N'편직', 'KNIT'), ('009', '02', N'염색', 'DYE'), ('009', '03', N'가공', 'FINISH')")
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            Dim f = Open(Of P_RPT_SALES_BUYING)(main, Function(m) m.NODE5_RPTNO_0390_KNIT_BUYER)
            WhenShown(Of H_PROCESSING_M)(Sub(h)
                                             ' Trace: Space ticks 편직, the double-click ticks 염색,
                                             ' Space unticks 염색, and Space ticks 가공. That leaves
                                             ' KNIT and FINISH.
                                             PressSpace(h, 0)          ' tick 편직
                                             DoubleClick(h, 1)         ' tick 염색
                                             PressSpace(h, 1)          ' and untick it
                                             PressSpace(h, 2)          ' tick 가공
                                             h.btnBR1.PerformClick()
                                         End Sub)
            OnUi(Sub() Title(f, f.objPROCESSING))
            Assert.Equal("KNIT,FINISH", OnUi(Function() f.objPROCESSING.Data))
            Assert.Empty(Messages)
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

End Class
