Imports System.Data.SqlClient

'----------------------------------------------------------------------------------------------------
''' <summary>
''' " 보조 검색화면 ([H_NO]) " : 실물재고 NO 선택 (CALDANOR9000 의 K9000_NO, 렉구분 K9000_RACK)
''' </summary>
Public Class H_NO
    Inherits H_CODE_NAME

    Private wTYPE As String

    ''' <summary>
    ''' 생성자
    ''' </summary>
    Public Sub New(ByRef Value As C_Pipe, ByVal SEL As String, ByVal TYPE As String, Optional ByVal NO_SEL As String = "", Optional ByVal FLAG As String = "")
        MyBase.New(Value, My.rs.Name.rsH_NO & "[H_NO]", 0, "NO", "렉")

        ' TYPE is the rack code (001 to 004) chosen on the caller; empty lists every rack.
        wTYPE = TYPE
    End Sub

    ''' <summary>
    ''' 자료검색 : the stock numbers (K9000_NO) recorded in CALDANOR9000, of the rack TYPE when one is given.
    ''' </summary>
    Protected Overrides Function SEARCH_COMMAND() As SqlCommand

        SQL = "SELECT DISTINCT ISNULL(K9000_NO, '') AS CODE, ISNULL(K9000_RACK, '') AS NAME " & vbCrLf
        SQL &= "  FROM CALDANOR9000 " & vbCrLf
        SQL &= " WHERE K9000_NO <> '' " & vbCrLf
        SQL &= "   AND (@RACK = '' OR K9000_RACK = @RACK) " & vbCrLf
        SQL &= "   AND K9000_NO LIKE @NO " & vbCrLf
        SQL &= " ORDER BY CODE "

        Dim Cmd As New SqlCommand(SQL, cn)
        Cmd.Parameters.AddWithValue("@RACK", If(wTYPE, ""))
        Cmd.Parameters.AddWithValue("@NO", "%" & objSearch.Data & "%")
        Return Cmd

    End Function

End Class
