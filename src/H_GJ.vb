' Lists code and name pairs from CALDANOR7171 in a lookup dialog and hands the chosen pair back
' through the C_Pipe given to the constructor. The rows shown are filtered by the typed search
' text and by an initial-letter range picked in vS2. The constructor stores the pipe and registers
' this form as its responder, and Load then sets up both grids and runs DATA_SEARCH01 once.
' DATA_SEARCH01 asks vS2_Check for the letter bounds, runs the query, and fills vS1 with codes in
' column 0 and names in column 1. A double-click, Enter or btnBR1 then copies the selected code to
' Pipe.RetKey and its name to Pipe.RetValue, and closes the form.
Option Explicit On
Imports System.Windows.Forms
Imports FarPoint.Win.Spread

'----------------------------------------------------------------------------------------------------
''' <summary>
''' " 보조 검색화면 ([H_GJ]) "
''' </summary>
''' <remarks>
''' </remarks>
Public Class H_GJ
    Inherits B_HELP2

    ''' <summary>
    ''' Number of rows returned by the last non-empty search; it sizes vS1 and decides whether a
    ''' progress bar is shown.
    ''' </summary>
    Private Dsu01 As Integer

    ''' <summary>
    ''' Holds the GCHK argument passed to the constructor.
    ''' </summary>
    Private wGCHK As String

    ''' <summary>
    ''' 생성자
    ''' </summary>
    Public Sub New(ByRef Value As C_Pipe, ByVal GCHK As String)
        InitializeComponent()

        ' vS2 is the letter strip: its active row is what vS2_Check reads to bound the search.
        ttpMain.SetToolTip(vS2, "선택한 문자로 시작하는 항목을 검색합니다")

        wGCHK = GCHK

        'Pipe 생성
        Pipe = Value
        '현재폼의 Pipe에 응답Form은 현재Form
        Pipe.Response = Me
    End Sub

    '----------------------------------------------------------------------------------------------------
    ''' <summary>
    ''' 폼로드시 초기화 작업
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub B_HELP2_Load(ByVal sender As Object, ByVal e As EventArgs) _
        Handles MyBase.Load

        'Spread 초기화
        SPR_SET(vS1, 0, 0, 1, FarPoint.Win.Spread.OperationMode.RowMode, True, True, False, False)
        SPR_SET(vS2, 0, 0, 41, FarPoint.Win.Spread.OperationMode.SingleSelect, True, True, False, False)

        Text = My.rs.Name.rsH_GJ _
             & "[H_GJ]"
        MenuEnabled = False

        ' With MultiSelect False, btnBR1 and double-clicks take the single-row path that returns
        ' one code and one name.
        MultiSelect = False

        ''Spread 흐름방향설정
        W1_Head = 2

        '최초 자료 SELECT
        DATA_SEARCH01(W1_Head)

    End Sub


    Public Overridable Sub btnBR1_Click(ByVal sender As Object, ByVal e As EventArgs) _
        Handles btnBR1.Click

        Dim wRow, wRow2 As Integer

        ' In single mode only the active row is returned; in multi mode this value is overwritten
        ' by the loop below.
        wRow = vS1.ActiveSheet.ActiveRowIndex

        ' In multi mode every row with a non-empty column 0 is joined, each value followed by ";",
        ' so two rows give names "n1;n2;" and codes "k1;k2;".
        If MultiSelect = True Then

            Dim retval As String = ""
            Dim retkey As String = ""

            For wRow = 0 To vS1.ActiveSheet.RowCount - 1
                If getData(vS1, 0, wRow) <> "" Then
                    retval = retval & getData(vS1, 1, wRow) & ";"
                    retkey = retkey & getData(vS1, 0, wRow) & ";"
                    wRow2 = wRow2 + 1
                End If
            Next

            Pipe.RetValue = retval
            Pipe.RetKey = retkey
            Me.Close()

        Else


            ' A blank row, such as the one left in an empty result, returns nothing and keeps the
            ' dialog open.
            If getData(vS1, 0, wRow) <> "" Then
                Pipe.RetValue = Trim(CStr(getData(vS1, 1, wRow)))
                Pipe.RetKey = Trim(CStr(getData(vS1, 0, wRow)))
                Me.Close()
            End If

        End If

    End Sub

    Private Sub btnBL1_Click(ByVal sender As Object, ByVal e As EventArgs) _
        Handles btnBL1.Click

    End Sub

    Private Sub vS_CellDoubleClick(ByVal sender As Object, ByVal e As CellClickEventArgs) _
        Handles vS1.CellDoubleClick

        If MultiSelect = True Then
            If sender.Equals(vS1) Then
                ' Double-clicking a header cell re-runs the search with W1_Head set from the
                ' column; clicking a data row flips column 0 between 1 and 0.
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
                    If getData(vS1, 0, vS1.ActiveSheet.ActiveRow.Index) = 1 Then
                        setData(vS1, 0, vS1.ActiveSheet.ActiveRow.Index, 0, "", False)
                    Else
                        setData(vS1, 0, vS1.ActiveSheet.ActiveRow.Index, 1, "", False)

                    End If
                End If

            End If
        Else
            If sender.Equals(vS1) Then
                ' Any data row double-click confirms the choice at once through btnBR1.
                If e.Row <> -1 Then
                    btnBR1.PerformClick()
                    Exit Sub
                End If

                ' Here a header double-click on column 2 sets W1_Head to 1, and any other column
                ' sets it to 2.
                If e.Column = 2 Then
                    W1_Head = 1
                Else
                    W1_Head = 2
                End If

                DATA_SEARCH01(W1_Head)
                vS1.Focus()
            End If
        End If

    End Sub

    Private Sub vS_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
 Handles vS2.MouseUp

        If sender.Equals(vS2) Then
            ' Releasing the mouse over vS2 re-runs the search with the letter range of its newly
            ' active row.
            Call DATA_SEARCH01(W1_Head)
        End If
    End Sub

    Private Sub vS_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) _
        Handles vS1.KeyDown

        Select Case e.KeyCode
            Case Keys.Enter
                btnBR1.PerformClick()
        End Select
    End Sub

    ''' <summary>
    ''' 자료검색
    ''' </summary>
    ''' <param name="Head_No"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overrides Function DATA_SEARCH01(ByVal Head_No As Integer) As Boolean

        Try

            Dim SWORD, EWORD As String

            SWORD = ""
            EWORD = ""

            ' 활성화셀 상의 위치(row)
            Dim vS1_irow As Integer = vS1.ActiveSheet.ActiveRowIndex

            ' 활성화셀 상의 위치(row)
            Dim vS2_irow As Integer = vS2.ActiveSheet.ActiveRowIndex

            ' btnBR1 stays disabled until the result is written, so a failed query leaves it
            ' disabled.
            SPR_CLEAR(vS1, 0, 1, 1)
            btnBR1.Enabled = False

            ' For ALL, ".." and NUM both bounds stay empty, so the query applies no letter range.
            vS2_Check(SWORD, EWORD)


            Dim Drow As DataRow

            Dim Drow_cnt As Integer = 0

            Try

                Dim qrystr As String

                ' Single quotes in the search text are doubled so they stay inside the LIKE
                ' literal. Matches are sorted by code.
                ' The letter range runs from SWORD up to EWORD; an empty bound, or the "A" that
                ' ends the last initial 하, leaves that side open.
                qrystr = "SELECT * FROM CALDANOR7171 " _
                    & " WHERE K7171_KSEL IN ('888', '009') " _
                    & " AND   K7171_KNAME like '%" & Replace(objSearch.Data, "'", "''") & "%' " _
                    & " AND   (@SWORD = '' OR K7171_KNAME >= @SWORD) " _
                    & " AND   (@EWORD = '' OR @EWORD < @SWORD OR K7171_KNAME < @EWORD) " _
                    & " ORDER BY K7171_KCODE "

                Dim wCmd As New SqlClient.SqlCommand(qrystr, cn)
                wCmd.Parameters.AddWithValue("@SWORD", SWORD)
                wCmd.Parameters.AddWithValue("@EWORD", EWORD)
                DS01 = New DataSet
                Dim wDa As New SqlClient.SqlDataAdapter(wCmd)
                wDa.Fill(DS01)

                ' On no match vS1 is left with its single cleared row and the message is shown.
                If DS01.Tables(0).Rows.Count = 0 Then
                    vS1.Visible = True
                    MsgBoxEx("[조건]을 만족하는 [자료]가 없습니다.", MsgBoxStyle.OkOnly, Nothing, Nothing, Nothing, "", "", "")
                Else

                    Dsu01 = DS01.Tables(0).Rows.Count

                    ' The progress bar is only set up for results above 10000 rows.
                    If Dsu01 > 10000 Then
                        PRG_SET(prg, Me, Dsu01)
                    End If

                    ' vS1 is resized to exactly the result count and hidden while rows are
                    ' written; SPR_END follows the loop.
                    SPR_CLEAR(vS1, 0, Dsu01, Dsu01)
                    vS1.Visible = False

                    Drow_cnt = 0


                    For Each Drow In DS01.Tables(0).Rows

                        PRG_VALUE(prg, Drow_cnt + 1)

                        ' Name goes to column 1 and code to column 0, the same columns btnBR1
                        ' reads back.
                        setData(vS1, 1, Drow_cnt, Drow.Item("K7171_KNAME"), "", False)
                        setData(vS1, 0, Drow_cnt, Drow.Item("K7171_KCODE"), "", False)

                        Drow_cnt = Drow_cnt + 1

                    Next

                End If

                SPR_END(vS1)

                btnBR1.Enabled = True

                Return True

            Catch ex As Exception
                ' Query and fill errors are shown to the user; errors outside this block go to
                ' MsgLogBox.
                MsgBox(ex.Message, MsgBoxStyle.OkOnly, "CHECK_STYLE")
                Return False
            End Try

        Catch ex As Exception
            MsgLogBox(ex)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Writes the bounds through its ByRef arguments; they keep the caller's values when the active
    ''' row holds ALL, ".." or NUM.
    ''' </summary>
    Function vS2_Check(ByRef SWORD As String, ByRef EWORD As String) As Boolean
        Dim irow As Integer = 0
        Dim wValue As String

        irow = vS2.ActiveSheet.ActiveRowIndex


        wValue = Trim(getData(vS2, 0, irow))

        If wValue <> "ALL" And wValue <> ".." And wValue <> "NUM" Then
            SWORD = Trim(getData(vS2, 0, irow))

            ' Active row 14 (14 - 2 = 12) gets "A" as its upper bound, and row 40 (40 - 2 = 38)
            ' gets an open upper bound.
            If (irow - 2) = 12 Then
                EWORD = "A"
            Else

                If (irow - 2) = 38 Then
                    EWORD = ""
                Else
                    ' Any other row is bounded by the text of the row below it, so names from its
                    ' letter up to the next letter match.
                    EWORD = Trim(getData(vS2, 0, irow + 1))
                End If
            End If
        End If

    End Function

End Class
