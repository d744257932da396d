' A lookup dialog lists names with their codes in grid vS1, filtered by a start and end word taken
' from the clicked row of grid vS2, and hands the chosen name and code back through the shared
' Pipe object. The constructor stores the search mode and code and links Pipe to this form. Load
' sets up both grids and runs the first search. Releasing the mouse on vS2 searches again. Enter,
' a row double-click or btnBR1 commits the selection and closes the dialog.
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win
Public Class H_SANO
    Inherits B_HELP2

    ''' <summary>
    ''' Row count of the last search result. Above 10000 rows, a progress bar is set up before
    ''' filling.
    ''' </summary>
    Dim Dsu01 As Integer

    Public Sub New(ByRef Value As C_Pipe, GCHK As String, CCODE As String)

        ' 이 호출은 Windows Form 디자이너에 필요합니다.
        Me.InitializeComponent()

        ' InitializeComponent() 호출 뒤에 초기화 코드를 추가하십시오.
        Me.ttpMain.SetToolTip(Me.vS2, "선택한 문자로 시작하는 항목을 검색합니다")
        ' GCHK chooses the stored procedure DATA_SEARCH01 calls ("1" or "2"). With any other value
        ' nothing is assigned to M_L_VAR.DS01, so the previous dataset is used.
        wGCHK = GCHK
        wCCDOE = CCODE
        ' The caller keeps Value, so the RetValue and RetKey set on Pipe reach it after Close.
        Pipe = Value
        Pipe.Response = Me

    End Sub

    Private wGCHK As String
    Private wCCDOE As String

    Private Sub B_HELP2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        M_SPREAD.SPR_SET(Me.vS1, 0, 0, 1, OperationMode.RowMode, True, True, False, False)
        M_SPREAD.SPR_SET(Me.vS2, 0, 0, 41, OperationMode.SingleSelect, True, True, False, False)

        Me.Text = My.rs.Name.rsH_SANO + "[H_SANO]"

        MenuEnabled = False
        Me.MultiSelect = False
        W1_Head = 2
        DATA_SEARCH01(W1_Head)

    End Sub

    Public Overridable Sub btnBR1_Click(sender As Object, e As EventArgs) Handles btnBR1.Click
        Dim wRow As Integer = vS1.ActiveSheet.ActiveRowIndex

        Dim i As Integer
        Dim mSel_Cnt As Integer
        ' Each row whose column 0 is non-empty is appended with a trailing ";". Two picked rows
        ' with data A and B give RetValue "A;B;", and RetKey is built the same way from the cells.
        If Me.MultiSelect Then
            Dim wValue As String = ""
            Dim wKey As String = ""
            For i = 0 To vS1.ActiveSheet.RowCount - 1
                If M_SPREAD.getData(vS1, 0, i) <> "" Then
                    wValue = wValue & M_SPREAD.getData(vS1, 0, i) & ";"
                    wKey = wKey & M_SPREAD.getCell(vS1, 0, i) & ";"
                    mSel_Cnt = mSel_Cnt + 1
                End If
            Next
            Pipe.RetValue = wValue
            Pipe.RetKey = wKey

            Me.Close()
        Else
            ' Only a non-empty active row is returned. On an empty row the dialog stays open and
            ' Pipe is untouched.
            If M_SPREAD.getData(vS1, 0, wRow) <> "" Then
                Pipe.RetValue = Trim(M_SPREAD.getData(vS1, 0, wRow))
                Pipe.RetKey = Trim(M_SPREAD.getCell(vS1, 0, wRow))

                Me.Close()
            End If
        End If

    End Sub
    Private Sub btnBL1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBL1.Click

    End Sub

    Private Sub vS_CellDoubleClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) _
        Handles vS1.CellDoubleClick

        If Me.MultiSelect = True Then
            If sender.Equals(vS1) = True Then
                ' Row -1 is the column header. Double-clicking it re-runs the search rather than
                ' selecting.
                If e.Row = -1 Then
                    If e.Column = 1 Then
                        W1_Head = 1
                    End If

                    If e.Column = 2 Then
                        W1_Head = 2
                    End If

                    DATA_SEARCH01(W1_Head)
                    Me.vS1.Focus()
                Else
                    ' Column 0 works as a check mark, toggling between 1 and 0 on each
                    ' double-click.
                    If M_SPREAD.getData(vS1, 0, vS1.ActiveSheet.ActiveRow.Index) = 1 Then
                        M_SPREAD.setData(vS1, 0, vS1.ActiveSheet.ActiveRow.Index, 0, "", False)
                    Else
                        M_SPREAD.setData(vS1, 0, vS1.ActiveSheet.ActiveRow.Index, 1, "", False)
                    End If
                End If
            End If

        Else
            If sender.Equals(vS1) = True Then
                ' A double-click on a data row commits it exactly as the button does.
                If e.Row <> -1 Then
                    btnBR1.PerformClick()
                    Exit Sub
                End If

                ' In single-select mode a header double-click on column 2 sets W1_Head to 1, and
                ' any other column sets it to 2.
                If e.Column = 2 Then
                    W1_Head = 1
                Else
                    W1_Head = 2
                End If

                DATA_SEARCH01(W1_Head)
                Me.vS1.Focus()
            End If
        End If
    End Sub

    Private Sub vS_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
        Handles vS2.MouseUp

        If sender.Equals(vS2) = True Then
            ' Clicking an entry in vS2 changes the active row, so vS2_Check yields a new range for
            ' this search.
            DATA_SEARCH01(W1_Head)
        End If

    End Sub

    Private Sub vS_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
        Handles vS1.KeyDown

        Select Case e.KeyCode
            Case Windows.Forms.Keys.Enter
                btnBR1.PerformClick()
        End Select

    End Sub

    Public Overrides Function DATA_SEARCH01(ByVal Head_No As Integer) As Boolean

        Try
            Dim wSWORD As String = ""
            Dim wEWORD As String = ""
            Dim wRow As Integer = vS1.ActiveSheet.ActiveRowIndex
            Dim wRow2 As Integer = vS2.ActiveSheet.ActiveRowIndex
            Dim dr01 As DataRow
            Dim ii As Integer = 0


            ' The button stays disabled until rows are loaded, so an empty or failed search cannot
            ' commit a stale row.
            M_SPREAD.SPR_CLEAR(vS1, 0, 1, 1)
            btnBR1.Enabled = False

            vS2_Check(wSWORD, wEWORD)
            If wGCHK = "1" Then ' 거래처
                M_L_VAR.DS01 = M_G_DB.PrcDS("SP_CUST_EMP_SEARCH", M_L_VAR.cn, "0", objSearch.Data, wSWORD, wEWORD, wCCDOE)
            ElseIf wGCHK = "2" Then '사용자
                M_L_VAR.DS01 = M_G_DB.PrcDS("SP_tcfuser_SEARCH", M_L_VAR.cn, "0", objSearch.Data, wSWORD, wEWORD)
            End If


            If M_L_VAR.DS01.Tables(0).Rows.Count = 0 Then
                vS1.Visible = True
                M_CTR.MsgBoxEx("[조건]을 만족하는 [자료]가 없습니다.", M_CTR._MSG_STYLE.Exclamation, Nothing, Nothing, Nothing, "", "", "")
            Else
                Dsu01 = M_L_VAR.DS01.Tables(0).Rows.Count

                ' The progress bar is only used for results above 10000 rows. PRG_VALUE is still
                ' called for every row.
                If Dsu01 > 10000 Then
                    M_L_CTRL.PRG_SET(prg, Me, Dsu01)
                End If

                M_SPREAD.SPR_CLEAR(vS1, 0, Dsu01, Dsu01)
                vS1.Visible = False
                ii = 0

                For Each dr01 In M_L_VAR.DS01.Tables(0).Rows
                    M_L_CTRL.PRG_VALUE(prg, ii + 1)
                    ' The name is stored as cell data and the code through setCell. btnBR1 reads
                    ' these back with getData and getCell.
                    M_SPREAD.setData(vS1, 0, ii, dr01.Item("emp_kname"), "", False)
                    M_SPREAD.setCell(vS1, 0, ii, dr01.Item("emp_code"), "")

                    ii += 1
                Next

                M_SPREAD.SPR_END(vS1)
                btnBR1.Enabled = True

                DATA_SEARCH01 = True
            End If

        Catch ex As Exception
            ' On any exception the error is logged and the function returns False. An empty result
            ' also returns False, since nothing is assigned.
            M_CTR.MsgLogBox(ex)

            DATA_SEARCH01 = False
        End Try

    End Function

    Function vS2_Check(ByRef SWORD As String, ByRef EWORD As String) As Boolean
        Dim wRow2 As Integer = vS2.ActiveSheet.ActiveRowIndex
        Dim wData As String = Trim(M_SPREAD.getData(vS2, 0, wRow2))
        ' "ALL", ".." and "NUM" leave both words empty.
        If wData <> "ALL" AndAlso wData <> ".." AndAlso wData <> "NUM" Then
            SWORD = Trim(M_SPREAD.getData(vS2, 0, wRow2))
            ' The end word is normally the next vS2 row's text, so the range runs from the clicked
            ' entry up to the following one. At active row 14 the end word is "A", and at row 40
            ' it is empty.
            If wRow2 - 2 = 12 Then
                EWORD = "A"
            ElseIf wRow2 - 2 = 38 Then
                EWORD = ""
            Else
                EWORD = Trim(M_SPREAD.getData(vS2, 0, wRow2 + 1))
            End If
        End If

    End Function

End Class
