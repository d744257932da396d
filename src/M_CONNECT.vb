Imports System.Data.SqlClient

''' <summary>
''' A second connection to the logged-in database and its adapter, for the report screens that
''' fill their own tables (HAND_STAMP, frm_TEST_IMAGE01_NEW).
''' </summary>
Module M_CONNECT

    Public SqlCon As SqlConnection
    Public Adt As SqlDataAdapter

    ''' <summary>
    ''' Opens SqlCon on the server and database of the login, unless it is already open.
    ''' </summary>
    Public Sub connection()
        If SqlCon IsNot Nothing AndAlso SqlCon.State = ConnectionState.Open Then Exit Sub
        SqlCon = New SqlConnection
        M_G_DB.SQLServer_Connection(SqlCon, Nothing, False)
    End Sub

End Module
