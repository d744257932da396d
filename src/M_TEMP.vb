' Five lookups each run a parameterized SELECT through the shared connection cn, filtering a
' remote table by SJCODE plus one or two other columns. When a row matches, the first one is read
' and passed to the matching T_ module's MOVE routine; when none match, that module's CLEAR
' routine runs instead. The Boolean result tells the caller which branch ran. Any exception,
' including one from a connection that is not open, goes to MsgLogBox and yields False without
' clearing.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient

Module M_TEMP

    Public Function SEARCH_FABRIC_3(SJCODE As String, ECODE As String) As Boolean
        Try
            Dim SQL = " SELECT * FROM LANDENIX.GALVORIA.DBO.T_FABRIC "
            ' The tab characters are only whitespace to SQL Server, so the clause still reads
            ' SJCODE = @SJCODE.
            SQL = SQL & " WHERE SJCODE" & vbTab & vbTab & " = @SJCODE "
            SQL = SQL & "   AND ECODE" & vbTab & vbTab & " = @ECODE "
            Dim Cm = New SqlCommand(SQL, cn)
            ' If turns Nothing into an empty string, so the parameter always has a value and a
            ' Nothing argument matches only rows whose column holds an empty string, never NULL.
            Cm.Parameters.AddWithValue("@SJCODE", If(SJCODE, ""))
            Cm.Parameters.AddWithValue("@ECODE", If(ECODE, ""))
            Using rd As SqlDataReader = Cm.ExecuteReader()
            ' An empty result clears the fabric fields before returning False, so callers do not
            ' see values from an earlier lookup.
            If rd.HasRows = False Then
                T_FABRIC.CLEAR_FABRIC()
                rd.Close()
                Return False
            End If
            ' Only the first row is read; with no ORDER BY, the row copied when several match
            ' depends on the order the server returns them in.
            rd.Read()
            T_FABRIC.MOVE_FABRIC(rd)
            rd.Close()
            Return True
            End Using
        Catch ex As Exception
            ' This path skips CLEAR_FABRIC, so after an error T_FABRIC keeps whatever values it
            ' held before the call.
            MsgLogBox(ex)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Works the same way as SEARCH_FABRIC_3 but against the buyer table, filling or clearing
    ''' T_BUYER.
    ''' </summary>
    Public Function SEARCH_BUYER_3(SJCODE As String, ECODE As String) As Boolean
        Try
            Dim SQL = " SELECT * FROM LANDENIX.GALVORIA.DBO.T_BUYER "
            SQL = SQL & " WHERE SJCODE" & vbTab & vbTab & " = @SJCODE "
            SQL = SQL & "   AND ECODE" & vbTab & vbTab & " = @ECODE "
            Dim Cm = New SqlCommand(SQL, cn)
            Cm.Parameters.AddWithValue("@SJCODE", If(SJCODE, ""))
            Cm.Parameters.AddWithValue("@ECODE", If(ECODE, ""))
            Using rd As SqlDataReader = Cm.ExecuteReader()
            If rd.HasRows = False Then
                T_BUYER.CLEAR_BUYER()
                rd.Close()
                Return False
            End If
            rd.Read()
            T_BUYER.MOVE_BUYER(rd)
            rd.Close()
            Return True
            End Using
        Catch ex As Exception
            MsgLogBox(ex)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Uses FNAME in place of ECODE as the second filter; the rest matches SEARCH_FABRIC_3.
    ''' </summary>
    Public Function SEARCH_FABRIC_2(SJCODE As String, FNAME As String) As Boolean
        Try
            Dim SQL = " SELECT * FROM LANDENIX.GALVORIA.DBO.T_FABRIC "
            SQL = SQL & " WHERE SJCODE" & vbTab & vbTab & " = @SJCODE "
            SQL = SQL & "   AND FNAME" & vbTab & vbTab & " = @FNAME "
            Dim Cm = New SqlCommand(SQL, cn)
            Cm.Parameters.AddWithValue("@SJCODE", If(SJCODE, ""))
            Cm.Parameters.AddWithValue("@FNAME", If(FNAME, ""))
            Using rd As SqlDataReader = Cm.ExecuteReader()
            If rd.HasRows = False Then
                T_FABRIC.CLEAR_FABRIC()
                rd.Close()
                Return False
            End If
            rd.Read()
            T_FABRIC.MOVE_FABRIC(rd)
            rd.Close()
            Return True
            End Using
        Catch ex As Exception
            MsgLogBox(ex)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' All three conditions must hold, so a row is found only when SJCODE, KSEL and KNAME all match
    ''' exactly.
    ''' </summary>
    Public Function SEARCH_BASIC_2(SJCODE As String, KSEL As String, KNAME As String) As Boolean
        Try
            Dim SQL = " SELECT * FROM LANDENIX.GALVORIA.DBO.T_BASIC "
            SQL = SQL & " WHERE SJCODE" & vbTab & vbTab & " = @SJCODE "
            SQL = SQL & "   AND KSEL" & vbTab & vbTab & " = @KSEL "
            SQL = SQL & "   AND KNAME" & vbTab & vbTab & " = @KNAME "
            Dim Cm = New SqlCommand(SQL, cn)
            Cm.Parameters.AddWithValue("@SJCODE", If(SJCODE, ""))
            Cm.Parameters.AddWithValue("@KSEL", If(KSEL, ""))
            Cm.Parameters.AddWithValue("@KNAME", If(KNAME, ""))
            Using rd As SqlDataReader = Cm.ExecuteReader()
            If rd.HasRows = False Then
                T_BASIC.CLEAR_BASIC()
                rd.Close()
                Return False
            End If
            rd.Read()
            T_BASIC.MOVE_BASIC(rd)
            rd.Close()
            Return True
            End Using
        Catch ex As Exception
            MsgLogBox(ex)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Matches buyers by BNAME instead of ECODE; otherwise it behaves like SEARCH_BUYER_3.
    ''' </summary>
    Public Function SEARCH_BUYER_2(SJCODE As String, BNAME As String) As Boolean
        Try
            Dim SQL = " SELECT * FROM LANDENIX.GALVORIA.DBO.T_BUYER "
            SQL = SQL & " WHERE SJCODE" & vbTab & vbTab & " = @SJCODE "
            SQL = SQL & "   AND BNAME" & vbTab & vbTab & " = @BNAME "
            Dim Cm = New SqlCommand(SQL, cn)
            Cm.Parameters.AddWithValue("@SJCODE", If(SJCODE, ""))
            Cm.Parameters.AddWithValue("@BNAME", If(BNAME, ""))
            Using rd As SqlDataReader = Cm.ExecuteReader()
            If rd.HasRows = False Then
                T_BUYER.CLEAR_BUYER()
                rd.Close()
                Return False
            End If
            rd.Read()
            T_BUYER.MOVE_BUYER(rd)
            rd.Close()
            Return True
            End Using
        Catch ex As Exception
            MsgLogBox(ex)
            Return False
        End Try
    End Function

End Module
