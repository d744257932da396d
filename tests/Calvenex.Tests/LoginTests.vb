' Login, logout and exit, through F_MAIN and F_LOGIN as the program joins them.
Imports Calvenex

Public Class LoginTests

    ''' <summary>
    ''' xUnit builds a new instance of the test class for each test method, so FreshDatabase runs
    ''' before every test in this class.
    ''' </summary>
    Public Sub New()
        FreshDatabase()
    End Sub

    ''' <summary>Shows F_MAIN, answers its login dialog with the ID and password, and returns it.</summary>
    Friend Shared Function StartMain(id As String, pw As String, Optional after As Action(Of F_LOGIN) = Nothing) As F_MAIN
        ' The login answer is registered before F_MAIN is created, because showing F_MAIN brings
        ' up F_LOGIN and the handler has to be in place by then. The handler types the ID and
        ' password, clicks login, and then hands the same login form to the optional after
        ' callback, which tests use to inspect the form or to press exit.
        WhenShown(Of F_LOGIN)(Sub(f)
                                  f.txtLOGID.Text = id
                                  f.txtPASWD.Text = pw
                                  f.btnLogin.PerformClick()
                                  If after IsNot Nothing Then after(f)
                              End Sub)
        Return OnUi(Function()
                        ' Pub is cleared first, so the assertions that follow read the user set by
                        ' this login and not one left by an earlier test.
                        M_L_VAR.Pub = Nothing
                        Dim m As New F_MAIN
                        ' The disposed F_MAIN is still returned, so a test can check IsDisposed on
                        ' it instead of getting an exception.
                        Try
                            m.Show()
                        Catch ex As ObjectDisposedException     ' no login: F_MAIN left through APP_EXIT(True)
                        End Try
                        Return m
                    End Function)
    End Function

    <Fact>
    Public Sub SeededLoginOpensTheMenu()
        ' admin/admin is the account that the seeded login tests use; every later assertion that
        ' reads form or shared state runs through OnUi.
        Dim main = StartMain("admin", "admin")
        Try
            OnUi(Sub()
                     Assert.Equal("관리자", M_L_VAR.Pub.NAM)
                     Assert.Equal("01", M_L_VAR.Pub.POTCD)
                     ' DAT has to match today's clock date in yyyyMMdd form, so the login stamps
                     ' the working date from Now.
                     Assert.Equal(Now.ToString("yyyyMMdd"), M_L_VAR.Pub.DAT)
                     Assert.True(main.IsMdiContainer)
                     Assert.Contains("사용자명 : 관리자", main.Text)
                     ' The window title carries the server address and Port joined by a comma.
                     Assert.Contains("127.0.0.1," & Port, main.Text)
                     Assert.Equal("1. 작지접수(1)", main.NODE3_RPTNO_0001.Text)
                 End Sub)
            ' Each line of ID.DAT is written in double quotes, so the empty second value reads as
            ' a bare pair of quotes.
            Assert.Equal({"""admin""", """"""}, IO.File.ReadAllLines("ID.DAT"))     ' the ID is kept for the next login, the password is not
            ' Messages collects the shown message boxes as "title|text"; a good login adds none.
            Assert.Empty(Messages)
        Finally
            ' Disposing in Finally keeps a failed assertion from leaving the MDI form open.
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    <Fact>
    Public Sub ThirdLanguageLoginKeepsOneMenu()
        ' The UI culture is read on the UI thread and restored there in Finally, because a login
        ' in the third language may change it, and later tests compare the program's texts.
        Dim ui = OnUi(Function() Threading.Thread.CurrentThread.CurrentUICulture)
        ' This one handler answers both logins, the first at startup and the second after logout.
        Dim login = Sub(f As F_LOGIN)
                        f.cboLanguage.SelectedIndex = 2      ' the third language: Pub.NAT "3"
                        f.txtLOGID.Text = "admin"
                        f.txtPASWD.Text = "admin"
                        f.btnLogin.PerformClick()
                    End Sub
        WhenShown(Of F_LOGIN)(login)
        ' There is no ObjectDisposedException catch here, unlike StartMain, because this login is
        ' expected to succeed.
        Dim main = OnUi(Function()
                            M_L_VAR.Pub = Nothing
                            Dim m As New F_MAIN
                            m.Show()
                            Return m
                        End Function)
        Try
            OnUi(Sub()
                     Assert.Equal("3", M_L_VAR.Pub.NAT)
                     Assert.Equal(1, main.Controls.OfType(Of MenuStrip)().Count())     ' the designer setup made no second menu
                     Assert.True(main.mnuMain.Visible)
                 End Sub)
            ' The handler is registered before the logout click, because logout shows F_LOGIN
            ' again at once.
            WhenShown(Of F_LOGIN)(login)
            OnUi(Sub() main.BTN_LOGOUT.PerformClick())
            OnUi(Sub()
                     Assert.Equal(1, main.Controls.OfType(Of MenuStrip)().Count())     ' nor at the next login
                     ' Opening a job window after the second login shows that the menu items still
                     ' act under the third language.
                     main.PROFIT_LOSS_MANAGE.PerformClick()
                     Assert.Equal(1, main.MdiChildren.OfType(Of P_PROFIT_LOSS)().Count())
                 End Sub)
        Finally
            OnUi(Sub()
                     main.Dispose()
                     Threading.Thread.CurrentThread.CurrentUICulture = ui
                 End Sub)
        End Try
    End Sub

    <Fact>
    Public Sub WrongPasswordStaysOnTheLogin()
        Dim stayed As Boolean
        ' after runs once the failed click returns, so f.Visible read there tells whether the
        ' dialog stayed up; btnExit then leaves without a login.
        Dim main = StartMain("admin", "wrong", Sub(f)
                                                   stayed = f.Visible
                                                   f.btnExit.PerformClick()
                                               End Sub)
        Assert.True(stayed)
        Assert.Contains("LOGIN ERROR|[ID]와 [비밀번호]가 일치하지 않습니다.", Messages)
        Assert.True(OnUi(Function() main.IsDisposed))     ' no login: F_MAIN leaves through APP_EXIT(True)
    End Sub

    <Fact>
    Public Sub EmptyIdAndUnassignedUserAreRefused()
        ' The empty team_code is the case that the login refuses with the 부서 message.
        Sql("INSERT INTO TCFUSER (emp_code, password, emp_kname, team_code, GRPCD) VALUES ('noteam', 'pw', N'무소속', '', '000')")
        Dim states As New List(Of Boolean)
        ' The first try uses an empty ID, then the same open dialog is refilled with the
        ' unassigned user. Visible is recorded after each click, so {True, True} means neither
        ' attempt closed the dialog.
        StartMain("", "x", Sub(f)
                               states.Add(f.Visible)
                               f.txtLOGID.Text = "noteam"
                               f.txtPASWD.Text = "pw"
                               f.btnLogin.PerformClick()
                               states.Add(f.Visible)
                               f.btnExit.PerformClick()
                           End Sub)
        Assert.Equal({True, True}, states)
        Assert.Contains("LOGIN ERROR|[부서]가 배정되지 않은 계정입니다.", Messages)
        Assert.Equal(2, Messages.Count)     ' OBJ_CHK's notice for the empty ID, then the team refusal
    End Sub

    <Fact>
    Public Sub LogoutShowsTheLoginAgain()
        Dim main = StartMain("admin", "admin")
        Try
            ' again is set only inside the handler, so it proves that the logout showed F_LOGIN a
            ' second time.
            Dim again As Boolean
            WhenShown(Of F_LOGIN)(Sub(f)
                                      again = True
                                      f.txtLOGID.Text = "admin"
                                      f.txtPASWD.Text = "admin"
                                      f.btnLogin.PerformClick()
                                  End Sub)
            OnUi(Sub() main.BTN_LOGOUT.PerformClick())
            Assert.True(again)
            ' An open cn after the re-login shows that logout and login leave a usable connection.
            OnUi(Sub() Assert.Equal(ConnectionState.Open, M_L_VAR.cn.State))
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    <Fact>
    Public Sub LogoutWithAJobWindowOpenLogsInAgain()
        Dim main = StartMain("admin", "admin")
        Try
            ' The job window is opened before logout to check that the MDI children are closed
            ' while F_MAIN itself survives.
            OnUi(Sub() main.PROFIT_LOSS_MANAGE.PerformClick())
            Assert.Equal(1, OnUi(Function() main.MdiChildren.OfType(Of P_PROFIT_LOSS)().Count()))
            WhenShown(Of F_LOGIN)(Sub(f)
                                      f.txtLOGID.Text = "admin"
                                      f.txtPASWD.Text = "admin"
                                      f.btnLogin.PerformClick()
                                  End Sub)
            OnUi(Sub() main.BTN_LOGOUT.PerformClick())
            OnUi(Sub()
                     Assert.False(main.IsDisposed)
                     Assert.Empty(main.MdiChildren)                     ' the job window closed with the logout
                     Assert.True(main.IsMdiContainer)
                     Assert.Equal(ConnectionState.Open, M_L_VAR.cn.State)
                     main.PROFIT_LOSS_MANAGE.PerformClick()             ' and opens again after the second login
                     Assert.Equal(1, main.MdiChildren.OfType(Of P_PROFIT_LOSS)().Count())
                 End Sub)
        Finally
            OnUi(Sub() main.Dispose())
        End Try
    End Sub

    <Fact>
    Public Sub ExitAsksThenQuits()
        Dim main = StartMain("admin", "admin")
        ' The queued Cancel answers the first exit confirmation, so F_MAIN stays visible. Nothing
        ' is queued for the second exit, which closes the program.
        Answers.Enqueue(DialogResult.Cancel)
        OnUi(Sub() main.mitFileExit.PerformClick())
        Assert.True(OnUi(Function() main.Visible))
        OnUi(Sub() main.mitFileExit.PerformClick())
        Assert.True(OnUi(Function() main.IsDisposed OrElse Not main.Visible))   ' Application.Exit closed it
        ' Both exit attempts asked, so two messages with the title 프로그램 종료 are counted by the
        ' prefix before "|".
        Assert.Equal(2, Messages.Where(Function(m) m.StartsWith("프로그램 종료|")).Count())
    End Sub
End Class
