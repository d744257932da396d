' Shows a lookup dialog that lists code/name records for one category and hands the chosen entry
' back through Pipe.RetValue. On load it sets up the result grid vS1 and the starting-letter grid
' vS2, shows the category name, and runs DATA_SEARCH01. That search reads the active vS2 entry
' through vS2_Check and passes it, the sort head W1_Head and the constructor's filters to a stored
' procedure, then fills vS1 and a_BASIC row by row. A double-click, the Enter key or btnBR1
' selects a row; btnBL1 opens an insert form and searches again when that form reports success.
Imports FarPoint.Win.Spread

Public Class H_BASIC
    Inherits B_HELP2
    Private Dsu01 As Integer
    ''' <summary>
    ''' One record per row of vS1, at the same index; DATA_SEARCH01 re-sizes it to the row count on
    ''' each non-empty search.
    ''' </summary>
    Private a_BASIC() As T_BASIC.T_BASIC_AREA
    Private W_BASIC As T_BASIC.T_BASIC_AREA
    Private sKCHK1 As String = Nothing '오류체크위치정보1
    Private sKCHK2 As String = Nothing '오류체크위치정보2
    Private sKCHK3 As String = Nothing '오류체크위치정보3
    Private sKCHK4 As String = Nothing '오류체크위치정보4
    Private sKCHK5 As String = Nothing '오류체크위치정보5
    Private sXCHK As String = Nothing '사업부권한사용유무
    Private sSAJ As String = Nothing '사업부
    Private sXOH As String = Nothing '지점권한사용유무

    ''' <summary>
    ''' The stored filters are never changed after this point and go unchanged into every search;
    ''' Pipe.Response is pointed at this form so the caller's pipe is tied to it.
    ''' </summary>
    Public Sub New(ByRef Value As C_Pipe, ByVal KSEL As String,
                    Optional ByVal KCHK1 As String = Nothing, Optional ByVal KCHK2 As String = Nothing,
                    Optional ByVal KCHK3 As String = Nothing, Optional ByVal KCHK4 As String = Nothing,
                    Optional ByVal KCHK5 As String = Nothing, Optional XCHK As String = Nothing, Optional ByVal XSAJ As String = "000000", Optional ByVal XOH As String = Nothing)

        ' 이 호출은 디자이너에 필요합니다.
        InitializeComponent()

        ttpMain.SetToolTip(vS2, "선택한 문자로 시작하는 항목을 검색합니다")

        W_BASIC.KSEL = KSEL
        sKCHK1 = KCHK1
        sKCHK2 = KCHK2
        sKCHK3 = KCHK3
        sKCHK4 = KCHK4
        sKCHK5 = KCHK5
        sXCHK = XCHK
        sSAJ = XSAJ
        sXOH = XOH

        Pipe = Value
        Pipe.Response = Me
    End Sub
    Private Sub B_HELP2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Call M_SPREAD.SPR_SET(vS1, 0, 0, 1, FarPoint.Win.Spread.OperationMode.RowMode, True, True, False, False)
        Call M_SPREAD.SPR_SET(vS2, 0, 0, 41, FarPoint.Win.Spread.OperationMode.SingleSelect, True, True, False, False)
        Text = My.rs.Name.rsH_Basic + "[H_BASIC]"
        MenuEnabled = False
        MultiSelect = False
        ' Head number given to the search procedure; 2 is also what a double-click on the header
        ' of column 2 selects, so the first list matches that choice.
        W1_Head = 2
        '-----------------------------------------------------------------------------------------------------------------
        Call T_BASIC.SEARCH_BASIC(M_L_VAR.Pub.SAJ, "000", W_BASIC.KSEL)
        objKSEL.Data = T_BASIC.D_BASIC.KNAME
        objKSEL.Code = T_BASIC.D_BASIC.KCODE
        Call DATA_SEARCH01(W1_Head)
    End Sub

    ''' <summary>
    ''' In single mode it returns "[code] name" from columns 0 and 1, e.g. "[012] Cash", and does
    ''' nothing if the code cell is empty. In multi mode it joins every row whose column 0 is "1" as
    ''' "[col1]col2;".
    ''' </summary>
    Public Overridable Sub btnBR1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBR1.Click
        Dim iRow As Integer = vS1.ActiveSheet.ActiveRowIndex
        Dim rtnStr As String

        If MultiSelect Then
            Dim iRowIndex As Integer
            Dim i As Integer
            Dim sReturn As String = ""
            For iRowIndex = 0 To vS1.ActiveSheet.RowCount - 1
                If M_SPREAD.getData(vS1, 0, iRowIndex) = "1" And M_SPREAD.getData(vS1, 1, iRowIndex) <> "" Then
                    sReturn = sReturn & "[" & M_SPREAD.getData(vS1, 1, iRowIndex) & "]" & M_SPREAD.getData(vS1, 2, iRowIndex) & ";"
                    i = i + 1
                End If
            Next
            Pipe.RetValue = sReturn
            Me.Close()
        Else
            If M_SPREAD.getData(vS1, 0, iRow) <> "" Then
                rtnStr = "[" & Trim(M_SPREAD.getData(vS1, 0, iRow)) & "] " & Trim(M_SPREAD.getData(vS1, 1, iRow))
                Pipe.RetValue = rtnStr
                Me.Close()
            End If
        End If
    End Sub
    Private Sub btnBL1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBL1.Click
        Dim MyForm As I_BASIC
        Dim p_Pipe As New C_Pipe(1)

        ' Uses a separate pipe so the insert form's result does not overwrite this dialog's return
        ' value.
        MyForm = New I_BASIC(B_ISUD0._JOB.insert, p_Pipe, W_BASIC.KSEL, "000")
        MyForm.ShowDialog(Me)
        MyForm.Dispose()

        If p_Pipe.RetValue = "1" Then
            ' A failed or empty search sends focus back to the search box.
            If DATA_SEARCH01(W1_Head) = False Then
                objSearch.Focus()
            End If
        End If
    End Sub
    Private Sub vS_CellDoubleClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles vS1.CellDoubleClick
        If MultiSelect Then
            If sender.Equals(vS1) Then
                ' Row -1 is the header; a header double-click changes the sort head and searches
                ' again instead of selecting.
                If e.Row = -1 Then
                    If e.Column = 1 Then
                        W1_Head = 1
                    End If
                    If e.Column = 2 Then
                        W1_Head = 2
                    End If
                    DATA_SEARCH01(W1_Head)
                    vS1.Focus()
                Else
                    ' Toggles the check cell of the active row between 0 and 1, which the
                    ' multi-select branch of btnBR1 reads.
                    If M_SPREAD.getData(vS1, 0, vS1.ActiveSheet.ActiveRow.Index) = 1 Then
                        Call M_SPREAD.setData(vS1, 0, vS1.ActiveSheet.ActiveRow.Index, 0)
                    Else
                        Call M_SPREAD.setData(vS1, 0, vS1.ActiveSheet.ActiveRow.Index, 1)
                    End If
                End If
            End If
        Else
            If sender.Equals(vS1) Then '2014-11-14 - Keyup, MouseUp에서 변경 -> 더블클릭 변경 
                If e.Row <> -1 Then
                    btnBR1.PerformClick()
                    Exit Sub
                End If

                ' Column 1 chooses head 1; any other header column chooses head 2.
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
    Private Sub vS_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles vS2.MouseUp
        If sender.Equals(vS2) Then
            ' Clicking a letter re-runs the search with the current sort head, so the letter
            ' filter takes effect at once.
            Call DATA_SEARCH01(W1_Head)
        End If
    End Sub
    Private Sub vS_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles vS1.KeyDown
        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.Enter
                btnBR1.PerformClick()
        End Select
    End Sub

    Public Overrides Function DATA_SEARCH01(ByVal Head_No As Integer) As Boolean
        Try
            Dim SWORD As String = "", EWORD As String = ""
            Dim iRow As Integer = vS1.ActiveSheet.ActiveRowIndex
            Dim iRow2 As Integer = vS2.ActiveSheet.ActiveRowIndex

            Dim i As Integer
            ' btnBR1 stays disabled until rows are loaded, so an empty or failed search cannot
            ' return a stale row.
            Call M_SPREAD.SPR_CLEAR(vS1, 0, 1, 1)
            btnBR1.Enabled = False

            Call vS2_Check(SWORD, EWORD)
            ' POS "1" or "2" calls the procedure through a four-part server-qualified name; other
            ' values call it in the local database.
            If M_L_VAR.Pub.POS = "1" Or M_L_VAR.Pub.POS = "2" Then
                M_L_VAR.DS01 = M_G_DB.PrcDS("LANDENIX.GALVORIA.DBO.SP_HELP_BASIC_SEARCH_3_VER3", M_L_VAR.cn, sSAJ, W_BASIC.KSEL, objSearch.Data, M_SPREAD.getData(vS2, 0, iRow2), SWORD, EWORD, Head_No, sKCHK1, sKCHK2, sKCHK3, sKCHK4, sKCHK5, sXCHK, sXOH)
            Else
                M_L_VAR.DS01 = M_G_DB.PrcDS("GALVORIA.DBO.SP_HELP_BASIC_SEARCH_3_VER3", M_L_VAR.cn, sSAJ, W_BASIC.KSEL, objSearch.Data, M_SPREAD.getData(vS2, 0, iRow2), SWORD, EWORD, Head_No, sKCHK1, sKCHK2, sKCHK3, sKCHK4, sKCHK5, sXCHK, sXOH)
            End If
            ' With no rows the function returns its default False and the grid stays cleared.
            If M_L_VAR.DS01.Tables(0).Rows.Count = 0 Then
                vS1.Visible = True
                Call M_CTR.MsgBoxEx("[조건]을 만족하는 [자료]가 없습니다.", vbOKOnly)
            Else
                Dsu01 = M_L_VAR.DS01.Tables(0).Rows.Count
                ' The progress bar is set up only for more than 10000 rows, though PRG_VALUE is
                ' still called for each row.
                If Dsu01 > 10000 Then
                    Call M_L_CTRL.PRG_SET(prg, Me, Dsu01)
                End If
                Call M_SPREAD.SPR_CLEAR(vS1, 0, Dsu01, Dsu01)
                ReDim a_BASIC(Dsu01 - 1)
                vS1.Visible = False

                i = 0
                For Each Rw1 As DataRow In M_L_VAR.DS01.Tables(0).Rows
                    Call M_L_CTRL.PRG_VALUE(prg, i + 1)
                    Call T_BASIC.MOVE_BASIC(Rw1)
                    a_BASIC(i) = T_BASIC.D_BASIC
                    ' Category "301" formats codes to three digits (5 → "005"); others to two (5 →
                    ' "05").
                    Call M_SPREAD.setData(vS1, 0, i, a_BASIC(i).KCODE, IIf(W_BASIC.KSEL = "301", "000#", "00#"))
                    Call M_SPREAD.setData(vS1, 1, i, a_BASIC(i).KNAME)
                    i = i + 1
                Next

                Call M_SPREAD.SPR_END(vS1)
                btnBR1.Enabled = True
                DATA_SEARCH01 = True
            End If
        Catch ex As Exception
            ' Any error is logged and reported as False, so callers such as btnBL1_Click treat it
            ' like an empty result.
            Call M_CTR.MsgLogBox(ex)
            DATA_SEARCH01 = False
        End Try
    End Function
    ''' <summary>
    ''' Turns the active vS2 entry into a range: SWORD is that entry and EWORD is the next row's
    ''' entry (row 5 gives rows 5 and 6). "ALL", ".." and "NUM" leave both words as the caller
    ''' passed them, so the range stays empty. Row 14 ends at "A" and row 40 has no end word,
    ''' because for those rows the next row's entry is not used. The Boolean result is never set and
    ''' is ignored by DATA_SEARCH01.
    ''' </summary>
    Public Function vS2_Check(ByRef SWORD As String, ByRef EWORD As String) As Boolean
        Dim iRow As Integer = vS2.ActiveSheet.ActiveRowIndex
        Dim Tmp_STR1 As String

        Tmp_STR1 = Trim(M_SPREAD.getData(vS2, 0, iRow))

        If Tmp_STR1 <> "ALL" AndAlso Tmp_STR1 <> ".." AndAlso Tmp_STR1 <> "NUM" Then
            SWORD = Trim(M_SPREAD.getData(vS2, 0, iRow))
            If iRow - 2 = 12 Then
                EWORD = "A"
            ElseIf iRow - 2 = 38 Then
                EWORD = ""
            Else
                EWORD = Trim(M_SPREAD.getData(vS2, 0, iRow + 1))
            End If
        End If
    End Function
End Class
