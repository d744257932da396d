Imports System.Data.SqlClient

'----------------------------------------------------------------------------------------------------
''' <summary>
''' " 보조 검색화면 ([H_RECIPE]) " : 처방코드 선택 (CALDANOR1273 의 RECIPE_CODE)
''' </summary>
Public Class H_RECIPE
    Inherits H_CODE_NAME

    Private wLSORT As String
    Private wXDATE As String

    ''' <summary>
    ''' 생성자
    ''' </summary>
    Public Sub New(ByRef Value As C_Pipe, ByVal LSORT As String, ByVal XDATE As String)
        MyBase.New(Value, My.rs.Name.rsH_RECIPE_CODE & "[H_RECIPE]", 0, "처방코드", "작업일자")

        wLSORT = LSORT
        ' XDATE, when given, leaves out recipes first used after that date.
        wXDATE = XDATE
    End Sub

    ''' <summary>
    ''' 자료검색 : the recipe codes used in CALDANOR1273 for the class LSORT, with their last work date.
    ''' </summary>
    Protected Overrides Function SEARCH_COMMAND() As SqlCommand

        SQL = "SELECT RECIPE_CODE AS CODE, MAX(ISNULL(K1273_JDATE, '')) AS NAME " & vbCrLf
        SQL &= "  FROM CALDANOR1273 " & vbCrLf
        SQL &= " WHERE RECIPE_CODE <> '' " & vbCrLf
        SQL &= "   AND (@LSORT = '' OR K1273_LSORT = @LSORT) " & vbCrLf
        SQL &= "   AND (@XDATE = '' OR K1273_JDATE <= @XDATE) " & vbCrLf
        SQL &= "   AND RECIPE_CODE LIKE @CODE " & vbCrLf
        SQL &= " GROUP BY RECIPE_CODE " & vbCrLf
        SQL &= " ORDER BY RECIPE_CODE "

        Dim Cmd As New SqlCommand(SQL, cn)
        Cmd.Parameters.AddWithValue("@LSORT", If(wLSORT, ""))
        Cmd.Parameters.AddWithValue("@XDATE", If(wXDATE, ""))
        Cmd.Parameters.AddWithValue("@CODE", "%" & objSearch.Data & "%")
        Return Cmd

    End Function

End Class
