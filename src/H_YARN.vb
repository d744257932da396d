''' <summary>
''' A pick-list dialog that fills grid vS1 with code and name rows from a stored procedure and hands
''' the chosen row back through the shared C_Pipe. Load configures both grids and runs DATA_SEARCH01
''' with head 2. Double-clicking a vS1 header reruns it with head 1 or 2, and a mouse-up on vS2
''' reruns it with the current head, where vS2_Check turns the active vS2 row into start and end
''' words. The constructor's FLAG decides which procedure and which column names are used. The
''' button, Enter or a row double-click writes RetValue and RetKey to the Pipe and closes the form.
''' </summary>
Public Class H_YARN
    Inherits B_HELP2

    Dim Dsu01 As Integer
    Dim a_FABRIC() As T_FABRIC.T_FABRIC_AREA
    Dim W_FABRIC As T_FABRIC.T_FABRIC_AREA
    Dim FLAG01_TMP As String = ""
    Dim wGCHK As String

    Public Sub New(ByRef Value As C_Pipe, ByVal GCHK As String, Optional ByVal FLAG As String = "")
        InitializeComponent()

        ttpMain.SetToolTip(vS2, "선택한 문자로 시작하는 항목을 검색합니다")

        ' Only the exact value "APP" switches FLAG01_TMP, and with it both the procedure and the
        ' result columns used later. Any other flag keeps the default query.
        If FLAG = "APP" Then
            FLAG01_TMP = "APP"
        End If

        wGCHK = GCHK
        Pipe = Value
        Pipe.Response = Me
    End Sub

    Private Sub B_HELP2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        M_SPREAD.SPR_SET(vS1, 0, 0, 1, FarPoint.Win.Spread.OperationMode.RowMode, True, True, False, False)
        M_SPREAD.SPR_SET(vS2, 0, 0, 41, FarPoint.Win.Spread.OperationMode.SingleSelect, True, True, False, False)

        Text = My.rs.Name.rsH_Yarn & "[H_YARN]"

        MenuEnabled = False
        Me.MultiSelect = False

        ' The first search uses head 2, the same head a single-select header double-click on any
        ' column other than 1 gives.
        W1_Head = 2
        Call DATA_SEARCH01(W1_Head)
    End Sub

    Public Overridable Sub btnBR1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBR1.Click
        Dim I_RNo As Integer = vS1.ActiveSheet.ActiveRowIndex
        Dim I_ROW As Integer
        Dim S_Grp As String
        Dim I_Cnt As Integer

        ' Multi-select gathers each row whose column 0 is "1" and column 1 is non-empty. For
        ' example, a checked row with "10" and "X" in columns 1 and 2 adds "[10]X;" to RetValue
        ' and "10;" to RetKey.
        If Me.MultiSelect = True Then
            S_Grp = ""
            Dim key_ As String = ""
            For I_ROW = 0 To vS1.ActiveSheet.RowCount - 1
                If getData(vS1, 0, I_ROW) = "1" And getData(vS1, 1, I_ROW) <> "" Then
                    S_Grp &= "[" & getData(vS1, 1, I_ROW) & "]" & getData(vS1, 2, I_ROW) & ";"
                    key_ &= getData(vS1, 1, I_ROW) & ";"
                    I_Cnt += 1
                End If
            Next
            Pipe.RetValue = S_Grp
            Pipe.RetKey = key_
            Me.Close()
        Else
            ' Column 0 holds the code and column 1 the name, so code "00012" with name "ABC" gives
            ' RetValue "[00012] ABC" and RetKey "00012". An empty code leaves the form open.
            If getData(vS1, 0, I_RNo) <> "" Then
                Pipe.RetValue = "[" & Trim(getData(vS1, 0, I_RNo)) & "] " & Trim(getData(vS1, 1, I_RNo))
                Pipe.RetKey = Trim(getData(vS1, 0, I_RNo))
                Me.Close()
            End If
        End If
    End Sub

    Private Sub btnBL1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click, objSearch.KeyDown

    End Sub
    Private Sub vS_CellDoubleClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles vS1.CellDoubleClick
        If Me.MultiSelect = True Then
            If sender.Equals(vS1) = True Then
                ' Row -1 means a header cell. Column 1 picks head 1, column 2 picks head 2, and
                ' other columns keep the previous head.
                If (e.Row = -1) Then
                    If e.Column = 1 Then
                        W1_Head = 1
                    End If
                    If e.Column = 2 Then
                        W1_Head = 2
                    End If

                    Call DATA_SEARCH01(W1_Head)
                    vS1.Focus()
                    Exit Sub
                End If
                ' Toggles the check value in column 0 of the active row between 1 and 0.
                If getData(vS1, 0, vS1.ActiveSheet.ActiveRow.Index) = 1 Then
                    setData(vS1, 0, vS1.ActiveSheet.ActiveRow.Index, 0, "", False)
                Else
                    setData(vS1, 0, vS1.ActiveSheet.ActiveRow.Index, 1, "", False)
                End If

            End If
        Else
            If sender.Equals(vS1) = True Then
                ' In single-select mode a double-click on a data row confirms it just like the
                ' button does.
                If (e.Row <> -1) Then
                    btnBR1.PerformClick()
                    Exit Sub
                End If

                If e.Column = 1 Then
                    W1_Head = 1
                Else
                    W1_Head = 2
                End If

                Call DATA_SEARCH01(W1_Head)

                vS1.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clicking an index row reruns the search so vS2_Check can narrow it by that row.
    ''' </summary>
    Private Sub vS_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles vS2.MouseUp
        If sender.Equals(vS2) Then
            Call DATA_SEARCH01(W1_Head)
        End If
    End Sub

    Private Sub vS_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles vS1.KeyDown, objSearch.KeyDown
        Select Case e.KeyCode

            Case Keys.Enter
                btnBR1.PerformClick()
        End Select

    End Sub

    Public Overrides Function DATA_SEARCH01(ByVal Head_No As Integer) As Boolean
        Try
            Dim S_SWORD, S_EWORD As String
            Dim W_DRW As DataRow
            Dim I_RNo, I_VNo, I_CNt As Integer

            S_SWORD = ""
            S_EWORD = ""

            I_RNo = vS1.ActiveSheet.ActiveRowIndex
            I_VNo = vS2.ActiveSheet.ActiveRowIndex
            I_CNt = 0

            ' The grid is cleared and confirmation disabled first, so after an empty result or an
            ' exception the button stays disabled.
            M_SPREAD.SPR_CLEAR(vS1, 0, 1, 1)
            btnBR1.Enabled = False

            ' Both words stay empty when the active vS2 row is ALL, .. or NUM.
            Call vS2_Check(S_SWORD, S_EWORD)

            ' The two procedures take their arguments in a different order. The APP call has an
            ' extra leading empty argument before the search text.
            If FLAG01_TMP = "APP" Then
                M_L_VAR.DS01 = PrcDS("LANDENIX.GALVORIA.DBO.[SP_HELP_YARN_SEARCH_1]", M_L_VAR.cn, "", objSearch.Data, "", S_SWORD, S_EWORD, Head_No)
            Else
                M_L_VAR.DS01 = PrcDS("SP_HLP7111Z_SEARCH_1_YARN", M_L_VAR.cn, objSearch.Data, "", S_SWORD, S_EWORD, Head_No)
            End If

            If M_L_VAR.DS01.Tables(0).Rows.Count = 0 Then   'No data
                vS1.Visible = True
                MsgBoxEx("[조건]을 만족하는 [자료]가 없습니다.", 0, Nothing, Nothing, Nothing, "", "", "")
            Else
                Dsu01 = M_L_VAR.DS01.Tables(0).Rows.Count   '데이터 수량
                ' A progress bar is only set up above 10000 rows, though PRG_VALUE is still called
                ' for each row.
                If Dsu01 > 10000 Then
                    PRG_SET(prg, Me, Dsu01)
                End If

                M_SPREAD.SPR_CLEAR(vS1, 0, Dsu01, Dsu01)

                ReDim a_FABRIC(Dsu01 - 1)
                vS1.Visible = False
                I_CNt = 0

                For Each W_DRW In M_L_VAR.DS01.Tables(0).Rows
                    PRG_VALUE(prg, I_CNt + 1)
                    If FLAG01_TMP = "APP" Then
                        setData(vS1, 0, I_CNt, W_DRW("YCODE"), "00000#", False)
                        setData(vS1, 1, I_CNt, W_DRW("YNAME"), "", False)
                    Else
                        setData(vS1, 0, I_CNt, W_DRW("FCODE"), "00000#", False)
                        setData(vS1, 1, I_CNt, W_DRW("FNAME"), "", False)
                    End If
                    I_CNt += 1
                Next

                M_SPREAD.SPR_END(vS1)
                ' Confirmation is enabled again only after the rows are filled.
                btnBR1.Enabled = True
                Return True
            End If
        Catch ex As Exception
            ' Any failure in the query or while filling the grid is logged and reported as False.
            MsgLogBox(ex)
            Return False
        End Try
    End Function

    Public Function vS2_Check(ByRef SWORD As String, ByRef EWORD As String) As Boolean
        Dim I_RIND As Integer
        Dim V_TMP As String

        ' Otherwise SWORD is the active row's text and EWORD is the next row's text. For example,
        ' "C" in row 5 and "D" in row 6 give SWORD "C" and EWORD "D". Active row 14 gives EWORD
        ' "A" instead, and row 40 gives an empty EWORD.
        I_RIND = vS2.ActiveSheet.ActiveRowIndex
        V_TMP = Trim(getData(vS2, 0, I_RIND))

        If V_TMP = "ALL" Or V_TMP = ".." Or V_TMP = "NUM" Then
        Else
            SWORD = Trim(getData(vS2, 0, I_RIND))
            If I_RIND - 2 = 12 Then
                EWORD = "A"
            ElseIf I_RIND - 2 = 38 Then
                EWORD = ""
            Else
                EWORD = Trim(getData(vS2, 0, I_RIND + 1))
            End If
        End If
    End Function

    Private Sub vS1_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles vS1.CellClick

    End Sub
End Class
