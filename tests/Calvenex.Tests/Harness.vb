' Test harness: starts the SQL Server stand-in on a fresh database built from db/, and drives the
' program's forms on one UI thread, answering the dialogs and message boxes they open.
Imports System.Data.SqlClient
Imports System.IO
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Module Harness
    Public ReadOnly Port As Integer = FreePort()
    Public ReadOnly Root As String = FindRoot()
    Private ReadOnly Work As String = Path.Combine(Path.GetTempPath(), "calvenex-tests-" & Process.GetCurrentProcess().Id)
    Private server As Process
    Private template As String

    Private Function FreePort() As Integer
        Dim l As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        l.Start()
        FreePort = CType(l.LocalEndpoint, Net.IPEndPoint).Port
        l.Stop()
    End Function

    Private Function FindRoot() As String
        Dim d = New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        While Not File.Exists(Path.Combine(d.FullName, "Calvenex.sln"))
            d = d.Parent
        End While
        Return d.FullName
    End Function

    ''' <summary>The stand-in on a fresh copy of the database that db/ builds; the program's state is reset.</summary>
    Public Sub FreshDatabase()
        StopServer()
        If template Is Nothing Then
            If Directory.Exists(Work) Then Directory.Delete(Work, True)   ' a folder of an earlier process of the same id: its database is not new
            Directory.CreateDirectory(Work)
            template = Path.Combine(Work, "template.db")
            StartServer(template, True)
            StopServer()
            AddHandler AppDomain.CurrentDomain.DomainUnload, Sub() StopServer()
            AddHandler AppDomain.CurrentDomain.ProcessExit, Sub() StopServer()
        End If
        Dim db = Path.Combine(Work, Guid.NewGuid().ToString("N") & ".db")
        File.Copy(template, db)
        If File.Exists(template & "-wal") Then File.Copy(template & "-wal", db & "-wal")
        StartServer(db, False)
        Calvenex.My.MySettings.Default("SQLServer") = "127.0.0.1," & Port   ' the program's setting points F_LOGIN here
        Calvenex.My.MySettings.Default("SQLUser") = "SQL_USER"    ' and the login that app.config gives it
        Calvenex.My.MySettings.Default("SQLPassword") = "SQL_PASSWORD"
        Calvenex.M_L_VAR.cn.Close()     ' the program's session of the test before
        Calvenex.M_L_VAR.cn2.Close()
        SqlConnection.ClearAllPools()
        Messages.Clear()
        Answers.Clear()
    End Sub

    Private Sub StartServer(db As String, init As Boolean)
        Dim exe = Path.Combine(Root, "stubs", "SqlServer", "bin", "Debug", "net10.0", "SqlServer.dll")
        Dim args = """" & exe & """ --port " & Port & " --db """ & db & """"
        If init Then args &= " --init """ & Path.Combine(Root, "db") & """"
        Dim psi As New ProcessStartInfo("dotnet", args) With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True}
        server = Process.Start(psi)
        Dim listening As New ManualResetEvent(False)
        AddHandler server.OutputDataReceived, Sub(s, e) If e.Data IsNot Nothing AndAlso e.Data.Contains("listening") Then listening.Set()
        AddHandler server.ErrorDataReceived, Sub(s, e) If e.Data IsNot Nothing Then Console.Error.WriteLine("[sql] " & e.Data)
        server.BeginOutputReadLine()
        server.BeginErrorReadLine()
        Dim until = Now.AddSeconds(120)
        Do Until listening.WaitOne(200)
            If Now > until OrElse server.HasExited Then Throw New Exception("SQL Server stand-in did not start")
        Loop
    End Sub

    Private Sub StopServer()
        If server Is Nothing Then Return
        Try
            If Not server.HasExited Then server.Kill() : server.WaitForExit(10000)
        Catch
        End Try
        server = Nothing
    End Sub

    Public ReadOnly Property ConnectionString As String
        Get
            Return "Data Source=127.0.0.1," & Port & ";Initial Catalog=jwdb_viet;User ID=SQL_USER;Password=SQL_PASSWORD"
        End Get
    End Property

    ''' <summary>Runs SQL on the test database; @p0, @p1 ... take the values.</summary>
    Public Function Sql(text As String, ParamArray values() As Object) As DataTable
        Using c As New SqlConnection(ConnectionString), cmd As New SqlCommand(text, c)
            For i = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            c.Open()
            Dim t As New DataTable
            Using r = cmd.ExecuteReader()
                t.Load(r)
            End Using
            Return t
        End Using
    End Function

    ' ---- the UI thread ----
    ''' <summary>The program formats and reads its dates as on the Korean Windows it was written for (yyyy-MM-dd).</summary>
    Private ReadOnly Korean As New Globalization.CultureInfo("ko-KR")
    Private uiHost As Form
    Private ReadOnly uiReady As New ManualResetEvent(False)
    Private ReadOnly handlers As New List(Of Tuple(Of Type, Action(Of Form)))
    Private ReadOnly seen As New HashSet(Of Form)
    ''' <summary>Text of every message box the program showed, "caption|text".</summary>
    Public ReadOnly Messages As New List(Of String)
    ''' <summary>Answers for the next message boxes; when empty, OK or Yes.</summary>
    Public ReadOnly Answers As New Queue(Of DialogResult)

    Private Sub EnsureUi()
        If uiHost IsNot Nothing Then Return
        Dim t As New Thread(AddressOf UiLoop)
        t.IsBackground = True
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        uiReady.WaitOne()
    End Sub

    Private Sub UiLoop()
        Do   ' the program's APP_EXIT ends the message loop: start it again for the next test
            uiHost = New Form With {.ShowInTaskbar = False, .Opacity = 0}
            Dim h = uiHost.Handle
            Dim tm As New Windows.Forms.Timer With {.Interval = 50}
            AddHandler tm.Tick, AddressOf Tick
            tm.Start()
            uiReady.Set()
            Application.Run()
            uiReady.Reset()
            tm.Dispose()
        Loop
    End Sub

    Private Sub Tick(sender As Object, e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
            If seen.Contains(f) OrElse Not f.Visible Then Continue For
            If f.GetType().Name = "MessageBoxForm" Then
                seen.Add(f)
                Dim text = CStr(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f))
                Messages.Add(f.Text & "|" & text)
                Console.Error.WriteLine("[message] " & f.Text & "|" & text)
                Dim buttons = CType(f.GetType().GetField("msgbox_buttons", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f), MessageBoxButtons)
                Dim answer = If(Answers.Count > 0, Answers.Dequeue(), If(buttons = MessageBoxButtons.YesNo OrElse buttons = MessageBoxButtons.YesNoCancel, DialogResult.Yes, DialogResult.OK))
                f.DialogResult = answer
                Continue For
            End If
            Dim hd = handlers.FirstOrDefault(Function(x) x.Item1.IsInstanceOfType(f))
            If hd IsNot Nothing Then
                seen.Add(f)
                handlers.Remove(hd)
                uiHost.BeginInvoke(CType(Sub() hd.Item2.Invoke(f), MethodInvoker))   ' lets the timer answer what the action opens
            End If
        Next
    End Sub

    ''' <summary>When a form of type T next shows, runs the action on it (on the UI thread).</summary>
    Public Sub WhenShown(Of T As Form)(action As Action(Of T))
        handlers.Add(Tuple.Create(Of Type, Action(Of Form))(GetType(T), Sub(f) action(CType(f, T))))
    End Sub

    ''' <summary>Runs the action on the UI thread and waits; modal dialogs it opens are answered by WhenShown.
    ''' After 90 seconds the windows it left open are closed and the test fails.</summary>
    Public Sub OnUi(action As Action)
        EnsureUi()
        uiReady.WaitOne()
        Dim err As Exception = Nothing
        Dim ar = uiHost.BeginInvoke(CType(Sub()
                                              Try
                                                  Thread.CurrentThread.CurrentCulture = Korean
                                                  action()
                                              Catch ex As Exception
                                                  err = ex
                                              End Try
                                          End Sub, MethodInvoker))
        If Not ar.AsyncWaitHandle.WaitOne(TimeSpan.FromSeconds(90)) Then
            uiHost.BeginInvoke(CType(Sub()
                                         For Each f In Application.OpenForms.Cast(Of Form)().Reverse().ToArray()
                                             If f IsNot uiHost Then f.DialogResult = DialogResult.Cancel : f.Close()
                                         Next
                                     End Sub, MethodInvoker))
            ar.AsyncWaitHandle.WaitOne(TimeSpan.FromSeconds(30))
            Throw New TimeoutException("the UI did not finish; messages: " & String.Join(" / ", Messages))
        End If
        If err IsNot Nothing Then Throw New Exception("on the UI thread: " & err.ToString(), err)
    End Sub

    Public Function OnUi(Of T)(f As Func(Of T)) As T
        Dim r As T
        OnUi(Sub() r = f())
        Return r
    End Function
End Module
