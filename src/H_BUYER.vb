''' <summary>
''' Shows a buyer lookup dialog: grid vS2 lists starting entries, and choosing one runs a stored
''' procedure whose buyer names and codes fill grid vS1. The constructor binds the caller's C_Pipe,
''' and the selection goes back through its RetValue (names) and RetKey (codes) before the form
''' closes. Load configures both grids and runs a first search. Mouse-up on vS2 searches again,
''' while Enter or a double-click on a data row in vS1 goes through btnBR1_Click. vS2_Check turns
''' the active vS2 row into a start and end word for the search, and DATA_SEARCH01 keeps btnBR1
''' disabled until a result set has loaded.
''' </summary>
Public Class H_BUYER
    Inherits B_HELP2

    ''' <summary>
    ''' Row count of the latest search result; above 10000 the progress bar is set up before the
    ''' grid is filled.
    ''' </summary>
    Dim Dsu01 As Integer
    ''' <summary>
    ''' Holds the GCHK constructor argument for the life of the form.
    ''' </summary>
    Dim wGCHK As String

    Public Sub New(ByRef Value As Calvenex.C_Pipe, ByVal GCHK As String)

        '---------------------------------------------------------------------------------------
        ' FUNCTION명 : New
        ' DESC : 생성자 [H_BUYER]
        '---------------------------------------------------------------------------------------
        ' 디자이너에서 이 호출이 필요합니다.
        InitializeComponent()


        ' InitializeComponent() 호출 뒤에 초기화 코드를 추가하십시오.
        Me.ttpMain.SetToolTip(Me.vS2, "선택한 문자로 시작하는 항목을 검색합니다")
        wGCHK = GCHK
        Me.Pipe = Value
        ' The pipe's Response is set to this form, so the pipe that carries RetValue and RetKey
        ' refers back to the dialog.
        Me.Pipe.Response = Me

    End Sub

    Private Sub B_HELP2_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        '---------------------------------------------------------------------------------------
        ' SUBROUTINE명 : B_HELP2_Load
        '---------------------------------------------------------------------------------------


        Call M_SPREAD.SPR_SET(Me.vS1, 0, 0, 1, FarPoint.Win.Spread.OperationMode.RowMode, True, True, False, False)
        Call M_SPREAD.SPR_SET(Me.vS2, 0, 0, 41, FarPoint.Win.Spread.OperationMode.SingleSelect, True, True, False, False)
        Me.Text = My.rs.Name.rsH_Buyer & "[H_BUYER]"
        Me.MenuEnabled = False
        Me.MultiSelect = False
        ' W1_Head is the header key passed to every search; it starts at 2, and header
        ' double-clicks in vS1 switch it between 1 and 2.
        Me.W1_Head = 2
        ' The first search runs on load, using whatever row of vS2 is active.
        Me.DATA_SEARCH01(Me.W1_Head)
    End Sub

    Public Overridable Sub btnBR1_Click(sender As Object, e As EventArgs) Handles btnBR1.Click
        '---------------------------------------------------------------------------------------
        ' SUBROUTINE명 : btnBR1_Click
        '---------------------------------------------------------------------------------------
        Dim wRow As Integer = Me.vS1.ActiveSheet.ActiveRowIndex

        ' In multi-select mode every non-empty row is returned, each followed by ";", so names A
        ' and B give RetValue "A;B;" and their codes appear the same way in RetKey.
        If Me.MultiSelect = True Then
            Dim Tmp0 As String = ""
            Dim Tmp1 As String = ""
            Dim I As Integer
            Dim I2 As Integer
            For I = 0 To vS1.ActiveSheet.RowCount - 1
                If M_SPREAD.getData(Me.vS1, 0, I) <> "" Then
                    Tmp0 = Tmp0 & M_SPREAD.getData(Me.vS1, 0, I) & ";"
                    Tmp1 = Tmp1 & M_SPREAD.getCell(Me.vS1, 0, I) & ";"
                    I2 = I2 + 1
                End If
            Next I
            Pipe.RetValue = Tmp0
            Pipe.RetKey = Tmp1
            Me.Close()
            Exit Sub
        End If
        ' In single-select mode an empty active row leaves the form open and the pipe unchanged.
        If M_SPREAD.getData(Me.vS1, 0, wRow) <> "" Then
            ' The name goes to RetValue and the cell's key (the buyer code) goes to RetKey, both
            ' trimmed.
            Me.Pipe.RetValue = Trim(M_SPREAD.getData(Me.vS1, 0, wRow))
            Me.Pipe.RetKey = Trim(M_SPREAD.getCell(Me.vS1, 0, wRow))

            Me.Close()
        End If

    End Sub

    Private Sub btnBL1_Click(sender As Object, e As EventArgs) Handles btnBL1.Click

        '---------------------------------------------------------------------------------------
        ' SUBROUTINE명 : btnBL1_Click
        '---------------------------------------------------------------------------------------

    End Sub

    Private Sub vS_CellDoubleClick(ByVal sender As System.Object,
                                   ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles vS1.CellDoubleClick
        '---------------------------------------------------------------------------------------
        ' SUBROUTINE명 : vS_CellDoubleClick
        ' DESC : Enter버튼
        '---------------------------------------------------------------------------------------
        If Me.MultiSelect = True Then

            If sender.Equals(Me.vS1) Then
                ' Row -1 is the column header: a double-click on header column 1 or 2 sets W1_Head
                ' and runs the search again.
                If e.Row = -1 Then
                    If e.Column = 1 Then Me.W1_Head = 1
                    If e.Column = 2 Then Me.W1_Head = 2
                    Me.DATA_SEARCH01(Me.W1_Head)
                    Me.vS1.Focus()

                Else
                    ' Any other row toggles column 0 between 1 and 0 and does not close the form.
                    If M_SPREAD.getData(Me.vS1, 0, Me.vS1.ActiveSheet.ActiveRow.Index) = 1 Then
                        M_SPREAD.setData(Me.vS1, 0, Me.vS1.ActiveSheet.ActiveRow.Index, 0, "", False)
                    Else
                        M_SPREAD.setData(Me.vS1, 0, Me.vS1.ActiveSheet.ActiveRow.Index, 1, "", False)
                    End If
                End If
            End If
            Exit Sub
        End If
        If sender.Equals(Me.vS1) Then
            ' A double-click on a data row confirms the selection through the same path as the
            ' button.
            If e.Row <> -1 Then
                btnBR1.PerformClick()
                Exit Sub
            End If
            ' In single-select mode header column 2 sets W1_Head to 1, and any other header column
            ' sets it to 2.
            If e.Column = 2 Then Me.W1_Head = 1 Else Me.W1_Head = 2
            DATA_SEARCH01(W1_Head)

            Me.vS1.Focus()
        End If
    End Sub

    Private Sub vS_MouseUp(ByVal sender As Object,
                           ByVal e As System.Windows.Forms.MouseEventArgs) Handles vS2.MouseUp
        '---------------------------------------------------------------------------------------
        ' SUBROUTINE명 : vS_MouseUp
        '---------------------------------------------------------------------------------------
        If sender.Equals(Me.vS2) Then
            ' Releasing the mouse on vS2 runs the search again for the row that is now active.
            Call Me.DATA_SEARCH01(Me.W1_Head)
        End If
    End Sub

    Private Sub vS_KeyDown(ByVal sender As System.Object,
                           ByVal e As System.Windows.Forms.KeyEventArgs) Handles vS1.KeyDown
        '---------------------------------------------------------------------------------------
        ' SUBROUTINE명 : vS_KeyDown
        ' DESC : Enter버튼, Spread 값이 변할때
        '---------------------------------------------------------------------------------------
        Select Case e.KeyCode
            ' Enter confirms the active row the same way a double-click does.
            Case Keys.Enter, Keys.Return
                Call Me.btnBR1.PerformClick()
        End Select
    End Sub

    Public Overrides Function DATA_SEARCH01(ByVal Head_No As Integer) As Boolean
        '---------------------------------------------------------------------------------------
        ' FUNCTION명 : DATA_SEARCH01
        '---------------------------------------------------------------------------------------
        Try
            Dim wRow0 As String = ""
            Dim wRow1 As String = ""
            Dim wIndex As Integer = Me.vS1.ActiveSheet.ActiveRowIndex
            Dim iData As Integer = 0
            Dim Dr01 As DataRow
            Dim wRow As Integer = Me.vS2.ActiveSheet.ActiveRowIndex

            ' The result grid is cleared before the query, so an empty or failed search shows no
            ' old rows.
            Call M_SPREAD.SPR_CLEAR(Me.vS1, 0, 1, 1)

            ' Selection stays disabled until rows load; an empty result or an exception returns
            ' with it still off.
            Me.btnBR1.Enabled = False

            ' wRow0 and wRow1 stay empty for the ALL, .. and NUM entries; otherwise they receive
            ' the start and end words.
            Call vS2_Check(wRow0, wRow1)

            ' Parameters in order: the search box text, the active vS2 text, the start word and
            ' the end word.
            M_L_VAR.DS01 = M_G_DB.PrcDS("MELNEVAN_VIET.DBO.SP_RPT_BUYER_SEARCH01_KNITTING",
                                        M_L_VAR.cn,
                                        New Object() {objSearch.Data,
                                                      M_SPREAD.getData(Me.vS2, 0, wRow), wRow0, wRow1})


            ' With no rows the function shows the message and exits without assigning a result, so
            ' it returns False.
            If M_L_VAR.DS01.Tables(0).Rows.Count = 0 Then
                Me.vS1.Visible = True
                MsgBoxEx("[조건]을 만족하는 [자료]가 없습니다.")
                Exit Function
            End If

            Dsu01 = M_L_VAR.DS01.Tables(0).Rows.Count
            If Dsu01 > 10000 Then
                Call M_L_CTRL.PRG_SET(prg, Me, Dsu01)
            End If

            ' The grid is sized to the row count and hidden while it fills.
            Call M_SPREAD.SPR_CLEAR(Me.vS1, 0, Dsu01, Dsu01)
            Me.vS1.Visible = False

            iData = 0
            ' Each row's BUYER_NAME becomes the cell text and BUYER_CODE becomes the cell's key,
            ' which btnBR1_Click later reads into RetValue and RetKey.
            For Each Dr01 In M_L_VAR.DS01.Tables(0).Rows
                Call M_L_CTRL.PRG_VALUE(prg, iData + 1)
                Call M_SPREAD.setData(Me.vS1, 0, iData, Dr01.Item("BUYER_NAME"), "", False)
                Call M_SPREAD.setCell(Me.vS1, 0, iData, Dr01.Item("BUYER_CODE"), "")
                iData = iData + 1
            Next Dr01

            Call M_SPREAD.SPR_END(vS1)
            Me.btnBR1.Enabled = True

            DATA_SEARCH01 = True
        Catch ex As Exception
            ' Any error is logged and shown, and the function returns False.
            Call M_CTR.MsgLogBox(ex)
            DATA_SEARCH01 = False
        End Try
    End Function

    Public Function vS2_Check(ByRef SWORD As String,
                              ByRef EWORD As String) As Boolean
        '---------------------------------------------------------------------------------------
        ' FUNCTION명 : vS2_Check
        '---------------------------------------------------------------------------------------
        Dim Row As Integer = Me.vS2.ActiveSheet.ActiveRowIndex
        ' SWORD and EWORD are ByRef, so the caller's wRow0 and wRow1 receive the range directly.
        Dim wCode As String = Trim(M_SPREAD.getData(Me.vS2, 0, Row))

        If wCode = "ALL" OrElse
           wCode = ".." OrElse
           wCode = "NUM" Then

        Else
            SWORD = Trim(M_SPREAD.getData(Me.vS2, 0, Row))

            ' The end word is normally the next row's entry, so active row 5 gives the range from
            ' row 5's text to row 6's text. Row 14 (14 - 2 = 12) uses "A" instead, and row 40 (40
            ' - 2 = 38) uses an empty end word.
            If Row - 2 = 12 Then
                EWORD = "A"
            ElseIf Row - 2 = 38 Then
                EWORD = ""
            Else
                EWORD = Trim(M_SPREAD.getData(Me.vS2, 0, Row + 1))
            End If

        End If


    End Function

End Class
