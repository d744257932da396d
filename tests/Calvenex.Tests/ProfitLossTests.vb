' Profit and loss management (관리메뉴 › 손익 관리), P_PROFIT_LOSS and the dialogs it opens.
Imports Calvenex

''' <summary>
''' Each test drives the P_PROFIT_LOSS window through F_MAIN's menu and the dialogs it opens, then
''' checks the grid cells, the database rows and Messages, whose entries are compared as
''' "caption|text" strings.
''' </summary>
Public Class ProfitLossTests

    ''' <summary>
    ''' Shared, so it is computed once when the class is first used; a run that crosses a month end
    ''' keeps the earlier month.
    ''' </summary>
    Private Shared ReadOnly ThisMonth As String = Now.ToString("yyyy-MM")   ' still modifiable
    ''' <summary>
    ''' SeedProfitLoss stores this as JDATE "202403"; ChangeOfAnOldMonthNeedsTheRight relies on this
    ''' month being refused for change.
    ''' </summary>
    Private Const OldMonth As String = "2024-03"                             ' past the modifiable period

    ''' <summary>
    ''' xUnit builds a new instance for each Fact, so every test starts from FreshDatabase and no
    ''' seeded row leaks between tests.
    ''' </summary>
    Public Sub New()
        FreshDatabase()
    End Sub

    Private Shared Sub SeedProfitLoss(month As String, psel As String, sales As Double, buy As Double, stock As Double, indirect As Double, support As Double)
        Sql("INSERT INTO T_PROFIT_LOSS (GUBUN, JDATE, PSEL, SALES_AMT, BUY_AMT, STOCK_INDECREASE_AMT, INDIRECT_SALARY_AMT, SUPPORT_ETC_AMT) VALUES ('1', @p0, @p1, @p2, @p3, @p4, @p5, @p6)",
            month.Replace("-", ""), psel, sales, buy, stock, indirect, support)
    End Sub

    ''' <summary>Opens 손익 관리 through the menu item and returns the window.</summary>
    Private Shared Function OpenWindow(main As F_MAIN) As P_PROFIT_LOSS
        ' Single() throws if the menu click yields no P_PROFIT_LOSS child or more than one, so
        ' each test opens the window once per main form.
        Return OnUi(Function()
                        main.PROFIT_LOSS_MANAGE.PerformClick()
                        Return main.MdiChildren.OfType(Of P_PROFIT_LOSS)().Single()
                    End Function)
    End Function

    ''' <summary>
    ''' The month and PSEL are set before the search click so that the search reads them; "" as PSEL
    ''' lists every work kind (3 rows against 2 for "2" in the first test).
    ''' </summary>
    Private Shared Sub Search(p As P_PROFIT_LOSS, month As String, psel As String)
        OnUi(Sub()
                 p.objYEAR.cboText.Text = month
                 p.OBJPSEL.SelectedValue = psel
                 p.btnSearch.PerformClick()
             End Sub)
    End Sub

    ''' <summary>
    ''' Returns the raw cell Value, not its text, so callers convert it with CDbl or compare it as a
    ''' string.
    ''' </summary>
    Private Shared Function Cell(p As P_PROFIT_LOSS, r As Integer, c As Integer) As Object
        Return OnUi(Function() p.vS1.ActiveSheet.Cells(r, c).Value)
    End Function

    <Fact>
    Public Sub SearchShowsTheMonthWithTotalsAndProfitLines()
        ' Two March rows plus an April row: the April row must not appear, which the RowCount of 3
        ' (totals line plus two rows) shows.
        SeedProfitLoss(OldMonth, "1", 1000, 300, 50, 100, 20)
        SeedProfitLoss(OldMonth, "2", 500, 200, 0, 10, 5)
        SeedProfitLoss("2024-04", "1", 9999, 0, 0, 0, 0)
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            Dim p = OpenWindow(main)
            Search(p, OldMonth, "")
            OnUi(Sub() Assert.Equal(3, p.vS1.ActiveSheet.RowCount))
            ' Row 0 is the totals line, and the PSEL rows follow from row 1.
            Assert.Equal("합 계 ", Cell(p, 0, 0))
            Assert.Equal(1500.0, CDbl(Cell(p, 0, 3)))           ' SALES_AMT total
            Assert.Equal(750.0, CDbl(Cell(p, 1, 15)))           ' PROFIT_LOSS_1 = 1000 - 300 + 50
            Assert.Equal(650.0, CDbl(Cell(p, 1, 22)))           ' PROFIT_LOSS_2 = 750 - 100
            Assert.Equal(630.0, CDbl(Cell(p, 1, 29)))           ' PROFIT_LOSS_3 = 650 - 20
            ' The PSEL 2 row gives 500 - 200 + 0 = 300, then 300 - 10 = 290, then 290 - 5 = 285,
            ' so the totals line holds 630 + 285 = 915.
            Assert.Equal(630.0 + 285.0, CDbl(Cell(p, 0, 29)))   ' totals line of PROFIT_LOSS_3
            ' With PSEL "2" only the totals line and the 샘플 row remain, and the totals line holds
            ' that row's 500 alone.
            Search(p, OldMonth, "2")                            ' 샘플 only
            OnUi(Sub() Assert.Equal(2, p.vS1.ActiveSheet.RowCount))
            Assert.Equal("샘플", Cell(p, 1, 1))
            Assert.Equal(500.0, CDbl(Cell(p, 0, 3)))
            Assert.Empty(Messages)
        Finally
            ' Disposed on the UI thread inside Finally, so the main form is closed even when an
            ' assertion fails.
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    <Fact>
    Public Sub EnteredFiguresShowThenChangeAndDelete()
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            Dim p = OpenWindow(main)
            Search(p, ThisMonth, "")
            ' The empty month's search adds the no-data message, as the last expected message
            ' shows after the delete; clearing here keeps only the messages of the steps below.
            Messages.Clear()
            ' The handler is registered before the click that opens the dialog; it fills the
            ' month, PSEL and two amounts, saves with btnBR1, and closes the dialog only if the
            ' save left it open.
            WhenShown(Of I_PROFIT_LOSS)(Sub(f)
                                            f.objYEAR.cboText.Text = ThisMonth
                                            f.OBJPSEL.SelectedValue = "1"
                                            f.vS1.ActiveSheet.Cells(0, 0).Value = 1000      ' SALES_AMT
                                            f.vS1.ActiveSheet.Cells(0, 3).Value = 300       ' BUY_AMT
                                            f.btnBR1.PerformClick()
                                            If f.Visible Then f.Close()
                                        End Sub)
            ' Row 1 column 15 after the save: 1000 - 300 + 0 = 700.
            OnUi(Sub() p.tsbMain1.PerformButtonClick())                 ' 입력
            Assert.Equal(700.0, CDbl(Cell(p, 1, 15)))

            ' Opened through 변경, the dialog must load the saved 1000 before it is overwritten with
            ' 2000.
            WhenShown(Of I_PROFIT_LOSS)(Sub(f)
                                            Assert.Equal(1000.0, CDbl(f.vS1.ActiveSheet.Cells(0, 0).Value))
                                            f.vS1.ActiveSheet.Cells(0, 0).Value = 2000
                                            f.btnBR1.PerformClick()
                                            If f.Visible Then f.Close()
                                        End Sub)
            OnUi(Sub()
                     ' The active cell picks the data row (row 1, below the totals line) that 변경
                     ' opens.
                     p.vS1.ActiveSheet.SetActiveCell(1, 3)
                     p.tsbMain3.PerformButtonClick()                    ' 변경
                 End Sub)
            ' 2000 - 300 = 1700, and the next line checks that the table holds 2000 as well.
            Assert.Equal(1700.0, CDbl(Cell(p, 1, 15)))
            Assert.Equal("2000", Sql("SELECT SALES_AMT FROM T_PROFIT_LOSS").Rows(0)(0).ToString())

            WhenShown(Of I_PROFIT_LOSS)(Sub(f)
                                            ' btnBL1 deletes; the expected messages show a
                                            ' confirmation followed by a deletion notice, then the
                                            ' refreshed empty month's no-data message.
                                            f.btnBL1.PerformClick()
                                            If f.Visible Then f.Close()
                                        End Sub)
            OnUi(Sub()
                     p.vS1.ActiveSheet.SetActiveCell(1, 3)
                     p.tsbMain3.PerformButtonClick()
                 End Sub)
            Assert.Equal(0, Sql("SELECT * FROM T_PROFIT_LOSS").Rows.Count)
            Assert.Equal({"DATA_DELETE|해당 데이터를 삭제하시겠습니까?", "DATA_DELETE|데이타가 삭제되었습니다.", "Calvenex|[조건]을 만족하는 [자료]가 없습니다."}, Messages)
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    <Fact>
    Public Sub ContextMenuViewsTheClickedRow()     ' right-click a row, 조회
        ' Two March rows, so the right-click on grid row 2 lands on the PSEL 2 row with 700.
        SeedProfitLoss(OldMonth, "1", 1000, 0, 0, 0, 0)
        SeedProfitLoss(OldMonth, "2", 700, 0, 0, 0, 0)
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            Dim p = OpenWindow(main)
            Search(p, OldMonth, "")
            Dim seen As String = Nothing
            WhenShown(Of I_PROFIT_LOSS)(Sub(f)
                                        ' Records what the dialog shows: month, PSEL, sales amount
                                        ' and whether the save button is visible.
                                        seen = f.objYEAR.cboText.Text & " " & CStr(f.OBJPSEL.SelectedValue) & " " & CStr(f.vS1.ActiveSheet.Cells(0, 0).Value) & " " & f.btnBR1.Visible
                                        f.btnBR2.PerformClick()
                                    End Sub)
            OnUi(Sub()
                     ' CellRectangle is non-public and is called through reflection to find where
                     ' row 2, column 3 is drawn.
                     Dim rect = CType(GetType(FarPoint.Win.Spread.FpSpread).GetMethod("CellRectangle", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(p.vS1, {p.vS1.ActiveSheet, 2, 3}), Drawing.Rectangle)
                     ' Raising OnMouseDown through reflection delivers a right-click 2 pixels
                     ' inside that cell, as a user's click would, so the grid can pick the row and
                     ' fill cmsMain.
                     GetType(Control).GetMethod("OnMouseDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(p.vS1, {New MouseEventArgs(MouseButtons.Right, 1, rect.X + 2, rect.Y + 2, 0)})
                     Assert.Equal(3, p.cmsMain.Items.Count)
                     p.cmsMain.Items(0).PerformClick()      ' 조회
                 End Sub)
            ' "2024-03 2 700 False": the clicked row's month, PSEL and sales amount, with btnBR1
            ' hidden in a view-only dialog.
            Assert.Equal(OldMonth & " 2 700 False", seen)
            Assert.Empty(Messages)
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    <Fact>
    Public Sub ChangeOfAnOldMonthNeedsTheRight()     ' the modifiable period and T_COMPETENCE
        SeedProfitLoss(OldMonth, "1", 1000, 0, 0, 0, 0)
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            Dim p = OpenWindow(main)
            Search(p, OldMonth, "1")
            ' Counts how many times I_PROFIT_LOSS is shown; the handler closes it at once.
            Dim opened As Integer = 0
            WhenShown(Of I_PROFIT_LOSS)(Sub(f)
                                            opened += 1
                                            f.Close()
                                        End Sub)
            OnUi(Sub()
                     p.vS1.ActiveSheet.SetActiveCell(1, 3)
                     p.tsbMain3.PerformButtonClick()
                 End Sub)
            ' For the old month without the right, 변경 shows the period message and opens no
            ' dialog.
            Assert.Equal(0, opened)
            Assert.Equal({"Calvenex|수정 가능 기한이 지났습니다."}, Messages)

            ' A far-future G_PROFIT_LOSS for admin grants the right; the same click then opens the
            ' dialog once.
            Sql("UPDATE T_COMPETENCE SET G_PROFIT_LOSS = '29991231' WHERE SANO = 'admin'")
            OnUi(Sub()
                     p.vS1.ActiveSheet.SetActiveCell(1, 3)
                     p.tsbMain3.PerformButtonClick()
                 End Sub)
            Assert.Equal(1, opened)
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    <Fact>
    Public Sub NonBusinessSheetEntersAndShows()
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            Dim p = OpenWindow(main)
            OnUi(Sub()
                     p.objYEAR.cboText.Text = ThisMonth
                     ' Index 2 selects the third sheet, for which 입력 opens
                     ' I_PROFIT_LOSS_NON_BUSINESS instead of I_PROFIT_LOSS.
                     p.vS1.ActiveSheetIndex = 2
                 End Sub)
            WhenShown(Of I_PROFIT_LOSS_NON_BUSINESS)(Sub(f)
                                                         f.vS1.ActiveSheet.Cells(0, 1).Value = 400     ' SALES_ACCOUNT_AMT
                                                         f.vS1.ActiveSheet.Cells(0, 2).Value = 100     ' SALES_DEFERRAL_AMT
                                                         f.btnBR1.PerformClick()
                                                         If f.Visible Then f.Close()
                                                     End Sub)
            OnUi(Sub() p.tsbMain1.PerformButtonClick())
            Assert.Equal(ThisMonth, Cell(p, 0, 0))
            Assert.Equal(400.0, CDbl(Cell(p, 0, 2)))
            ' Column 4 is 400 + 100 = 500; this sheet has no totals line, so the entered month
            ' sits in row 0.
            Assert.Equal(500.0, CDbl(Cell(p, 0, 4)))        ' SALES_ACCOUNT_TOTAL_AMT
            Assert.Empty(Messages)
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    <Fact>
    Public Sub SalesEntryNeedsAProfitLossRecord()
        SeedProfitLoss(ThisMonth, "1", 1000, 0, 0, 0, 0)
        ' SALES_OUTPUT_AMT 800 and SALES_ACCOUNT_AMT 600 give the 200 that column 9 shows (800 -
        ' 600).
        Sql("UPDATE T_PROFIT_LOSS SET SALES_OUTPUT_AMT = 800, SALES_ACCOUNT_AMT = 600")
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            Dim p = OpenWindow(main)
            ' Sheet index 1 is chosen before the search, so 입력 there opens I_SALES.
            OnUi(Sub() p.vS1.ActiveSheetIndex = 1)
            Search(p, ThisMonth, "1")
            Assert.Equal(800.0, CDbl(Cell(p, 1, 7)))        ' SALES_OUTPUT_AMT
            Assert.Equal(200.0, CDbl(Cell(p, 1, 9)))        ' SALES_DEFERRAL_AMT
            Dim output As Object = Nothing
            WhenShown(Of I_SALES)(Sub(f)
                                      ' I_SALES column 7 shows the stored output amount (800) when
                                      ' it opens.
                                      output = f.vs1.ActiveSheet.Cells(0, 7).Value
                                      f.vs1.ActiveSheet.Cells(0, 13).Value = 50      ' SALES_NOMAL_MI_AMT
                                      f.btnBR1.PerformClick()
                                      If f.Visible Then f.Close()
                                  End Sub)
            OnUi(Sub()
                     p.vS1.ActiveSheet.SetActiveCell(1, 3)
                     p.tsbMain1.PerformButtonClick()
                 End Sub)
            Assert.Equal(800.0, CDbl(output))
            Assert.Equal(50.0, CDbl(Cell(p, 1, 12)))        ' SALES_PAYMENT_MI_AMT after the save
            Dim r = Sql("SELECT SALES_NOMAL_MI_AMT, SALES_AMT FROM T_PROFIT_LOSS").Rows(0)
            ' Saving the sales entry writes SALES_NOMAL_MI_AMT 50 and leaves SALES_AMT at its
            ' seeded 1000.
            Assert.Equal({50.0, 1000.0}, {CDbl(r(0)), CDbl(r(1))})              ' the P&L figures are kept

            ' With no T_PROFIT_LOSS row the same click yields only the message that the profit and
            ' loss entry comes first.
            Sql("DELETE FROM T_PROFIT_LOSS")
            OnUi(Sub()
                     p.vS1.ActiveSheet.SetActiveCell(1, 3)
                     p.tsbMain1.PerformButtonClick()
                 End Sub)
            Assert.Single(Messages)
            Assert.StartsWith("매출 관리|매출 관리 등록은 손익 등록 후 가능합니다.", Messages(0))
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    <Fact>
    Public Sub BankBalanceDepreciationAndClaimAreSaved()
        ' Two departments under K4471_SEL '01'; I_CLAIM lists both, and its row 1 is 염색부, code
        ' '20', which the claim query reads back.
        Sql("INSERT INTO CALDANOR4471 (K4471_SEL, K4471_CODE, K4471_NAME) VALUES ('01', '10', N'편직부'), ('01', '20', N'염색부')")
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            Dim p = OpenWindow(main)
            OnUi(Sub() p.objYEAR.cboText.Text = ThisMonth)
            ' The dialogs store JDATE as "yyyyMM", the month without its dash.
            Dim key = ThisMonth.Replace("-", "")

            WhenShown(Of I_BANK_ACCOUNT_BALANCE)(Sub(f)
                                                     f.vS1.ActiveSheet.Cells(0, 0).Value = 100      ' MACHINE_EXTENSION
                                                     f.vS1.ActiveSheet.Cells(0, 11).Value = 50      ' CASH_AMT
                                                     f.btnBR1.PerformClick()
                                                     f.Close()
                                                 End Sub)
            OnUi(Sub() p.OBJ_BANK_BALANCE.PerformClick())
            Dim bank = Sql("SELECT MACHINE_EXTENSION, CASH_AMT FROM T_BANK_ACCOUNT_BALANCE WHERE JDATE = @p0", key)
            Assert.Equal({100.0, 50.0}, {CDbl(bank.Rows(0)(0)), CDbl(bank.Rows(0)(1))})

            WhenShown(Of I_DEPRECIATION)(Sub(f)
                                             f.vS1.ActiveSheet.Cells(0, 0).Value = 70
                                             f.vS1.ActiveSheet.Cells(0, 1).Value = 30
                                             f.btnBR1.PerformClick()
                                             f.Close()
                                         End Sub)
            OnUi(Sub() p.INSERT_DEPRECIATION.PerformClick())
            Dim dep = Sql("SELECT POTCD_DEPRECIATION, PUBLIC_DEPRECIATION FROM T_DEPRECIATION WHERE JDATE = @p0", key)
            Assert.Equal({70.0, 30.0}, {CDbl(dep.Rows(0)(0)), CDbl(dep.Rows(0)(1))})

            Dim listed As Integer
            WhenShown(Of I_CLAIM)(Sub(f)
                                      listed = f.vS1.ActiveSheet.RowCount
                                      f.vS1.ActiveSheet.Cells(1, 1).Value = 25       ' 염색부
                                      f.btnBR1.PerformClick()
                                      f.Close()
                                  End Sub)
            OnUi(Sub() p.CLAIM.PerformClick())
            Assert.Equal(2, listed)
            Assert.Equal(25.0, CDbl(Sql("SELECT CLAIM FROM T_CLAIM WHERE JDATE = @p0 AND POTCD = '20'", key).Rows(0)(0)))
            ' Each of the three saves adds the same registration message.
            Assert.Equal(Enumerable.Repeat("Calvenex|등록되었습니다.", 3), Messages)
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    <Fact>
    Public Sub DepreciationTakenBackAfterASaveIsSavedAsZero()     ' save, clear the amount, save again
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            Dim p = OpenWindow(main)
            OnUi(Sub() p.objYEAR.cboText.Text = ThisMonth)
            WhenShown(Of I_DEPRECIATION)(Sub(f)
                                             f.vS1.ActiveSheet.Cells(0, 0).Value = 70
                                             f.vS1.ActiveSheet.Cells(0, 1).Value = 30
                                             f.btnBR1.PerformClick()
                                             ' After the first save the amount is cleared and
                                             ' saved again; the stored POTCD_DEPRECIATION must
                                             ' become 0 rather than keep 70.
                                             f.vS1.ActiveSheet.Cells(0, 0).Value = Nothing
                                             f.btnBR1.PerformClick()
                                             f.Close()
                                         End Sub)
            OnUi(Sub() p.INSERT_DEPRECIATION.PerformClick())
            Dim dep = Sql("SELECT POTCD_DEPRECIATION, PUBLIC_DEPRECIATION FROM T_DEPRECIATION WHERE JDATE = @p0", ThisMonth.Replace("-", ""))
            Assert.Equal({0.0, 30.0}, {CDbl(dep.Rows(0)(0)), CDbl(dep.Rows(0)(1))})
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    <Fact>
    Public Sub ProductionCostsAreSavedAndDeleted()
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            Dim p = OpenWindow(main)
            OnUi(Sub() p.objYEAR.cboText.Text = ThisMonth)
            Dim key = ThisMonth.Replace("-", "")
            WhenShown(Of I_PROFIT_LOSS_PROD)(Sub(f)
                                                 f.vs1.ActiveSheet.Cells(0, 1).Value = 1234     ' BOILER_AMT
                                                 f.btnBR1.PerformClick()
                                                 f.Close()
                                             End Sub)
            OnUi(Sub() p.OBJPROD.PerformClick())
            Assert.Equal(1234.0, CDbl(Sql("SELECT BOILER_AMT FROM T_PROFIT_LOSS_PROD WHERE JDATE = @p0", key).Rows(0)(0)))

            Dim loaded As Object = Nothing
            ' Reopening loads the saved 1234, then btnBL1 deletes the row after a confirmation.
            WhenShown(Of I_PROFIT_LOSS_PROD)(Sub(f)
                                                 loaded = f.vs1.ActiveSheet.Cells(0, 1).Value
                                                 f.btnBL1.PerformClick()
                                                 If f.Visible Then f.Close()
                                             End Sub)
            OnUi(Sub() p.OBJPROD.PerformClick())
            Assert.Equal(1234.0, CDbl(loaded))
            Assert.Equal(0, Sql("SELECT * FROM T_PROFIT_LOSS_PROD").Rows.Count)
            Assert.Equal({"Calvenex|등록되었습니다.", "DATA_DELETE|해당 데이터를 삭제하시겠습니까?", "DATA_DELETE|데이타가 삭제되었습니다."}, Messages)
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    <Fact>
    Public Sub SalesClosingRecordsTheMonthsSales()
        ' A zero March row for PSEL 1, which the sales closing fills.
        SeedProfitLoss(OldMonth, "1", 0, 0, 0, 0, 0)
        ' F1 has a blank PSEL and F2 is a 샘플 ('2'); F2's 9000 is not counted in the closing.
        Sql("INSERT INTO T_ORDER (FILENO, PSEL) VALUES ('F1', ''), ('F2', '2')")          ' F1 of no work kind: 본작업
        ' March F1 movements give OUT 500 and CUNGGU 300 (dated the 31st, so the month's last day
        ' counts); the April OUT of 7000 is outside the month.
        Sql("INSERT INTO T_ORDER_INOUT (JDATE, SB, KIND, FILENO, SEQ, AMT) VALUES " &
            "('20240305', '1', 'OUT', 'F1', '1', 500), ('20240331', '1', 'CUNGGU', 'F1', '1', 300), ('20240320', '1', 'PAY', 'F1', '1', 100), " &
            "('20240401', '1', 'OUT', 'F1', '1', 7000), ('20240310', '1', 'OUT', 'F2', '1', 9000)")
        Dim main = LoginTests.StartMain("admin", "admin")
        Try
            Dim p = OpenWindow(main)
            OnUi(Sub()
                     p.objYEAR.cboText.Text = OldMonth
                     p.SALES_MAGAM.PerformClick()
                 End Sub)
            Dim r = Sql("SELECT SALES_OUTPUT_AMT, SALES_ACCOUNT_AMT, SALES_NOMAL_MI_AMT FROM T_PROFIT_LOSS").Rows(0)
            ' SALES_NOMAL_MI_AMT is 500 - 300 = 200; the PAY of 100 does not reduce it.
            Assert.Equal({500.0, 300.0, 200.0}, {CDbl(r(0)), CDbl(r(1)), CDbl(r(2))})
            Assert.Equal({"SALES_MAGAM|매출 마감을 실행하시겠습니까?", "Calvenex|완료되었습니다."}, Messages)
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub
End Class
