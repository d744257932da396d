' Stand-in for Microsoft SQL Server: the TDS 7.4 side of one client connection
' (PRELOGIN, LOGIN7, SQL batch, RPC, attention) and the token stream written back.
Imports System.Net.Sockets

Public Class TdsWriter
    Public ReadOnly Buf As New MemoryStream

    Public Sub B(v As Integer)
        Buf.WriteByte(CByte(v And &HFF))
    End Sub
    Public Sub U16(v As Integer)
        B(v) : B(v >> 8)
    End Sub
    Public Sub I32(v As Integer)
        Buf.Write(BitConverter.GetBytes(v), 0, 4)
    End Sub
    Public Sub I64(v As Long)
        Buf.Write(BitConverter.GetBytes(v), 0, 8)
    End Sub
    Public Sub Bytes(a As Byte())
        Buf.Write(a, 0, a.Length)
    End Sub
    Public Sub BVarChar(s As String)
        B(s.Length) : Bytes(Encoding.Unicode.GetBytes(s))
    End Sub
    Public Sub UsVarChar(s As String)
        U16(s.Length) : Bytes(Encoding.Unicode.GetBytes(s))
    End Sub

    Public Shared ReadOnly Collation As Byte() = {&H9, &H4, &HD0, &H0, &H34}

    Public Sub EnvChange(type As Integer, newV As String, oldV As String)
        B(&HE3)
        U16(3 + 2 * newV.Length + 2 * oldV.Length)
        B(type) : BVarChar(newV) : BVarChar(oldV)
    End Sub

    Public Sub EnvCollation()
        B(&HE3) : U16(8) : B(7) : B(5) : Bytes(Collation) : B(0)
    End Sub

    Public Sub LoginAck()
        Dim name = "Microsoft SQL Server"
        B(&HAD) : U16(1 + 4 + 1 + 2 * name.Length + 4)
        B(1)
        B(&H74) : B(0) : B(0) : B(4)
        BVarChar(name)
        B(15) : B(0) : B(7) : B(&HD0)
    End Sub

    Public Sub Message(token As Integer, number As Integer, cls As Integer, text As String, proc As String, line As Integer)
        If text.Length > 4000 Then text = text.Substring(0, 4000)
        Dim server = "CALVENEX"
        B(token)
        U16(4 + 1 + 1 + 2 + 2 * text.Length + 1 + 2 * server.Length + 1 + 2 * proc.Length + 4)
        I32(number) : B(1) : B(cls)
        UsVarChar(text) : BVarChar(server) : BVarChar(proc) : I32(line)
    End Sub

    Public Sub Done(token As Integer, status As Integer, curCmd As Integer, count As Long)
        B(token) : U16(status) : U16(curCmd) : I64(count)
    End Sub

    Public Sub ReturnStatus(v As Integer)
        B(&H79) : I32(v)
    End Sub

    ' One result set: COLMETADATA + ROWs.
    Public Sub ResultSet(rs As ResultSet)
        B(&H81) : U16(rs.Names.Count)
        For i = 0 To rs.Names.Count - 1
            I32(0) : U16(&H1 Or &H8)
            Select Case rs.Kinds(i)
                Case "int" : B(&H26) : B(4)
                Case "bigint" : B(&H26) : B(8)
                Case "float" : B(&H6D) : B(8)
                Case "bit" : B(&H68) : B(1)
                Case "datetime" : B(&H6F) : B(8)
                Case "binary" : B(&HA5) : U16(8000)
                Case "nvarcharmax" : B(&HE7) : U16(&HFFFF) : Bytes(Collation)
                Case Else : B(&HE7) : U16(8000) : Bytes(Collation)
            End Select
            BVarChar(rs.Names(i))
        Next
        For Each row In rs.Rows
            B(&HD1)
            For i = 0 To row.Length - 1
                WriteValue(rs.Kinds(i), row(i))
            Next
        Next
    End Sub

    Private Sub WriteValue(kind As String, v As Object)
        Dim isNull = v Is Nothing OrElse TypeOf v Is DBNull
        Select Case kind
            Case "int"
                If isNull Then B(0) Else B(4) : I32(CInt(Convert.ToInt64(v)))
            Case "bigint"
                If isNull Then B(0) Else B(8) : I64(Convert.ToInt64(v))
            Case "float"
                If isNull Then
                    B(0)
                Else
                    B(8) : Bytes(BitConverter.GetBytes(TsqlValue.ToDouble(v)))
                End If
            Case "bit"
                If isNull Then B(0) Else B(1) : B(If(TsqlValue.ToDouble(v) <> 0, 1, 0))
            Case "datetime"
                If isNull Then
                    B(0)
                Else
                    Dim d = TsqlValue.ToDate(v)
                    Dim days = CInt((d.Date - New Date(1900, 1, 1)).TotalDays)
                    Dim ticks = CLng(Math.Round(d.TimeOfDay.TotalMilliseconds * 0.3))
                    If ticks >= 25920000 Then ticks = 25919999
                    B(8) : I32(days) : I32(CInt(ticks))
                End If
            Case "binary"
                If isNull Then
                    U16(&HFFFF)
                Else
                    Dim a = CType(v, Byte())
                    U16(a.Length) : Bytes(a)
                End If
            Case "nvarcharmax"
                If isNull Then
                    I64(-1)
                Else
                    Dim a = Encoding.Unicode.GetBytes(TsqlValue.ToStr(v))
                    I64(a.Length)
                    If a.Length > 0 Then I32(a.Length) : Bytes(a)
                    I32(0)
                End If
            Case Else
                If isNull Then
                    U16(&HFFFF)
                Else
                    Dim a = Encoding.Unicode.GetBytes(TsqlValue.ToStr(v))
                    U16(a.Length) : Bytes(a)
                End If
        End Select
    End Sub
