Imports System.Data.SqlClient

'----------------------------------------------------------------------------------------------------
''' <summary>
''' " 보조 검색화면 ([H_DESIGN]) " : 디자인 선택 (T_DESIGN 의 DESIGN_CODE, DESIGN_NAME)
''' </summary>
Public Class H_DESIGN
    Inherits H_CODE_NAME

    ''' <summary>
    ''' 생성자
    ''' </summary>
    Public Sub New(ByRef Value As C_Pipe, ByVal GCHK As String)
        MyBase.New(Value, My.rs.Name.rsH_DESIGN & "[H_DESIGN]", 1, "코드", "디자인명")

        ' OBJ_DESIGN puts the current text ahead of GCHK, joined by "^"; the text becomes the
        ' first search.
        If InStr(GCHK, "^") > 0 Then
            objSearch.Data = Split(GCHK, "^")(0)
        End If
    End Sub

    ''' <summary>
    ''' 자료검색 : T_DESIGN rows whose name contains the search text.
    ''' </summary>
    Protected Overrides Function SEARCH_COMMAND() As SqlCommand

        SQL = "SELECT ISNULL(DESIGN_CODE, '') AS CODE, ISNULL(DESIGN_NAME, '') AS NAME " & vbCrLf
        SQL &= "  FROM T_DESIGN " & vbCrLf
        SQL &= " WHERE DESIGN_NAME LIKE @NAME " & vbCrLf
        SQL &= " ORDER BY DESIGN_CODE "

        Dim Cmd As New SqlCommand(SQL, cn)
        Cmd.Parameters.AddWithValue("@NAME", "%" & objSearch.Data & "%")
        Return Cmd

    End Function

End Class
