Imports System.Data.SqlClient
Imports System.Windows.Forms

''' <summary>
''' Style numbers: production styles (MK_JSTYLE, without "샘플") and sample numbers (SMP_MAIN),
''' each with its PO or sample number.
''' </summary>
Module T_STYLE

    ''' <summary>
    ''' True when STNO is a known style and, when PONO is given, has that PO number. STNO may be a
    ''' lookup answer "STNO^(PONO)"; its PO number is then used when PONO is empty. FLAG is the
    ''' caller's lookup kind and does not change the check.
    ''' </summary>
    Public Function CHECK_STYLE(ByVal STNO As String, ByVal PONO As String, ByVal FLAG As String) As Boolean
        Try
            Dim xSTNO As String = If(STNO, "")
            Dim xPONO As String = If(PONO, "")
            Dim aSTYLE() As String = GET_SPLIT_STYLE(xSTNO, "^(")
            If aSTYLE.Length >= 2 Then
                xSTNO = aSTYLE(0)
                If xPONO = "" Then xPONO = REPLACE_SYMBOL2(aSTYLE(1))
            End If

            Dim strSQL As String
            strSQL = " SELECT A.STNO FROM ( "
            strSQL = strSQL + "   SELECT PO_NO AS PONO , STYLE_NO AS STNO FROM jwdb_viet.DBO.MK_JSTYLE WHERE STYLE_NO <> '샘플' "
            strSQL = strSQL + "   UNION "
            strSQL = strSQL + "   SELECT SMP_NO AS PONO , STYLE_NO AS STNO FROM jwdb_viet.DBO.SMP_MAIN "
            strSQL = strSQL + " ) A "
            strSQL = strSQL + " WHERE A.STNO <> '' AND A.STNO = @STNO "
            strSQL = strSQL + "   AND (@PONO = '' OR LTRIM(RTRIM(A.PONO)) = @PONO) "

            'Command
            Dim cmd As New SqlCommand(strSQL, cn)
            cmd.Parameters.AddWithValue("@STNO", Trim(xSTNO))
            cmd.Parameters.AddWithValue("@PONO", Trim(xPONO))
            'DataReader
            Dim dr As SqlDataReader
            dr = cmd.ExecuteReader()

            Dim bFound As Boolean = dr.HasRows
            dr.Close()

            Return bFound
        Catch ex As Exception
            MsgBox(ex.Message, 0, "CHECK_STYLE")
            Return False
        End Try
    End Function

End Module