End Class

Public Class TdsConnection
    Private ReadOnly client As TcpClient
    Private ReadOnly net As NetworkStream
    Private packetSize As Integer = 4096
    Private session As Session
    Private ReadOnly server As Server

    Public Sub New(c As TcpClient, srv As Server)
        client = c : net = c.GetStream() : server = srv
        client.NoDelay = True
    End Sub

    Private Function ReadFully(n As Integer) As Byte()
        Dim a(n - 1) As Byte
        Dim got = 0
        While got < n
            Dim r = net.Read(a, got, n - got)
            If r <= 0 Then Return Nothing
            got += r
        End While
        Return a
    End Function

    ' Reads one message (all packets up to end-of-message).
    Private Function ReadMessage(ByRef type As Integer, ByRef firstStatus As Integer) As Byte()
        Dim ms As New MemoryStream
        Dim first = True
        Do
            Dim h = ReadFully(8)
            If h Is Nothing Then Return Nothing
            Dim len = (CInt(h(2)) << 8) Or h(3)
            Dim body = ReadFully(len - 8)
            If body Is Nothing Then Return Nothing
            If first Then type = h(0) : firstStatus = h(1) : first = False
            ms.Write(body, 0, body.Length)
            If (h(1) And 1) <> 0 Then Exit Do
        Loop
        Return ms.ToArray()
    End Function

    Private Sub Send(type As Integer, data As Byte())
        Dim max = packetSize - 8
        Dim pos = 0
        Dim id = 1
        Do
            Dim n = Math.Min(max, data.Length - pos)
            Dim last = pos + n >= data.Length
            Dim p(n + 7) As Byte
            p(0) = CByte(type) : p(1) = CByte(If(last, 1, 0))
            p(2) = CByte((n + 8) >> 8) : p(3) = CByte((n + 8) And &HFF)
            p(4) = 0 : p(5) = 0 : p(6) = CByte(id And &HFF) : p(7) = 0
            Array.Copy(data, pos, p, 8, n)
            net.Write(p, 0, p.Length)
            pos += n : id += 1
            If last Then Exit Do
        Loop
        net.Flush()
    End Sub

    Public Sub Run()
        Try
            Do
                Dim type = 0, status = 0
                Dim msg = ReadMessage(type, status)
                If msg Is Nothing Then Exit Do
                If (status And &H18) <> 0 AndAlso session IsNot Nothing Then session.Reset()
                Select Case type
                    Case 18 : Send(4, PreLoginReply())
                    Case 16 : Login(msg)
                    Case 1 : SendAnswer(Batch(msg))
                    Case 3 : SendAnswer(Rpc(msg))
                    Case 6
                        Dim w As New TdsWriter
                        w.Done(&HFD, &H20, 0, 0)
                        Send(4, w.Buf.ToArray())
                    ' A transaction manager request gets a bare DONE and nothing else is done with
                    ' it. SQL Server instead carries out the begin, commit or rollback it asks for
                    ' and reports the change in an ENVCHANGE token.
                    Case 14
                        Dim w As New TdsWriter
                        w.Done(&HFD, 0, 0, 0)
                        Send(4, w.Buf.ToArray())
                    Case Else
                        Exit Do
                End Select
            Loop
        Catch ex As IOException
        Catch ex As ObjectDisposedException
        Catch ex As Exception
            Console.Error.WriteLine("connection: " & ex.ToString())
        Finally
            If session IsNot Nothing Then session.Dispose()
            client.Close()
        End Try
    End Sub

    ' After a cancel only DONE with the attention flag goes back.
    Private Sub SendAnswer(data As Byte())
        If session.Cancelled Then
            session.Cancelled = False
            Dim w As New TdsWriter
            w.Done(&HFD, &H20, 0, 0)
            data = w.Buf.ToArray()
        End If
        Send(4, data)
    End Sub

    ' Reads a packet that came in while a request runs; True when it is an attention.
    Private Function AttentionArrived() As Boolean
        If Not net.DataAvailable Then Return False
        Dim type = 0, status = 0
        Dim msg = ReadMessage(type, status)
        Return msg IsNot Nothing AndAlso type = 6
    End Function

    Private Function PreLoginReply() As Byte()
        Dim w As New TdsWriter
        ' option table: VERSION, ENCRYPTION, INSTOPT, THREADID, MARS, terminator
        Dim opts = {New Integer() {0, 6}, New Integer() {1, 1}, New Integer() {2, 1}, New Integer() {3, 0}, New Integer() {4, 1}}
        Dim offset = opts.Length * 5 + 1
        For Each o In opts
            w.B(o(0)) : w.B(offset >> 8) : w.B(offset) : w.B(o(1) >> 8) : w.B(o(1))
            offset += o(1)
        Next
        w.B(&HFF)
        w.B(15) : w.B(0) : w.B(7) : w.B(&HD0) : w.B(0) : w.B(0)   ' version
        w.B(2)                                                   ' encryption not supported
        w.B(0)                                                   ' instance ok
        w.B(0)                                                   ' MARS off
        Return w.Buf.ToArray()
    End Function

    Private Shared Function LoginString(m As Byte(), pos As Integer) As String
        Dim off = BitConverter.ToUInt16(m, pos), len = BitConverter.ToUInt16(m, pos + 2)
        If len = 0 OrElse off + len * 2 > m.Length Then Return ""
        Return Encoding.Unicode.GetString(m, off, len * 2)
    End Function

    Private Sub Login(m As Byte())
        Dim requested = BitConverter.ToInt32(m, 8)
        Dim user = LoginString(m, 40)
        Dim db = LoginString(m, 68)
        ' An empty database name falls back to one fixed database here, whereas SQL Server uses
        ' the default database of the login.
        If db = "" Then db = "jwdb_viet"
        ' The password and the other LOGIN7 fields are never read, so any login succeeds. SQL
        ' Server checks the credentials and refuses a bad login with an error message.
        session = New Session(server, user, db)
        session.AttentionCheck = AddressOf AttentionArrived
        Dim w As New TdsWriter
        w.EnvChange(1, db, "master")
        w.EnvCollation()
        w.EnvChange(2, "us_english", "")
        Dim size = If(requested >= 512 AndAlso requested <= 32767, requested, 4096)
        w.EnvChange(4, size.ToString(), "4096")
        w.LoginAck()
        w.Done(&HFD, 0, 0, 0)
        Dim reply = w.Buf.ToArray()
        Send(4, reply)
        packetSize = size
    End Sub

    Private Shared Function SkipAllHeaders(m As Byte()) As Integer
        If m.Length >= 4 Then
            Dim total = BitConverter.ToInt32(m, 0)
            If total >= 4 AndAlso total <= m.Length AndAlso total < 1000 Then Return total
        End If
        Return 0
    End Function

    Private Function Batch(m As Byte()) As Byte()
        Dim p = SkipAllHeaders(m)
        Dim text = Encoding.Unicode.GetString(m, p, m.Length - p)
        Dim w As New TdsWriter
        session.RunBatch(text, Nothing, w, False)
        w.Done(&HFD, 0, 0, 0)
        Return w.Buf.ToArray()
    End Function

    Private Function Rpc(m As Byte()) As Byte()
        Dim r As New RpcReader(m, SkipAllHeaders(m))
        Dim w As New TdsWriter
        Dim nameLen = r.U16()
        Dim procName As String
        If nameLen = &HFFFF Then
            Dim id = r.U16()
            ' Only ids 10 and 13 get a procedure name. Any other well-known id, such as those of
            ' sp_prepare or sp_execute, becomes '#' plus the number, where SQL Server would run
            ' the matching system procedure.
            procName = If(id = 10, "sp_executesql", If(id = 13, "sp_prepexec", "#" & id))
        Else
            procName = r.Str(nameLen)
        End If
        r.U16() ' option flags
        Dim pars As New List(Of RpcParam)
        While r.Pos < m.Length
            Dim b = m(r.Pos)
            If b = &HFF OrElse b = &H80 OrElse b = &HFE Then Exit While
            pars.Add(r.Param())
        End While
        Try
            If procName.ToLowerInvariant() = "sp_executesql" Then
                Dim stmt = TsqlValue.ToStr(pars(0).Value)
                Dim vars As New Dictionary(Of String, RpcParam)(StringComparer.OrdinalIgnoreCase)
                For i = 2 To pars.Count - 1
                    vars(pars(i).Name) = pars(i)
                Next
                session.RunBatch(stmt, vars, w, True)
            Else
                session.RunProcedureRpc(procName, pars, w)
            End If
        Catch ex As Exception
            w.Message(&HAA, 50000, 16, ex.Message, "", 1)
        End Try
        ' The return status is always 0, whereas SQL Server returns the value the procedure gave
        ' with RETURN.
        w.ReturnStatus(0)
        w.Done(&HFE, 0, 0, 0)
        Return w.Buf.ToArray()
    End Function
