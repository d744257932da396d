Imports System.Data.SqlClient

'----------------------------------------------------------------------------------------------------
''' <summary>
''' " 보조 검색화면 ([H_CALDANOR4471]) " : CALDANOR4471 코드 선택 (K4471_SEL 구분별 코드와 명칭)
''' </summary>
Public Class H_CALDANOR4471
    Inherits H_CODE_NAME

    Private wSEL As String

    ''' <summary>
    ''' 생성자
    ''' </summary>
    Public Sub New(ByRef Value As C_Pipe, ByVal SEL As String)
        MyBase.New(Value, My.rs.Name.rsH_CALDANOR4471 & "[H_CALDANOR4471]", 1)

        wSEL = SEL
    End Sub

    ''' <summary>
    ''' 자료검색 : CALDANOR4471 rows of the given K4471_SEL whose name contains the search text.
    ''' </summary>
    Protected Overrides Function SEARCH_COMMAND() As SqlCommand

        SQL = "SELECT ISNULL(K4471_CODE, '') AS CODE, ISNULL(K4471_NAME, '') AS NAME " & vbCrLf
        SQL &= "  FROM CALDANOR4471 " & vbCrLf
        SQL &= " WHERE K4471_SEL = @SEL " & vbCrLf
        SQL &= "   AND K4471_NAME LIKE @NAME " & vbCrLf
        SQL &= " ORDER BY K4471_CODE "

        Dim Cmd As New SqlCommand(SQL, cn)
        Cmd.Parameters.AddWithValue("@SEL", If(wSEL, ""))
        Cmd.Parameters.AddWithValue("@NAME", "%" & objSearch.Data & "%")
        Return Cmd

    End Function

End Class
