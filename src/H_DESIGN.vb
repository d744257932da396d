Imports System.Data.SqlClient
Imports FarPoint.Win.Spread

'----------------------------------------------------------------------------------------------------
''' <summary>
''' " 보조 검색화면 ([H_DESIGN]) " : 디자인 선택 (T_DESIGN 의 DESIGN_CODE, DESIGN_NAME)
''' </summary>
Public Class H_DESIGN

    Private Dsu01 As Integer

    ''' <summary>
    ''' 생성자
    ''' </summary>
    Public Sub New(ByRef Value As C_Pipe, ByVal GCHK As String)
        InitializeComponent()

        ' OBJ_DESIGN puts the current text ahead of GCHK, joined by "^"; the text becomes the
        ' first search.
        If InStr(GCHK, "^") > 0 Then
            objSearch.Data = Split(GCHK, "^")(0)
        End If
        'Pipe 생성
        Pipe = Value
        '현재폼의 Pipe에 응답Form은 현재Form
        Pipe.Response = Me
    End Sub

    Private Sub B_HELP2_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        'Spread 초기화
        SPR_SET(vS1, 0, 0, 1, FarPoint.Win.Spread.OperationMode.RowMode, True, True, False, False)

        Text = My.rs.Name.rsH_DESIGN & "[H_DESIGN]"
        MenuEnabled = False
        MultiSelect = False
        W1_Head = 2

        '최초 자료 SELECT
        DATA_SEARCH01(W1_Head)

    End Sub

    ''' <summary>
    ''' The name goes back in RetValue and the code in RetKey; a row without a code keeps the
    ''' dialog open.
    ''' </summary>
    Public Overridable Sub btnBR1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnBR1.Click

        Dim wRow As Integer = vS1.ActiveSheet.ActiveRowIndex

        If getData(vS1, 0, wRow) <> "" Then
            Pipe.RetValue = Trim(CStr(getData(vS1, 1, wRow)))
            Pipe.RetKey = Trim(CStr(getData(vS1, 0, wRow)))
            Me.Close()
        End If

    End Sub

    Private Sub vS_CellDoubleClick(ByVal sender As Object, ByVal e As CellClickEventArgs) Handles vS1.CellDoubleClick

        ' Row -1 is the column header.
        If e.Row <> -1 Then
            btnBR1.PerformClick()
        End If

    End Sub

    Private Sub vS_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles vS1.KeyDown

        Select Case e.KeyCode
            Case Keys.Enter
                btnBR1.PerformClick()
        End Select

    End Sub

    ''' <summary>
    ''' 자료검색 : T_DESIGN rows whose name contains the search text.
    ''' </summary>
    Public Overrides Function DATA_SEARCH01(ByVal Head_No As Integer) As Boolean

        Try
            Dim Drow As DataRow
            Dim Drow_cnt As Integer = 0
            Dim Ds As New DataSet

            SPR_CLEAR(vS1, 0, 1, 1)
            btnBR1.Enabled = False

            SQL = "SELECT ISNULL(DESIGN_CODE, '') AS CODE, ISNULL(DESIGN_NAME, '') AS NAME " & vbCrLf
            SQL &= "  FROM T_DESIGN " & vbCrLf
            SQL &= " WHERE DESIGN_NAME LIKE @NAME " & vbCrLf
            SQL &= " ORDER BY DESIGN_CODE "

            Dim Cmd As New SqlCommand(SQL, cn)
            Cmd.Parameters.AddWithValue("@NAME", "%" & objSearch.Data & "%")
            Dim Da As New SqlDataAdapter(Cmd)
            Da.Fill(Ds)

            If Ds.Tables(0).Rows.Count = 0 Then
                vS1.Visible = True
                MsgBoxEx("[조건]을 만족하는 [자료]가 없습니다.", MsgBoxStyle.OkOnly, Nothing, Nothing, Nothing, "", "", "")
                Return False
            End If

            Dsu01 = Ds.Tables(0).Rows.Count
            If Dsu01 > 10000 Then
                PRG_SET(prg, Me, Dsu01)
            End If

            SPR_CLEAR(vS1, 0, Dsu01, Dsu01)
            vS1.Visible = False

            For Each Drow In Ds.Tables(0).Rows
                PRG_VALUE(prg, Drow_cnt + 1)
                ' The code goes in column 0 and the name in column 1; btnBR1_Click reads them back.
                setData(vS1, 0, Drow_cnt, Drow.Item("CODE"), "", False)
                setData(vS1, 1, Drow_cnt, Drow.Item("NAME"), "", False)
                Drow_cnt = Drow_cnt + 1
            Next

            SPR_END(vS1)
            btnBR1.Enabled = True

            Return True

        Catch ex As Exception
            MsgLogBox(ex)
            Return False
        End Try

    End Function

End Class
