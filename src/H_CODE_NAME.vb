Imports System.Data.SqlClient
Imports FarPoint.Win.Spread

'----------------------------------------------------------------------------------------------------
''' <summary>
''' " 보조 검색화면 " : the code and name lookups (H_CALDANOR4471, H_CALDANOR7171, H_DESIGN, H_DYESMACHINE,
''' H_NO, H_RECIPE). Each gives its title, the column sent back in RetValue, its column heads and its query.
''' </summary>
Public MustInherit Class H_CODE_NAME

    Private Dsu01 As Integer

    Private wTITLE As String
    Private wRET_COL As Integer

    ''' <summary>
    ''' 생성자
    ''' </summary>
    Protected Sub New(ByRef Value As C_Pipe, ByVal TITLE As String, ByVal RET_COL As Integer, Optional ByVal CODE_HEAD As String = "코드", Optional ByVal NAME_HEAD As String = "명칭")
        InitializeComponent()

        Name = Me.GetType().Name
        wTITLE = TITLE
        wRET_COL = RET_COL
        vS1_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = CODE_HEAD
        vS1_Sheet1.Columns.Get(0).Label = CODE_HEAD
        vS1_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = NAME_HEAD
        vS1_Sheet1.Columns.Get(1).Label = NAME_HEAD
        'Pipe 생성
        Pipe = Value
        '현재폼의 Pipe에 응답Form은 현재Form
        Pipe.Response = Me
    End Sub

    Private Sub B_HELP2_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        'Spread 초기화
        SPR_SET(vS1, 0, 0, 1, FarPoint.Win.Spread.OperationMode.RowMode, True, True, False, False)

        Text = wTITLE
        MenuEnabled = False
        MultiSelect = False
        W1_Head = 2

        '최초 자료 SELECT
        DATA_SEARCH01(W1_Head)

    End Sub

    ''' <summary>
    ''' Column RET_COL goes back in RetValue and the code in RetKey; a row without a code keeps the
    ''' dialog open.
    ''' </summary>
    Public Overridable Sub btnBR1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnBR1.Click

        Dim wRow As Integer = vS1.ActiveSheet.ActiveRowIndex

        If getData(vS1, 0, wRow) <> "" Then
            Pipe.RetValue = Trim(CStr(getData(vS1, wRET_COL, wRow)))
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
    ''' The lookup's query, with CODE and NAME columns, on the search text.
    ''' </summary>
    Protected MustOverride Function SEARCH_COMMAND() As SqlCommand

    ''' <summary>
    ''' 자료검색 : the rows of SEARCH_COMMAND, the code in column 0 and the name in column 1.
    ''' </summary>
    Public Overrides Function DATA_SEARCH01(ByVal Head_No As Integer) As Boolean

        Try
            Dim Drow As DataRow
            Dim Drow_cnt As Integer = 0
            Dim Ds As New DataSet

            SPR_CLEAR(vS1, 0, 1, 1)
            btnBR1.Enabled = False

            Dim Da As New SqlDataAdapter(SEARCH_COMMAND())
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