End Class

Public Class RpcParam
    Public Name As String
    Public Value As Object
    Public Kind As String   ' str, int, float, dt, bit, bin
End Class

' Reads RPC parameters (TYPE_INFO + value) of the types SqlClient sends.
Public Class RpcReader
    Private ReadOnly m As Byte()
    Public Pos As Integer

    Public Sub New(a As Byte(), p As Integer)
        m = a : Pos = p
    End Sub
    Public Function B() As Integer
        Pos += 1 : Return m(Pos - 1)
    End Function
    Public Function U16() As Integer
        Pos += 2 : Return BitConverter.ToUInt16(m, Pos - 2)
    End Function
    Public Function I32() As Integer
        Pos += 4 : Return BitConverter.ToInt32(m, Pos - 4)
    End Function
    Public Function I64() As Long
        Pos += 8 : Return BitConverter.ToInt64(m, Pos - 8)
    End Function
    Public Function Str(chars As Integer) As String
        Pos += chars * 2 : Return Encoding.Unicode.GetString(m, Pos - chars * 2, chars * 2)
    End Function
    Public Function Raw(n As Integer) As Byte()
        Dim a(n - 1) As Byte
        Array.Copy(m, Pos, a, 0, n) : Pos += n
        Return a
    End Function

    Private Function ReadPlp() As Byte()
        Dim total = I64()
        If total = -1 Then Return Nothing
        Dim ms As New MemoryStream
        Do
            Dim n = I32()
            If n = 0 Then Exit Do
            ms.Write(m, Pos, n) : Pos += n
        Loop
        Return ms.ToArray()
    End Function

    Private Shared Function FromDays(days As Integer, Optional extra As TimeSpan = Nothing) As Date
        Return New Date(1900, 1, 1).AddDays(days) + extra
    End Function

    Public Function Param() As RpcParam
        Dim p As New RpcParam
        p.Name = Str(B())
        B() ' status
        Dim t = B()
        Select Case t
            Case &HE7, &HA7, &HAF, &HEF   ' nvarchar varchar char nchar
                Dim max = U16() : Raw(5)
                Dim data As Byte()
                If max = &HFFFF Then
                    data = ReadPlp()
                Else
                    Dim n = U16()
                    data = If(n = &HFFFF, Nothing, Raw(n))
                End If
                p.Kind = "str"
                If data IsNot Nothing Then
                    p.Value = If(t = &HE7 OrElse t = &HEF, Encoding.Unicode.GetString(data), Encoding.Latin1.GetString(data))
                End If
            Case &H63, &H23   ' ntext text
                I32() : Raw(5) : B()
                Dim tlen = B()
                If tlen > 0 Then Raw(tlen) : Raw(8)
                Dim n = I32()
                p.Kind = "str"
                If n >= 0 AndAlso tlen > 0 Then Dim d = Raw(n) : p.Value = If(t = &H63, Encoding.Unicode.GetString(d), Encoding.Latin1.GetString(d))
            Case &H26, &H6D, &H68, &H6F, &H6E ' intn fltn bitn datetimn moneyn
                B()
                Dim n = B()
                p.Kind = If(t = &H26, "int", If(t = &H68, "bit", If(t = &H6F, "dt", "float")))
                If n > 0 Then
                    Select Case t
                        Case &H26 : p.Value = If(n = 1, CLng(B()), If(n = 2, CLng(BitConverter.ToInt16(Raw(2), 0)), If(n = 4, CLng(I32()), I64())))
                        Case &H6D : p.Value = If(n = 4, CDbl(BitConverter.ToSingle(Raw(4), 0)), BitConverter.ToDouble(Raw(8), 0))
                        Case &H68 : p.Value = CLng(B())
                        Case &H6F
                            If n = 4 Then
                                Dim d = U16(), mi = U16()
                                p.Value = TsqlValue.DateText(FromDays(d).AddMinutes(mi))
                            Else
                                Dim d = I32(), tk = I32()
                                p.Value = TsqlValue.DateText(FromDays(d).AddMilliseconds(Math.Round(tk / 0.3)))
                            End If
                        Case &H6E
                            If n = 4 Then
                                p.Value = I32() / 10000.0
                            Else
                                Dim hi = CLng(I32()), lo = CLng(CUInt(I32()))
                                p.Value = ((hi << 32) Or lo) / 10000.0
                            End If
                    End Select
                End If
            Case &H38, &H34, &H30, &H7F, &H3E, &H32, &H3D  ' fixed int4 int2 int1 int8 flt8 bit datetime
                p.Kind = "int"
                Select Case t
                    Case &H38 : p.Value = CLng(I32())
                    Case &H34 : p.Value = CLng(BitConverter.ToInt16(Raw(2), 0))
                    Case &H30 : p.Value = CLng(B())
                    Case &H7F : p.Value = I64()
                    Case &H3E : p.Kind = "float" : p.Value = BitConverter.ToDouble(Raw(8), 0)
                    Case &H32 : p.Kind = "bit" : p.Value = CLng(B())
                    Case &H3D
                        p.Kind = "dt"
                        Dim d = I32(), tk = I32()
                        p.Value = TsqlValue.DateText(FromDays(d).AddMilliseconds(Math.Round(tk / 0.3)))
                End Select
            Case &H6A, &H6C   ' decimal numeric
                B()
                B() : Dim scale = B()
                Dim n = B()
                p.Kind = "float"
                If n > 0 Then
                    Dim sign = B()
                    Dim mag = Raw(n - 1)
                    Dim v As Decimal = 0
                    For i = mag.Length - 1 To 0 Step -1
                        v = v * 256D + mag(i)
                    Next
                    For i = 1 To scale
                        v /= 10D
                    Next
                    If sign = 0 Then v = -v
                    p.Value = CDbl(v)
                End If
            Case &H28   ' date
                Dim n = B()
                p.Kind = "dt"
                If n > 0 Then
                    Dim a = Raw(3)
                    Dim days = a(0) Or (CInt(a(1)) << 8) Or (CInt(a(2)) << 16)
                    p.Value = TsqlValue.DateText(New Date(1, 1, 1).AddDays(days))
                End If
            Case &H2A, &H29, &H2B  ' datetime2 time datetimeoffset
                Dim scale = B()
                Dim n = B()
                p.Kind = "dt"
                If n > 0 Then
                    Dim a = Raw(n)
                    Dim tl = If(scale <= 2, 3, If(scale <= 4, 4, 5))
                    Dim ticks As Long = 0
                    For i = tl - 1 To 0 Step -1
                        ticks = ticks * 256 + a(i)
                    Next
                    For i = scale To 6
                        ticks *= 10
                    Next
                    Dim d As Date = New Date(1900, 1, 1)
                    If t <> &H29 Then
                        Dim days = a(tl) Or (CInt(a(tl + 1)) << 8) Or (CInt(a(tl + 2)) << 16)
                        d = New Date(1, 1, 1).AddDays(days)
                    End If
                    p.Value = TsqlValue.DateText(d.AddTicks(ticks))
                End If
            Case &HA5, &HAD   ' varbinary binary
                Dim max = U16()
                p.Kind = "bin"
                If max = &HFFFF Then
                    p.Value = ReadPlp()
                Else
                    Dim n = U16()
                    If n <> &HFFFF Then p.Value = Raw(n)
                End If
            Case &H24   ' guid
                B()
                Dim n = B()
                p.Kind = "str"
                If n > 0 Then p.Value = New Guid(Raw(16)).ToString().ToUpperInvariant()
            Case Else
                Throw New NotSupportedException("RPC parameter type 0x" & t.ToString("X2") & " is not handled")
        End Select
        If p.Value Is Nothing Then p.Value = DBNull.Value
        Return p
    End Function
End Class
