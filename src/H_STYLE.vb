' A lookup popup that lists style numbers paired with PO numbers in the one-column grid vS1 and
' hands the chosen entry back to the caller through the shared C_Pipe. The vS2 grid is a filter:
' vS2_Check turns its active cell into a start word and an end word for DATA_SEARCH01. A style
' passed ahead of "^" in the constructor sends Load and header double-clicks to DATA_SEARCH02
' instead. Each search disables the OK button first and turns it back on only after rows are
' written, and confirming sets Pipe.RetValue and closes the form.
Partial Public Class H_STYLE
    Inherits B_HELP2
    ''' <summary>
    ''' Row count of the latest search result; above 10000 rows a progress bar is set up with this
    ''' size.
    ''' </summary>
    Private Dsu01 As Integer
    Private wGCHK As String
    ''' <summary>
    ''' Flag part of the constructor argument; "APP" makes DATA_SEARCH01 pass the header choice to
    ''' the procedure as an extra parameter.
    ''' </summary>
    Private FLAG01_TMP As String = ""
    ''' <summary>
    ''' Element 0 is the style that DATA_SEARCH02 searches by; it stays "" when the argument has no
    ''' "^", which routes every search check to DATA_SEARCH01.
    ''' </summary>
    Private STNO_TMP() As String = {"", ""}

    ''' <summary>
    ''' When empty, the first Load only sets it to "1" and runs no search; any other value makes
    ''' Load run DATA_SEARCH01 at once.
    ''' </summary>
    Private OPEN As String
    Sub New(ByRef Value As C_Pipe, Optional ByVal FLAG01 As String = "", Optional ByVal OPENCHK As String = "")
        InitializeComponent()

        Me.ttpMain.SetToolTip(Me.vS2, "선택한 문자로 시작하는 항목을 검색합니다")

        Me.Pipe = Value
        ' Registers this form as the pipe's response, so the caller can read RetValue after the
        ' form closes.
        Me.Pipe.Response = Me

        Me.OPEN = OPENCHK

        ' OBJ_STYLE2 sends the typed style ahead of the flag, joined by "^": Load then lists that style's POs.
        If InStr(FLAG01, "^") > 0 Then STNO_TMP = Split(FLAG01, "^") : FLAG01 = STNO_TMP(1)
        ' Example: "K100^APP" gives STNO_TMP {"K100","APP"} and FLAG01_TMP "APP"; any parts after
        ' a second "^" are ignored.
        FLAG01_TMP = FLAG01
    End Sub

    Private Sub B_HELP2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        M_SPREAD.SPR_SET(Me.vS1, 0, 0, 1, FarPoint.Win.Spread.OperationMode.RowMode, True, True, False, False)
        M_SPREAD.SPR_SET(Me.vS2, 0, 0, 41, FarPoint.Win.Spread.OperationMode.SingleSelect, True, True, False, False)

        Me.Text = My.rs.Name.rsH_Style + "[H_STYLE]"

        Me.MenuEnabled = False

        Me.MultiSelect = False

        '초기 화면 조회
        Me.W1_Head = 2
        ' A style passed in by the caller takes precedence; otherwise OPEN decides whether the
        ' general list loads now.
        If Me.STNO_TMP(0) <> "" Then
            Call DATA_SEARCH02(Me.W1_Head)
        Else
            If Me.OPEN = "" Then
                Me.OPEN = "1"
            Else
                Call DATA_SEARCH01(Me.W1_Head)
            End If
        End If
    End Sub

    Public Overridable Sub btnBR1_Click(sender As System.Object, e As System.EventArgs) Handles btnBR1.Click
        Dim mRow As Integer
        mRow = Me.vS1.ActiveSheet.ActiveRowIndex

        ' In multi-select mode every non-empty first cell is joined with ";" after each value, so
        ' the result ends with ";".
        If Me.MultiSelect = True Then
            Dim mResult As String = ""
            Dim i As Integer, cnt As Integer
            For i = 0 To Me.vS1.ActiveSheet.RowCount - 1
                If M_SPREAD.getData(Me.vS1, 0, i) <> "" Then
                    mResult = CType(mResult & M_SPREAD.getData(Me.vS1, 0, i) & ";", String)
                    cnt += 1
                End If
            Next

            Me.Pipe.RetValue = mResult
            Me.Close()
            Exit Sub
        End If

        ' Single selection returns the trimmed first cell of the active row, in the "STNO^(PO_NO)"
        ' form the searches write; an empty cell leaves the form open.
        If M_SPREAD.getData(Me.vS1, 0, mRow) <> "" Then
            Me.Pipe.RetValue = Trim(CType(M_SPREAD.getData(Me.vS1, 0, mRow), String))
            Me.Close()
        End If
    End Sub

    Private Sub btnBL1_Click(sender As System.Object, e As System.EventArgs) Handles btnBL1.Click

    End Sub

    Private Sub vS_CellDoubleClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles vS1.CellDoubleClick
        If Me.MultiSelect = True Then
            If sender.Equals(Me.vS1) = True Then
                ' Row -1 is a double click on a column header: column 1 sets W1_Head to 1 and
                ' column 2 sets it to 2, other columns keep the current value, and then the list
                ' reloads.
                If e.Row = -1 Then
                    If e.Column = 1 Then
                        Me.W1_Head = 1
                    End If

                    If e.Column = 2 Then
                        Me.W1_Head = 2
                    End If

                    Call DATA_SEARCH01(Me.W1_Head)
                    Me.vS1.Focus()
                    Exit Sub
                End If

                ' Toggles the first cell of the active row between 1 and 0 as its selection mark.
                If M_SPREAD.getData(Me.vS1, 0, Me.vS1.ActiveSheet.ActiveRow.Index) = 1 Then
                    M_SPREAD.setData(Me.vS1, 0, Me.vS1.ActiveSheet.ActiveRow.Index, 0, "", False)
                Else
                    M_SPREAD.setData(Me.vS1, 0, Me.vS1.ActiveSheet.ActiveRow.Index, 1, "", False)
                End If
            End If
        Else
            If sender.Equals(Me.vS1) = True Then
                ' A double click on a data row confirms it like the OK button; only a header
                ' double click goes on to reload.
                If e.Row <> -1 Then
                    Me.btnBR1.PerformClick()
                    Exit Sub
                End If

                ' Column 2 gives 1 and every other header column gives 2, which is the reverse of
                ' the pairing in multi-select mode.
                If e.Column = 2 Then
                    Me.W1_Head = 1
                Else
                    Me.W1_Head = 2
                End If

                '초기 화면 조회
                If Me.STNO_TMP(0) <> "" Then
                    Call DATA_SEARCH02(Me.W1_Head)
                Else
                    Call DATA_SEARCH01(Me.W1_Head)
                End If
                Me.vS1.Focus()
            End If
        End If
    End Sub

    Private Sub vS_MouseUp(sender As Object, e As MouseEventArgs) Handles vS2.MouseUp
        If sender.Equals(Me.vS2) Then
            ' Clicking a filter cell reruns DATA_SEARCH01 with the current header choice, even
            ' when a style was passed in.
            Call DATA_SEARCH01(Me.W1_Head)
        End If
    End Sub

    Private Sub vS_KeyDown(sender As Object, e As KeyEventArgs) Handles vS1.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                btnBR1.PerformClick()
        End Select
    End Sub



    Public Overrides Function DATA_SEARCH01(ByVal Head_No As Integer) As Boolean
        Try
            Dim SWORD As String = "", EWORD As String = "", HEADNO As String = ""
            Dim mRow As Integer, vRow As Integer, mCnt As Integer
            Dim DR1 As DataRow
            Dim TbNm01 As String

            mRow = Me.vS1.ActiveSheet.ActiveRowIndex
            vRow = Me.vS2.ActiveSheet.ActiveRowIndex
            mCnt = 0

            M_SPREAD.SPR_CLEAR(Me.vS1, 0, 1, 1)

            Me.btnBR1.Enabled = False

            ' Fills SWORD and EWORD from the active vS2 cell; both stay "" for ALL, .. or NUM.
            Call vS2_Check(SWORD, EWORD)
            '--------------------------------------------------------------------------------------------------------------------------------
            '메인화면
            '--------------------------------------------------------------------------------------------------------------------------------
            TbNm01 = "SP_RPT_STNO_SEARCH02_NEW"

            ' Head_No reaches the procedure only in APP mode; in any other mode the header choice
            ' does not change this query.
            If FLAG01_TMP = "APP" Then
                DS01 = M_G_DB.PrcDS(TbNm01, cn, objSearch.Data, M_SPREAD.getData(Me.vS2, 0, vRow), SWORD, EWORD, Head_No)
            Else
                DS01 = M_G_DB.PrcDS(TbNm01, cn, objSearch.Data, M_SPREAD.getData(Me.vS2, 0, vRow), SWORD, EWORD)
            End If

            ' An empty result shows a message and returns False, leaving vS1 cleared and OK
            ' disabled.
            If DS01.Tables(0).Rows.Count = 0 Then
                Me.vS1.Visible = True
                Call MsgBoxEx("[조건]을 만족하는 [자료]가 없습니다.", 0, Nothing, Nothing, Nothing, "", "", "")
                Return False : Exit Function
            End If

            Dsu01 = DS01.Tables(0).Rows.Count
            ' Only results above 10000 rows get a progress bar, but PRG_VALUE is still called for
            ' every row.
            If Dsu01 > 10000 Then
                Call PRG_SET(prg, Me, Dsu01)
            End If

            M_SPREAD.SPR_CLEAR(Me.vS1, 0, Dsu01, Dsu01)
            Me.vS1.Visible = False

            mCnt = 0
            For Each DR1 In DS01.Tables(0).Rows

                Call PRG_VALUE(prg, mCnt + 1)

                ' Each row holds the style and the trimmed PO number, e.g. STNO K100 with PO " 55
                ' " becomes "K100^(55)"; this is the string btnBR1_Click returns.
                M_SPREAD.setData(Me.vS1, 0, mCnt, DR1("STNO") & "^(" & Trim(CType(DR1("PO_NO"), String)) & ")", "", False)
                mCnt += 1
            Next

            M_SPREAD.SPR_END(Me.vS1)

            Me.btnBR1.Enabled = True

            Return True : Exit Function
        Catch ex As Exception
            Call MsgLogBox(ex)
            Return False : Exit Function
        End Try
    End Function

    Public Overrides Function DATA_SEARCH02(ByVal Head_No As Integer) As Boolean
        Try
            Dim SWORD As String = "", EWORD As String = ""
            Dim mRow As Integer, vRow As Integer, mCnt As Integer
            Dim DR1 As DataRow
            Dim TbNm01 As String

            mRow = Me.vS1.ActiveSheet.ActiveRowIndex
            vRow = Me.vS2.ActiveSheet.ActiveRowIndex
            mCnt = 0

            M_SPREAD.SPR_CLEAR(Me.vS1, 0, 1, 1)

            Me.btnBR1.Enabled = False

            '--------------------------------------------------------------------------------------------------------------------------------
            '메인화면
            '--------------------------------------------------------------------------------------------------------------------------------
            TbNm01 = "SP_RPT_STNO_SEARCH02"
            ' Searches by the style passed to the constructor instead of objSearch.Data; SWORD and
            ' EWORD stay "" because vS2_Check is not called, and Head_No is unused.
            DS01 = M_G_DB.PrcDS(TbNm01, cn, Me.STNO_TMP(0), M_SPREAD.getData(Me.vS2, 0, vRow), SWORD, EWORD)

            If DS01.Tables(0).Rows.Count = 0 Then
                ' With no match the popup closes before the message is shown, and RetValue is not
                ' set here.
                Me.Close()
                Me.vS1.Visible = True
                Call MsgBoxEx("스타일 번호를 확인해 주세요.", 0, Nothing, Nothing, Nothing, "", "", "")
                Return False : Exit Function
            End If

            Dsu01 = DS01.Tables(0).Rows.Count
            If Dsu01 > 10000 Then
                Call PRG_SET(prg, Me, Dsu01)
            End If

            M_SPREAD.SPR_CLEAR(Me.vS1, 0, Dsu01, Dsu01)
            Me.vS1.Visible = False

            mCnt = 0
            For Each DR1 In DS01.Tables(0).Rows

                Call PRG_VALUE(prg, mCnt + 1)

                M_SPREAD.setData(Me.vS1, 0, mCnt, DR1("STNO") & "^(" & Trim(CType(DR1("PO_NO"), String)) & ")", "", False)
                mCnt += 1
            Next

            M_SPREAD.SPR_END(Me.vS1)

            Me.btnBR1.Enabled = True

            Return True : Exit Function
        Catch ex As Exception
            Call MsgLogBox(ex)
            Return False : Exit Function
        End Try
    End Function

    ''' <summary>
    ''' Has no Return statement, so it always returns False; callers use only the ByRef outputs.
    ''' </summary>
    Public Function vS2_Check(ByRef SWORD As String, ByRef EWORD As String) As Boolean
        Dim mRow As Integer
        Dim WF As String

        mRow = Me.vS2.ActiveSheet.ActiveRowIndex
        WF = Trim(M_SPREAD.getData(Me.vS2, 0, mRow))

        If WF <> "ALL" AndAlso WF <> ".." AndAlso WF <> "NUM" Then
            SWORD = Trim(M_SPREAD.getData(Me.vS2, 0, mRow))

            ' Active row 14 ends the range at "A" and row 40 ends it with ""; any other row takes
            ' the next row's cell, e.g. row 5 gives SWORD from row 5 and EWORD from row 6.
            If mRow - 2 = 12 Then
                EWORD = "A"
            ElseIf mRow - 2 = 38 Then
                EWORD = ""
            Else
                EWORD = Trim(M_SPREAD.getData(Me.vS2, 0, mRow + 1))
            End If
        End If
    End Function

End Class
