Imports System.Data.SqlClient

'----------------------------------------------------------------------------------------------------
''' <summary>
''' " 보조 검색화면 ([H_CALDANOR7171]) " : CALDANOR7171 기초코드 선택 (K7171_KSEL 구분별 K7171_KCODE, K7171_KNAME)
''' </summary>
Public Class H_CALDANOR7171
    Inherits H_CODE_NAME

    Private wSEL As String

    ''' <summary>
    ''' 생성자
    ''' </summary>
    Public Sub New(ByRef Value As C_Pipe, ByVal SEL As String, ByVal TYPE As String, ByVal DGUBN As String)
        MyBase.New(Value, My.rs.Name.rsH_Basic & "[H_CALDANOR7171]", 1)

        ' TYPE and DGUBN narrow nothing here; the category SEL alone picks the codes.
        wSEL = SEL
    End Sub

    ''' <summary>
    ''' 자료검색 : CALDANOR7171 codes of the category SEL (K7171_KSEL) whose name contains the search text.
    ''' </summary>
    Protected Overrides Function SEARCH_COMMAND() As SqlCommand

        SQL = "SELECT ISNULL(K7171_KCODE, '') AS CODE, ISNULL(K7171_KNAME, '') AS NAME " & vbCrLf
        SQL &= "  FROM CALDANOR7171 " & vbCrLf
        SQL &= " WHERE K7171_KSEL = @KSEL " & vbCrLf
        SQL &= "   AND K7171_KNAME LIKE @KNAME " & vbCrLf
        SQL &= " ORDER BY K7171_KCODE "

        Dim Cmd As New SqlCommand(SQL, cn)
        Cmd.Parameters.AddWithValue("@KSEL", If(wSEL, ""))
        Cmd.Parameters.AddWithValue("@KNAME", "%" & objSearch.Data & "%")
        Return Cmd

    End Function

End Class
