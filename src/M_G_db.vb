' Shared SQL Server helpers: opening the connection, reading the server clock in several text
' formats, running stored procedures or raw SQL, sending transaction statements, and a few
' lookups. Most methods query through the shared connection cn, which must already be open. The
' lookups also overwrite the shared SQL and DS01 variables, and SEARCH_RPTNO overwrites cPRGTAG.
' Errors are caught, passed to MsgLogBox and not rethrown; the caller instead gets Nothing or
' False.
Imports System.Data.SqlClient
Imports System.Globalization

Module M_G_DB

    Public Function SQLServer_Connection(ByRef cn As SqlConnection, Optional ByRef cn2 As SqlConnection = Nothing, Optional ByVal cn2Use As Boolean = True) As Boolean
        Try
            ' Uses SQL Server authentication with the server, database, login and password from
            ' Pub, and cTimeout as the connect timeout. It returns True only when Open succeeds;
            ' on failure the error is logged and the connection stays closed.
            cn.ConnectionString = "Data Source=" & Pub.SER & ";Initial Catalog=" & Pub.DBS & ";User ID=" & Pub.IDS & ";Password=" & Pub.PWS & ";Connect Timeout=" & cTimeout & ";"
            cn.Open()
            Return True
        Catch ex As Exception
            MsgLogBox(ex)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' SYSTEM_USER is the login name of the current session, so this returns the login taken from
    ''' Pub.IDS.
    ''' </summary>
    Public Function SQLServer_Name() As String
        Dim cmd As SqlCommand
        Dim SQL As String

        Try
            SQL = "SELECT SYSTEM_USER AS SQL_NAME"

            cmd = New SqlCommand(SQL, cn)
            Return cmd.ExecuteScalar
        Catch ex As Exception
            MsgLogBox(ex)
            Return Nothing
        End Try
    End Function

    Public Function SQLServer_Now() As String
        Dim cmd As SqlCommand
        Dim SQL As String

        Try
            SQL = "SELECT GETDATE() AS SQL_DATE"
            cmd = New SqlCommand(SQL, cn)

            Dim xDate As String
            xDate = cmd.ExecuteScalar
            ' Builds a compact timestamp through the client's culture formats: dashes are dropped
            ' from the short date, colons from the short time, and the last two characters of the
            ' long time are appended as seconds. Under a yyyy-MM-dd / HH:mm:ss culture this gives
            ' yyyyMMddHHmmss; other cultures give other shapes.
            xDate = Replace(FormatDateTime(xDate, DateFormat.ShortDate), "-", "") & Replace(FormatDateTime(xDate, DateFormat.ShortTime), ":", "") & Right(FormatDateTime(xDate, DateFormat.LongTime), 2)

            Return xDate
        Catch ex As Exception
            MsgLogBox(ex)
            Return Nothing
        End Try
    End Function

    Public Function SQLServer_Date() As String
        Dim cmd As SqlCommand
        Dim SQL As String

        Try
            SQL = " SELECT GETDATE() AS SQL_DATE "

            cmd = New SqlCommand(SQL, cn)
            Dim rtn As String
            ' Only the date part survives, as eight digits yyyyMMdd.
            rtn = Format(cmd.ExecuteScalar, "yyyyMMdd")
            Return rtn

        Catch ex As Exception
            MsgLogBox(ex)
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Maps a code to a shifted server time, but the result is formatted yyyyMMdd, so an hour shift
    ''' only matters when it crosses midnight. For example, T9 at 16:00 becomes 01:00 and returns
    ''' the next day's date. T3 and D2 need AREA 001 or 003. An unmatched combination leaves SQL
    ''' unset, so ExecuteScalar throws and Nothing is returned.
    ''' </summary>
    Public Function SQLServer_DateCHK(xDATE As String, Optional AREA As String = "") As String
        Dim cmd As SqlCommand
        Dim SQL As String
        Dim xDATES As String = ""

        Try
            If xDATE = "Y" Then
                SQL = " select dateadd(dd,-3,GETDATE()) as sql_date "
            ElseIf xDATE = "Y2" Then
                SQL = " select dateadd(dd,-2,GETDATE()) as sql_date "
            ElseIf xDATE = "M" Then
                ' Style 112 gives yyyymmdd. Its first six characters plus '01' make the first of
                ' the current month, and one month back from that is the first of the previous
                ' month.
                SQL = "select dateadd(mm,-1,substring(convert(varchar,GETDATE(),112),1,6)  +'01') as sql_date"
            ElseIf xDATE = "T9" Then
                SQL = " SELECT DATEADD(HH, 9,  GETDATE()) AS SQL_DATE "
            ElseIf xDATE = "T" Then
                SQL = " SELECT GETDATE() AS SQL_DATE "
            ElseIf xDATE = "Y1" Then
                SQL = " SELECT DATEADD(DD, -1,  GETDATE()) AS SQL_DATE "
            ElseIf xDATE = "T2" Then
                SQL = " SELECT DATEADD(HH, -2,  GETDATE()) AS SQL_DATE "
            ElseIf xDATE = "T3" And AREA = "001" Then
                SQL = " SELECT DATEADD(HH, 9,  GETDATE()) AS SQL_DATE "
            ElseIf xDATE = "T3" And AREA = "003" Then
                SQL = " SELECT DATEADD(HH, -15,  GETDATE()) AS SQL_DATE " 'DEBUG 240328
            ElseIf xDATE = "D" Then
                ' Style 112 has only eight characters, so the substring keeps all of them and
                ' yields today at midnight. One day back gives yesterday's date, the same result
                ' as Y1.
                SQL = "select dateadd(DD,-1,substring(convert(varchar,GETDATE(),112),1,10)) as sql_date"
            ElseIf xDATE = "D2" And AREA = "001" Then
                SQL = "select DATEADD(HH,-2,GETDATE()) as sql_date"
            ElseIf xDATE = "D2" And AREA = "003" Then
                SQL = "select DATEADD(HH,-15,GETDATE()) as sql_date"
            ElseIf xDATE = "GT" Then
                SQL = " SELECT DATEADD(HH, -15,  GETDATE()) AS SQL_DATE " 'DEBUG 240328
            End If
            cmd = New SqlCommand(SQL, cn)
            ' For one specific login name the server is not queried and a fixed date string is
            ' returned, for any code.
            If Pub.NAM <> "TESTUSER01" Then
                xDATES = Format(cmd.ExecuteScalar, "yyyyMMdd")
            Else
                xDATES = "20010101"
            End If

            Return xDATES

        Catch ex As Exception
            MsgLogBox(ex)
            Return Nothing
        End Try

    End Function

    Public Function SQLServer_Time() As String
        Dim cmd As SqlCommand
        Dim SQL As String

        Try
            SQL = " SELECT GETDATE() AS SQL_DATE "

            cmd = New SqlCommand(SQL, cn)
            Dim rtn As String
            rtn = Format(cmd.ExecuteScalar, "HHmmss")

            Return rtn

        Catch ex As Exception
            MsgLogBox(ex)
            Return Nothing
        End Try

    End Function

    Public Function SQLServer_Time2() As String
        Dim cmd As SqlCommand
        Dim SQL As String

        Try
            SQL = " SELECT GETDATE() AS SQL_DATE "

            cmd = New SqlCommand(SQL, cn)
            Dim rtn As String
            rtn = Format(cmd.ExecuteScalar, "HH:mm:ss")

            Return rtn

        Catch ex As Exception
            MsgLogBox(ex)
            Return Nothing
        End Try
    End Function

    Public Function SQLServer_Now_Word() As String
        'REPORT에서 일시 표시
        Try
            Dim xDate As String
            Dim xTime As String
            Dim SQL As String

            xDate = SQLServer_Date()
            ' Slices the yyyyMMdd string from SQLServer_Date into year, month and day, each
            ' followed by its Korean unit suffix.
            xDate = Mid(Trim(xDate), 1, 4) & "년 " & Mid(Trim(xDate), 5, 2) & "월 " & Mid(Trim(xDate), 7, 2) & "일 "

            xTime = SQLServer_Time()

            ' The DATEPART WEEKDAY numbering depends on the server's DATEFIRST setting; with the
            ' default US setting, 1 is Sunday.
            SQL = " SELECT CASE WHEN(DATEPART(WEEKDAY, GETDATE()) = '1') THEN '(일)'  "
            SQL = SQL & "     WHEN(DATEPART(WEEKDAY, GETDATE()) = '2') THEN '(월)'  "
            SQL = SQL & "     WHEN(DATEPART(WEEKDAY, GETDATE()) = '3') THEN '(화)'  "
            SQL = SQL & "     WHEN(DATEPART(WEEKDAY, GETDATE()) = '4') THEN '(수)'  "
            SQL = SQL & "     WHEN(DATEPART(WEEKDAY, GETDATE()) = '5') THEN '(목)'  "
            SQL = SQL & "     WHEN(DATEPART(WEEKDAY, GETDATE()) = '6') THEN '(금)'  "
            SQL = SQL & "     WHEN(DATEPART(WEEKDAY, GETDATE()) = '7') THEN '(토)' END + ' ' + "
            ' Style 25 is "yyyy-mm-dd hh:mi:ss.mmm". Six characters from position 11 give " hh:mi"
            ' with a leading space, so the query returns the weekday label, then two spaces, then
            ' hours and minutes.
            SQL = SQL & " SUBSTRING(CONVERT(NVARCHAR(20), GETDATE(), 25), 11, 6)  "

            Dim cmd As SqlCommand
            cmd = New SqlCommand(SQL, cn)
            xTime = cmd.ExecuteScalar

            Dim xRet As String
            ' The date and the weekday/time come from separate GETDATE reads.
            xRet = xDate & xTime
            Return xRet
        Catch ex As Exception
            MsgLogBox(ex)
            Return Nothing
        End Try
    End Function

    Public Function PrcDR(ByVal ProcName As String, ByRef Con As SqlConnection, ParamArray Param() As Object) As SqlDataReader
        'SqlDataReader 객체를 반환

        Dim SQL As String, cmd As SqlCommand
        Dim i As Integer

        Try
            ' Builds an EXEC statement whose arguments are all quoted string literals with single
            ' quotes doubled; a Nothing argument becomes ''. For example, ("P", cn, "A'B", 5)
            ' gives EXEC P 'A''B',  '5'. With no arguments, UBound is -1 and the statement is just
            ' EXEC ProcName.
            SQL = "EXEC " & ProcName

            If Not IsNothing(Param) Then
                For i = 0 To UBound(Param)
                    If i <> UBound(Param) Then
                        SQL = SQL & " '" & Replace(Param(i) & "", "'", "''") & "', "
                    Else
                        SQL = SQL & " '" & Replace(Param(i) & "", "'", "''") & "' "
                    End If
                Next
            End If
            cmd = New SqlCommand(SQL, Con)
            ' The reader is returned open. The caller must close it before running another command
            ' on the same connection.
            Return cmd.ExecuteReader

        Catch ex As Exception
            MsgLogBox(ex)
            Return Nothing

        Finally

        End Try

    End Function


    ''' <summary>
    ''' Builds the same EXEC text as PrcDR and fills the result into a table named "SP".
    ''' </summary>
    Public Function PrcDS(ByVal ProcName As String, ByRef Con As SqlConnection, ParamArray Param() As Object) As DataSet
        'DataSet 객체를 반환

        Dim SQL As String
        Dim Da As SqlDataAdapter
        Dim Ds As DataSet
        Dim i As Integer

        Da = New SqlDataAdapter
        Ds = New DataSet

        'DataSet 정의
        Try
            SQL = "EXEC " & ProcName
            If Not IsNothing(Param) Then
                For i = 0 To UBound(Param)
                    If i <> UBound(Param) Then
                        SQL = SQL & " '" & Replace(Param(i) & "", "'", "''") & "', "
                    Else
                        SQL = SQL & " '" & Replace(Param(i) & "", "'", "''") & "' "
                    End If

                    If Not IsNothing(Param(i)) Then
                        If IsNumeric(Param(i)) = True Then
                        ElseIf InStr(Param(i).ToString, "업무") >= 1 Or InStr(Param(i).ToString, "수불") >= 1 Then
                        ElseIf InStr(Param(i).ToString, "가공") >= 1 Then
                        ElseIf InStr(Param(i).ToString, "완성") >= 1 Or InStr(Param(i).ToString, "출고") >= 1 Then
                        ElseIf InStr(Param(i).ToString, "염색") >= 1 Then
                        ElseIf InStr(Param(i).ToString, "CUNGGU") >= 1 Then

                        ElseIf InStr(Param(i).ToString, "실물재고조사표") >= 1 Then
                        Else
                            Dim RRR As String
                            RRR = Param(i)
                        End If
                    End If
                Next
            End If

            Da.SelectCommand = New SqlCommand(SQL, Con)
            ' 18000 seconds allows up to five hours per call.
            Da.SelectCommand.CommandTimeout = 18000
            Da.Fill(Ds, "SP")
            Return Ds
        Catch ex As Exception
            MsgLogBox(ex)
            Return Nothing
        Finally
            ' The Return value is already captured before Finally runs, so clearing the locals
            ' does not affect the DataSet the caller receives.
            Da = Nothing
            Ds = Nothing
        End Try

    End Function


    ''' <summary>
    ''' Differs from PrcDS only in that the last argument, when numeric, is sent unquoted. It also
    ''' keeps the default 30-second command timeout.
    ''' </summary>
    Public Function PrcDS_M(ByVal ProcName As String, ByRef Con As SqlConnection, ParamArray Param() As Object) As DataSet
        'DataSet 객체를 반환

        Dim SQL As String
        Dim Da As SqlDataAdapter
        Dim Ds As DataSet
        Dim i As Integer

        Da = New SqlDataAdapter
        Ds = New DataSet

        'DataSet 정의

        Try
            SQL = "EXEC " & ProcName
            If Not IsNothing(Param) Then
                For i = 0 To UBound(Param)
                    If i <> UBound(Param) Then
                        SQL = SQL & " '" & Replace(Param(i) & "", "'", "''") & "', "
                    ElseIf IsNumeric(Param(i)) Then
                        ' The invariant culture keeps '.' as the decimal separator whatever the
                        ' client culture. For example, 1.5 is sent as 1.5 rather than '1.5'.
                        SQL = SQL & " " & CDec(Param(i)).ToString(CultureInfo.InvariantCulture) & " "
                    Else
                        SQL = SQL & " '" & Replace(Param(i) & "", "'", "''") & "' "
                    End If
                Next
            End If

            Da.SelectCommand = New SqlCommand(SQL, Con)
            Da.Fill(Ds, "SP")
            Return Ds

        Catch ex As Exception
            MsgLogBox(ex)
            Return Nothing

        Finally
            Da = Nothing
            Ds = Nothing
        End Try

    End Function

    ''' <summary>
    ''' Runs the given SQL text unchanged and returns an open reader, which the caller must close.
    ''' </summary>
    Public Function SqlDR(ByVal SQL As String, ByRef Con As SqlConnection) As SqlDataReader
        'SqlDataReader 객체를 반환
        Dim cmd As SqlCommand

        Try
            cmd = New SqlCommand(SQL, Con)
            Return cmd.ExecuteReader

        Catch ex As Exception
            MsgLogBox(ex)
            Return Nothing

        Finally

        End Try

    End Function

    ''' <summary>
    ''' The result lands in a table named "T1" with a 600-second timeout. Fill leaves an open
    ''' connection open and closes one it opened itself.
    ''' </summary>
    Public Function SqlDS(ByVal SQL As String, ByRef Con As SqlConnection) As DataSet
        'DataSet 객체를 반환
        Dim Da As SqlDataAdapter
        Dim Ds As DataSet

        Da = New SqlDataAdapter
        Ds = New DataSet

        Try
            Da.SelectCommand = New SqlCommand(SQL, Con)
            Da.SelectCommand.CommandTimeout = 600
            Da.Fill(Ds, "T1")

            Return Ds
        Catch ex As Exception
            MsgLogBox(ex)
            Return Nothing
        Finally

            Da = Nothing
            Ds = Nothing

        End Try
    End Function


    ''' <summary>
    ''' BEGIN TRAN starts a transaction on cn's session. Commands sent through cn then join it until
    ''' COMMITTRAN or ROLLBACKTRAN, so cn must stay open between these calls.
    ''' </summary>
    Public Sub BEGINTRAN()
        Try
            Dim SQL As String
            Dim cmd As SqlCommand

            SQL = "BEGIN TRAN"
            cmd = New SqlCommand(SQL, cn)
            Call SqlDS(SQL, cn)

        Catch ex As Exception
            MsgLogBox(ex)

        End Try
    End Sub

    Public Sub ROLLBACKTRAN()
        Try
            Dim SQL As String
            Dim cmd As SqlCommand

            SQL = "ROLLBACK TRAN"
            cmd = New SqlCommand(SQL, cn)
            Call SqlDS(SQL, cn)

        Catch ex As Exception
            MsgLogBox(ex)

        End Try
    End Sub

    Public Sub COMMITTRAN()
        Try
            Dim SQL As String
            Dim cmd As SqlCommand

            SQL = "COMMIT TRAN"
            cmd = New SqlCommand(SQL, cn)
            Call SqlDS(SQL, cn)

        Catch ex As Exception
            MsgLogBox(ex)

        End Try
    End Sub

    ''' <summary>
    ''' Reads CLASS_NAME from the single TCF011 row with these three codes and converts it to Double
    ''' on return. An empty result or a failed query raises an error to the caller, because nothing
    ''' is caught here.
    ''' </summary>
    Public Function modifiable_period() As Double
        SQL = " SELECT CLASS_NAME FROM TCF011 WHERE UPMUGU_CODE = '30' AND BULRU_CODE = '47' AND CLASS_CODE = '1' "
        DS01 = SqlDS(SQL, cn)

        Return DS01.Tables(0).Rows(0).Item("CLASS_NAME")
    End Function

    Public Function REALSTOCK_DATE_CHECK(JDATE As Object) As Boolean
        ' Returns True when JDATE equals any STD_DATE in the five tables once slashes are removed
        ' from STD_DATE. A stored yyyy/MM/dd therefore matches a yyyyMMdd argument.
        SQL = " SELECT * FROM (
                            SELECT DISTINCT STD_DATE FROM MK_REAL_FAB 
                        UNION
                        SELECT DISTINCT STD_DATE FROM MK_NIGHT_FAB2
                        UNION
                        SELECT DISTINCT STD_DATE FROM MK_REAL_FAC
                        UNION
                        SELECT DISTINCT STD_DATE FROM MK_NIGHT_FAC2
                        UNION
                        SELECT DISTINCT STD_DATE FROM MK_REAL_YARN
                        ) A WHERE REPLACE(STD_DATE,'/','')  = '" & Replace(JDATE & "", "'", "''") & "' "
        DS01 = SqlDS(SQL, cn)

        If DS01.Tables(0).Rows.Count <> 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Function SEARCH_RPTNO(PRGTAG As Object) As Boolean
        ' The known prefixes map to fixed PRGTAG keys: KNIT tags use NODE03, while SALES and
        ' BUYING tags use NODE3. The prefix lengths (15, 16, 17) match each literal exactly.
        If Mid(PRGTAG, 1, 15) = "RPTNO_0301_KNIT" Then
            SQL = " SELECT RPTNO FROM T_PGLIST_RPT_BASIC "
            SQL += "WHERE PRGTAG = 'NODE03_RPTNO_0301' AND RPTNO <> '' "
        ElseIf Mid(PRGTAG, 1, 16) = "RPTNO_0301_SALES" Then
            SQL = " SELECT RPTNO FROM T_PGLIST_RPT_BASIC "
            SQL += "WHERE PRGTAG = 'NODE3_RPTNO_0301' AND RPTNO <> '' "
        ElseIf Mid(PRGTAG, 1, 15) = "RPTNO_0323_KNIT" Then
            SQL = " SELECT RPTNO FROM T_PGLIST_RPT_BASIC "
            SQL += "WHERE PRGTAG = 'NODE03_RPTNO_0323' AND RPTNO <> '' "
        ElseIf Mid(PRGTAG, 1, 17) = "RPTNO_0323_BUYING" Then
            SQL = " SELECT RPTNO FROM T_PGLIST_RPT_BASIC "
            SQL += "WHERE PRGTAG = 'NODE3_RPTNO_0323' AND RPTNO <> '' "
        ElseIf Mid(PRGTAG, 1, 15) = "RPTNO_0331_KNIT" Then
            SQL = " SELECT RPTNO FROM T_PGLIST_RPT_BASIC "
            SQL += "WHERE PRGTAG = 'NODE03_RPTNO_0331' AND RPTNO <> '' "
        ElseIf Mid(PRGTAG, 1, 17) = "RPTNO_0331_BUYING" Then
            SQL = " SELECT RPTNO FROM T_PGLIST_RPT_BASIC "
            SQL += "WHERE PRGTAG = 'NODE3_RPTNO_0331' AND RPTNO <> '' "
        Else
            SQL = " SELECT RPTNO FROM T_PGLIST_RPT_BASIC "
            ' Takes ten characters from the first "R", so "XRPTNO_0401_A" searches LIKE
            ' '%RPTNO_0401%'. In LIKE, "_" matches any single character. PRGTAG must contain an
            ' "R"; otherwise Mid is called with start 0 and throws.
            SQL = SQL & "WHERE PRGTAG LIKE '%" & Replace(Mid(PRGTAG, InStr(PRGTAG, "R"), 10), "'", "''") & "%' AND RPTNO <> '' "
        End If

        DS01 = SqlDS(SQL, cn)
        If DS01.Tables(0).Rows.Count <> 0 Then
            ' With no ORDER BY, the first row is whichever the server returns first. cPRGTAG gets
            ' its RPTNO, or "" when nothing matches, and the function itself always returns True.
            cPRGTAG = DS01.Tables(0).Rows(0).Item("RPTNO")
        Else
            cPRGTAG = ""
        End If

        Return True
    End Function


End Module
