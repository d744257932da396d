Imports System.Data.SqlClient

'----------------------------------------------------------------------------------------------------
''' <summary>
''' " 보조 검색화면 ([H_DYESMACHINE]) " : 염색기 호기 선택 (T_DYESMACHINE 의 MACHINE_CODE, MACHINE_NAME)
''' </summary>
Public Class H_DYESMACHINE
    Inherits H_CODE_NAME

    ''' <summary>
    ''' 생성자
    ''' </summary>
    Public Sub New(ByRef Value As C_Pipe, ByVal GCHK As String)
        MyBase.New(Value, My.rs.Name.rsH_Machine & "[H_DYESMACHINE]", 1, "코드", "호기명")
    End Sub

    ''' <summary>
    ''' 자료검색 : T_DYESMACHINE rows whose name contains the search text.
    ''' </summary>
    Protected Overrides Function SEARCH_COMMAND() As SqlCommand

        SQL = "SELECT ISNULL(MACHINE_CODE, '') AS CODE, ISNULL(MACHINE_NAME, '') AS NAME " & vbCrLf
        SQL &= "  FROM T_DYESMACHINE " & vbCrLf
        SQL &= " WHERE MACHINE_NAME LIKE @NAME " & vbCrLf
        SQL &= " ORDER BY MACHINE_CODE "

        Dim Cmd As New SqlCommand(SQL, cn)
        Cmd.Parameters.AddWithValue("@NAME", "%" & objSearch.Data & "%")
        Return Cmd

    End Function

End Class
