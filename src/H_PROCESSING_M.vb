' Lets the user pick processing entries from a list filtered by a leading-character index, and
' hands the choice back through the shared Pipe. DATA_SEARCH01 reads the selected cell in vS2 and
' turns it into a start/end word pair through vS2_Check. It then runs SP_RPT_PROCESSING_SEARCH01
' and fills vS1 with a flag, the processing name and a second name column. In multi-select mode,
' ticking rows by edit, double-click or Space adds entries to PROCESS_LIST or removes them, up to
' ten. A refill re-ticks names already in that list, so picks survive a filter change. btnBR1
' joins the picked names with commas into Pipe.RetValue and closes the form.
Imports System.Data.SqlClient
Imports System.Resources

Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model

Public Class H_PROCESSING_M
    Inherits B_HELP2
    ''' <summary>
    ''' One picked row: the name from vS1 column 1 and the text from column 2, with CHK set to 1
    ''' when added.
    ''' </summary>
    Public Structure PROCESS
        Dim CHK As Integer
        Dim PROCESSING_NAME As String
        Dim PROCESSING_NAME_KOR As String
    End Structure

    Dim Dsu01 As Integer
    Dim wGCHK As String

    ''' <summary>
    ''' Staging slots indexed by PROC_COUNT, which is raised on each add and lowered on each
    ''' removal; the ten-item check keeps the index within the 11 slots (0 to 10).
    ''' </summary>
    Dim PROC(10) As PROCESS
    Dim PROC_COUNT As Integer = 0
    ''' <summary>
    ''' Picked rows in the order they were ticked; this list, not the grid, is what btnBR1 returns
    ''' and what DATA_SEARCH01 uses to re-tick rows.
    ''' </summary>
    Dim PROCESS_LIST As New List(Of PROCESS)(10)

    Public Sub New(ByRef Value As C_Pipe)

        ' 이 호출은 디자이너에 필요합니다.
        InitializeComponent()
        ' InitializeComponent() 호출 뒤에 초기화 코드를 추가하세요.

        Call ttpMain.SetToolTip(vS2, "선택한 문자로 시작하는 항목을 검색합니다")
        ' Response points back at this form so the caller can reach it; the result is later
        ' written to Pipe.RetValue.
        Pipe = Value
        Pipe.Response = Me

    End Sub

    Private Sub B_HELP2_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        SPR_SET(vS1, 0, 0, 1, FarPoint.Win.Spread.OperationMode.RowMode, True, True, False, False)
        SPR_SET(vS2, 0, 0, 41, FarPoint.Win.Spread.OperationMode.SingleSelect, True, True, False, False)

        Text = My.rs.Name.rsH_PROCESSING & "[H_PROCESSING_M]"
        MenuEnabled = False

        ' The form always opens in multi-select mode, so the single-pick branches below run only
        ' if a caller changes MultiSelect.
        MultiSelect = True

        ' The first query runs on load with header choice 2 and whatever vS2 row is active.
        W1_Head = 2
        Call DATA_SEARCH01(W1_Head)

    End Sub

    ''' <summary>
    ''' Builds the result without a leading comma, e.g. picks A then B give "A,B"; with nothing
    ''' picked RetValue is an empty string and the form still closes.
    ''' </summary>
    Overridable Sub btnBR1_Click(sender As Object, e As EventArgs) Handles btnBR1.Click
        Dim SEL_R As Integer = vS1.ActiveSheet.ActiveRowIndex

        If MultiSelect = True Then
            Dim RetValue As String = ""
            For I As Integer = 0 To PROCESS_LIST.Count - 1
                RetValue = RetValue & IIf(Trim(RetValue) <> "", ",", "") & PROCESS_LIST(I).PROCESSING_NAME
            Next


            Pipe.RetValue = RetValue
            Me.Close()
        Else
            ' Single-pick mode returns only when the active row's column 0 is not blank, otherwise
            ' the form stays open.
            If getData(vS1, 0, SEL_R) <> "" Then
                Pipe.RetValue = Trim(getData(vS1, 0, SEL_R))
                Me.Close()
            End If
        End If


    End Sub

    Private Sub btnBL1_Click(sender As Object, e As EventArgs) Handles btnBL1.Click


    End Sub

    ''' <summary>
    ''' Handles edits in vS1; a 0 in the flag column is taken as the row being unticked and anything
    ''' else as ticked.
    ''' </summary>
    Private Sub vS_Change(sender As Object, e As FarPoint.Win.Spread.ChangeEventArgs) Handles vS1.Change
        Dim r As Integer = e.Row
        Dim c As Integer = e.Column

        Dim I As Integer = 0
        Dim J As Integer = -1


        If MultiSelect = True Then
            If sender.Equals(vS1) Then
                ' Row -1 is the column header: column 1 or 2 sets W1_Head and the list is queried
                ' again.
                If e.Row = -1 Then
                    If e.Column = 1 Then W1_Head = 1
                    If e.Column = 2 Then W1_Head = 2
                    Call DATA_SEARCH01(W1_Head)
                    vS1.Focus()

                ElseIf getData(vS1, 0, vS1.ActiveSheet.ActiveRow.Index) = 0 Then
                    ' Finds the first list entry with the row's name; J stays -1 when none
                    ' matches, so nothing is removed and the count is left alone.
                    If PROCESS_LIST.Count <> 0 Then
                        For I = 0 To PROCESS_LIST.Count - 1
                            If PROCESS_LIST(I).PROCESSING_NAME = getData(vS1, 1, vS1.ActiveSheet.ActiveRow.Index) Then
                                J = I
                                Exit For
                            End If

                        Next I
                        If J >= 0 Then
                            PROCESS_LIST.RemoveAt(J)
                            PROC_COUNT -= 1
                        End If
                    End If
                Else
                    ' At ten picks the new tick is refused and the cell is reset to 0, so the grid
                    ' and the list stay in step.
                    If PROCESS_LIST.Count > 9 Then
                        MsgBox("공정은 10개까지 선택 가능합니다.")
                        setData(vS1, 0, vS1.ActiveSheet.ActiveRow.Index, 0)
                        Exit Sub
                    End If
                    ' The row is copied into the next staging slot and then appended to the list.
                    PROC(PROC_COUNT).CHK = 1
                    PROC(PROC_COUNT).PROCESSING_NAME = getData(vS1, 1, vS1.ActiveSheet.ActiveRow.Index)
                    PROC(PROC_COUNT).PROCESSING_NAME_KOR = getData(vS1, 2, vS1.ActiveSheet.ActiveRow.Index)
                    PROCESS_LIST.Add(PROC(PROC_COUNT))
                    PROC_COUNT += 1
                End If

            End If

            If sender.Equals(vS2) Then
                Call DATA_SEARCH01(W1_Head)
            End If
        Else
            If sender.Equals(vS1) Then
                If e.Row <> -1 Then
                    btnBR1.PerformClick()
                    Exit Sub
                End If
                If e.Column = 2 Then
                    W1_Head = 1
                Else
                    W1_Head = 2
                End If
                Call DATA_SEARCH01(W1_Head)
                vS1.Focus()
            End If
            If sender.Equals(vS2) Then
                Call DATA_SEARCH01(W1_Head)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Unlike the Change handler, a double-click flips the flag cell itself before updating the
    ''' list.
    ''' </summary>
    Private Sub vS_CellDoubleClick(sender As Object, e As CellClickEventArgs) Handles vS1.CellDoubleClick
        Dim I As Integer = 0
        Dim J As Integer = 0

        If MultiSelect = True Then
            If sender.Equals(vS1) Then
                If e.Row = -1 Then
                    If e.Column = 1 Then W1_Head = 1
                    If e.Column = 2 Then W1_Head = 2
                    Call DATA_SEARCH01(W1_Head)
                    vS1.Focus()

                ElseIf getData(vS1, 0, vS1.ActiveSheet.ActiveRow.Index) = 1 Then
                    setData(vS1, 0, vS1.ActiveSheet.ActiveRow.Index, 0)
                    If PROCESS_LIST.Count <> 0 Then
                        For I = 0 To PROCESS_LIST.Count - 1
                            If PROCESS_LIST(I).PROCESSING_NAME = getData(vS1, 1, vS1.ActiveSheet.ActiveRow.Index) Then
                                J = I
                                Exit For
                            End If

                        Next I
                        PROCESS_LIST.RemoveAt(J)
                        PROC_COUNT -= 1
                    End If
                Else
                    ' At ten picks a double-click on an unticked row leaves it unticked and only
                    ' shows the message.
                    If PROCESS_LIST.Count > 9 Then
                        MsgBox("공정은 10개까지 선택 가능합니다.")
                        Exit Sub
                    End If
                    setData(vS1, 0, vS1.ActiveSheet.ActiveRow.Index, 1)
                    PROC(PROC_COUNT).CHK = 1
                    PROC(PROC_COUNT).PROCESSING_NAME = getData(vS1, 1, vS1.ActiveSheet.ActiveRow.Index)
                    PROC(PROC_COUNT).PROCESSING_NAME_KOR = getData(vS1, 2, vS1.ActiveSheet.ActiveRow.Index)
                    PROCESS_LIST.Add(PROC(PROC_COUNT))
                    PROC_COUNT += 1
                End If

            End If

            If sender.Equals(vS2) Then
                Call DATA_SEARCH01(W1_Head)
            End If
        Else
            If sender.Equals(vS1) Then
                ' In single-pick mode, double-clicking any data row confirms it at once through
                ' btnBR1.
                If e.Row <> -1 Then
                    btnBR1.PerformClick()
                    Exit Sub
                End If
                If e.Column = 2 Then
                    W1_Head = 1
                Else
                    W1_Head = 2
                End If
                Call DATA_SEARCH01(W1_Head)
                vS1.Focus()
            End If
            If sender.Equals(vS2) Then
                Call DATA_SEARCH01(W1_Head)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clicking a letter in the index grid re-runs the query with that entry as the filter.
    ''' </summary>
    Private Sub vS_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles vS2.MouseUp

        If sender.Equals(vS2) Then Call DATA_SEARCH01(W1_Head)
    End Sub

    ''' <summary>
    ''' Enter confirms, Left/Right move focus between the two grids, and Space toggles the active
    ''' row's tick the same way a double-click does.
    ''' </summary>
    Private Sub vS_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles vS1.KeyDown
        Dim SEL_R1 As Integer = vS1.ActiveSheet.ActiveRowIndex

        Dim SEL_R2 As Integer = vS2.ActiveSheet.ActiveRowIndex

        If MultiSelect = True Then
            If sender.Equals(vS1) Then
                Select Case e.KeyCode
                    Case System.Windows.Forms.Keys.Enter           '화살표키 (왼) 후 엔터한번치면 선택되게 함.
                        btnBR1.PerformClick()

                    Case System.Windows.Forms.Keys.Left, System.Windows.Forms.Keys.Right
                        vS2.Focus()

                    Case System.Windows.Forms.Keys.Space
                        ' Removal stops at the first matching name, so the loop never runs on
                        ' after RemoveAt shortens the list.
                        If getData(vS1, 0, SEL_R1) <> 0 Then
                            setData(vS1, 0, SEL_R1, 0)
                            For I As Integer = 0 To PROCESS_LIST.Count - 1
                                If PROCESS_LIST(I).PROCESSING_NAME = getData(vS1, 1, SEL_R1) Then
                                    PROCESS_LIST.RemoveAt(I)
                                    PROC_COUNT -= 1
                                    Exit For
                                End If
                            Next
                        Else
                            If PROCESS_LIST.Count > 9 Then
                                MsgBox("공정은 10개까지 선택 가능합니다.")
                                Exit Sub
                            End If
                            setData(vS1, 0, SEL_R1, 1)
                            PROC(PROC_COUNT).CHK = 1
                            PROC(PROC_COUNT).PROCESSING_NAME = getData(vS1, 1, SEL_R1)
                            PROC(PROC_COUNT).PROCESSING_NAME_KOR = getData(vS1, 2, SEL_R1)
                            PROCESS_LIST.Add(PROC(PROC_COUNT))
                            PROC_COUNT += 1
                        End If

                End Select

            End If

            If sender.Equals(vS2) Then
                Select Case e.KeyCode
                    Case System.Windows.Forms.Keys.Enter            '화살표키 (왼) 후 엔터한번치면 선택되게 함.
                        Call DATA_SEARCH01(W1_Head)

                    Case System.Windows.Forms.Keys.Left, System.Windows.Forms.Keys.Right
                        vS1.Focus()
                End Select
            End If
        Else
            If sender.Equals(vS1) Then
                Select Case e.KeyCode
                    Case System.Windows.Forms.Keys.Enter           '화살표키 (왼) 후 엔터한번치면 선택되게 함.
                        btnBR1.PerformClick()

                    Case System.Windows.Forms.Keys.Left, System.Windows.Forms.Keys.Right
                        vS2.Focus()

                End Select

            End If

            If sender.Equals(vS2) Then
                Select Case e.KeyCode
                    Case System.Windows.Forms.Keys.Enter            '화살표키 (왼) 후 엔터한번치면 선택되게 함.
                        Call DATA_SEARCH01(W1_Head)

                    Case System.Windows.Forms.Keys.Left, System.Windows.Forms.Keys.Right
                        vS1.Focus()
                End Select
            End If
        End If


    End Sub

    ''' <summary>
    ''' Returns True after a full fill; an empty result or an exception returns False and leaves
    ''' btnBR1 disabled.
    ''' </summary>
    Overrides Function DATA_SEARCH01(ByVal Head_No As Integer) As Boolean
        Dim I As Integer
        Dim J As Integer
        Dim SWORD As String = ""
        Dim EWORD As String = ""
        Dim SEL_R1 As Integer = vS1.ActiveSheet.ActiveRowIndex
        Dim SEL_R2 As Integer = vS2.ActiveSheet.ActiveRowIndex

        Try
            Dim DR As DataRow
            Dim RowCount As Integer = 0
            Dim ColCount As Integer = 0

            ' The grid is cleared and confirming is blocked before the query, so a failed or empty
            ' search never returns stale rows.
            SPR_CLEAR(vS1, 0, 1, 1)
            btnBR1.Enabled = False

            ' SWORD and EWORD start empty and stay empty for the ALL, ".." and NUM entries.
            Call vS2_Check(SWORD, EWORD)

            DS01 = PrcDS("SP_RPT_PROCESSING_SEARCH01", cn, objSearch.Data, getData(vS2, 0, SEL_R2), SWORD, EWORD)

            If DS01.Tables(0).Rows.Count = 0 Then
                vS1.Visible = True

                Call MsgBoxEx("[조건]을 만족하는 [자료]가 없습니다.")
                Exit Function
            End If

            Dsu01 = DS01.Tables(0).Rows.Count
            ' A progress bar is set up only for results above 10000 rows; PRG_VALUE is still
            ' called for every row.
            If Dsu01 > 10000 Then Call PRG_SET(prg, Me, Dsu01)

            ' The grid is sized to the row count, e.g. 25 result rows give rows 0 to 24.
            SPR_CLEAR(vS1, 0, Dsu01, Dsu01)

            vS1.Visible = False

            RowCount = 0
            For Each DR In DS01.Tables(0).Rows
                PRG_VALUE(prg, RowCount + 1)

                setData(vS1, 0, RowCount, 0)
                setData(vS1, 1, RowCount, DR("PROCESSING_NAME"))
                setData(vS1, 2, RowCount, DR("K7171_KNAME"))

                ' Any row whose name is already in PROCESS_LIST gets its flag set back to 1, so
                ' earlier picks stay visible under a new filter.
                For J = 0 To PROCESS_LIST.Count - 1
                    If PROCESS_LIST(J).PROCESSING_NAME = DR("PROCESSING_NAME") Then
                        setData(vS1, 0, RowCount, 1)
                    End If

                Next
                RowCount = RowCount + 1
            Next

            SPR_END(vS1)
            btnBR1.Enabled = True
            DATA_SEARCH01 = True

        Catch ex As Exception
            ' Any failure in the query or the fill is logged and reported instead of being raised
            ' to the event handler.
            Call MsgLogBox(ex)
            DATA_SEARCH01 = False
        End Try

    End Function

    ''' <summary>
    ''' Sets the bounds through its ByRef arguments: SWORD is the selected index text and EWORD is
    ''' normally the text of the row below it.
    ''' </summary>
    Function vS2_Check(ByRef SWORD As String, ByRef EWORD As String) As Boolean
        Dim SEL_R As Integer = vS2.ActiveSheet.ActiveRowIndex

        Dim vChar As String = Trim(getData(vS2, 0, SEL_R))

        If vChar <> "ALL" AndAlso vChar <> ".." AndAlso vChar <> "NUM" Then   '"ALL", "..", "NUM"이 아니면 다음소스를 실행

            SWORD = Trim(getData(vS2, 0, SEL_R))

            ' Selected row 14 gives 14 - 2 = 12, so EWORD becomes "A"; row 40 gives 38, so EWORD
            ' is left empty.
            If SEL_R - 2 = 12 Then  '"하"이면
                EWORD = "A"
            ElseIf SEL_R - 2 = 38 Then  '"Z"이면
                EWORD = ""
            Else
                ' For any other row the next row's text closes the range, e.g. selecting row 5
                ' uses the text of row 6 as EWORD.
                EWORD = Trim(getData(vS2, 0, SEL_R + 1))
            End If
        End If


    End Function

End Class
