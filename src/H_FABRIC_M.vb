''' <summary>
''' Fabric lookup dialog: it lists fabrics from a stored procedure in the vS1 grid and hands the
''' chosen entries back to the caller through the C_Pipe given to the constructor. The active row of
''' vS2 is turned into a start word and an end word by vS2_Check. DATA_SEARCH01 sends those words to
''' the procedure along with the search boxes and the header choice W1_Head. It then fills vS1 and
''' the a_FABRIC_GARRORIX array row by row. Double-clicks and keys on either grid rerun the search,
''' toggle row checks or confirm, and btnBR1 writes the result string to Pipe.RetValue before
''' closing. btnBL1 opens the I_FABRIC insert dialog and reloads the list when that dialog reports
''' "1".
''' </summary>
Public Class H_FABRIC_M
    Inherits B_HELP2
    ''' <summary>
    ''' Row count of the last search; it sizes the record array and the grid and decides whether a
    ''' progress bar is shown.
    ''' </summary>
    Private Dsu01 As Integer             'DATA SET COUNT

    ''' <summary>
    ''' One record per returned row, filled in DATA_SEARCH01 so that index i matches row i of vS1;
    ''' it is resized on each search that finds rows.
    ''' </summary>
    Dim a_FABRIC_GARRORIX() As T_FABRIC_GARRORIX.T_FABRIC_GARRORIX_AREA
    Dim W_FABRIC_GARRORIX As T_FABRIC_GARRORIX.T_FABRIC_GARRORIX_AREA

    Public Sub New(ByRef Value As C_Pipe)
        ' 이 호출은 디자이너에 필요합니다.
        InitializeComponent()

        ' InitializeComponent() 호출 뒤에 초기화 코드를 추가하세요.
        Me.ttpMain.SetToolTip(Me.vS2, "선택한 문자로 시작하는 항목을 검색합니다")

        ' Pipe carries the result back to the caller, and it also gets a reference to this form as
        ' its Response.
        Me.Pipe = Value
        Me.Pipe.Response = Me
    End Sub

    Private Sub B_HELP2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        M_SPREAD.SPR_SET(Me.vS1, 0, 0, 1, FarPoint.Win.Spread.OperationMode.RowMode, False, True)
        M_SPREAD.SPR_SET(Me.vS2, 0, 0, 41, FarPoint.Win.Spread.OperationMode.RowMode, True, True)
        ' 타이틀 재조정                                                                  
        Me.Text = My.rs.Name.rsH_Fabric + "[H_FABRIC_M]"
        MenuEnabled = False
        ' With multi-select on, btnBR1 and the double-click and key handlers take their checkbox
        ' paths.
        MultiSelect = True

        ' Head_No is 2 until a header double-click changes it; the first search runs on load
        ' unless Pub.POS is "2".
        W1_Head = 2
        If Pub.POS <> "2" Then DATA_SEARCH01(W1_Head)

    End Sub
    Public Overridable Sub btnBR1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBR1.Click
        Dim ROW1 As Integer
        ROW1 = vS1.ActiveSheet.ActiveRowIndex
        ' In multi-select mode, every row whose column 0 holds "1" and whose code is not empty
        ' adds "[code]name;" to the result. For example, checked rows F1 Silk and F2 Wool give
        ' "[F1]Silk;[F2]Wool;". The form closes even when nothing is checked, leaving an empty
        ' string.
        If MultiSelect = True Then
            Dim RetChild As String = ""
            Dim RetValue As String = ""
            Dim RowsCount As Integer
            For i As Integer = 0 To vS1.ActiveSheet.RowCount - 1
                If M_SPREAD.getData(vS1, 0, i) = "1" And M_SPREAD.getData(vS1, 1, i) <> "" Then
                    RetChild = RetChild & "[" & M_SPREAD.getData(vS1, 1, i) & "]" & M_SPREAD.getData(vS1, 3, i) & ";"
                    RowsCount = RowsCount + 1
                End If

            Next

            Pipe.RetValue = RetChild
            Me.Close()
            Exit Sub
        End If
        ' In single-select mode the active row is returned as "[code] name", trimmed and with a
        ' space; a row with no code leaves the form open.
        If M_SPREAD.getData(vS1, 1, ROW1) <> "" Then
            Pipe.RetValue = "[" + Trim(M_SPREAD.getData(vS1, 1, ROW1)) + "] " + Trim(M_SPREAD.getData(vS1, 3, ROW1))
            Me.Close()
        End If

    End Sub

    Private Sub btnBL1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBL1.Click
        ' A local C_Pipe, separate from the form's own Pipe, receives the insert dialog's result.
        ' "1" triggers a reload, and a failed reload moves focus to the search box.
        Dim Pipe As C_Pipe = New C_Pipe(1)

        Dim FRM As New I_FABRIC(B_ISUD0._JOB.insert, Pipe, "000000")
        FRM.ShowDialog(Me)
        FRM.Dispose()

        If Pipe.RetValue = "1" Then
            If DATA_SEARCH01(W1_Head) = False Then
                objSearch.Focus()
            End If

        End If
    End Sub

    Private Sub vS_CellDoubleClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles vS1.CellDoubleClick, vS2.CellDoubleClick
        If Me.MultiSelect = True Then
            If sender.Equals(vS1) Then
                ' Row -1 is the column header: column 1 sets W1_Head to 1, column 2 sets it to 2,
                ' any other column keeps the current value, and the list is reloaded.
                If e.Row = -1 Then
                    If e.Column = 1 Then
                        W1_Head = 1
                    End If

                    If e.Column = 2 Then
                        W1_Head = 2
                    End If

                    Call DATA_SEARCH01(W1_Head)
                    vS1.Focus()
                Else

                    ' A double-click on a data row flips its column 0 check between 1 and 0.
                    If M_SPREAD.getData(vS1, 0, vS1.ActiveSheet.ActiveRow.Index) = 1 Then
                        M_SPREAD.setData(vS1, 0, vS1.ActiveSheet.ActiveRow.Index, 0)
                    Else
                        M_SPREAD.setData(vS1, 0, vS1.ActiveSheet.ActiveRow.Index, 1)
                    End If

                End If

            End If

            ' Double-clicking the index grid reruns the search for its newly active row.
            If sender.Equals(vS2) Then
                DATA_SEARCH01(W1_Head)

            End If

        Else
            If sender.Equals(vS1) Then
                ' Without multi-select, a data-row double-click confirms like the OK button, and
                ' any header column other than 1 selects W1_Head 2.
                If e.Row <> -1 Then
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

            If sender.Equals(vS2) Then
                Call DATA_SEARCH01(W1_Head)
            End If

        End If

    End Sub

    Private Sub vS_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles vS1.KeyDown, vS2.KeyDown
        Dim ROW1, ROW2 As Integer
        ROW1 = vS1.ActiveSheet.ActiveRowIndex
        ROW2 = vS2.ActiveSheet.ActiveRowIndex

        If Me.MultiSelect = True Then

            If sender.Equals(vS1) Then
                ' Enter confirms, Left or Right moves focus to the index grid, and Space toggles
                ' the check on the active row.
                Select Case e.KeyCode

                    Case Windows.Forms.Keys.Enter
                        btnBR1.PerformClick()

                    Case Windows.Forms.Keys.Left, Windows.Forms.Keys.Right
                        vS2.Focus()

                    Case Windows.Forms.Keys.Space
                        If M_SPREAD.getData(vS1, 0, ROW1) = "1" Then
                            M_SPREAD.setData(vS1, 0, ROW1, 0)
                        Else
                            M_SPREAD.setData(vS1, 0, ROW1, 1)
                        End If

                End Select
            End If

            If sender.Equals(vS2) Then
                ' Enter on the index grid searches with its active row; Left or Right returns
                ' focus to the list.
                Select Case e.KeyCode
                    Case Windows.Forms.Keys.Enter
                        Call DATA_SEARCH01(W1_Head)
                    Case Windows.Forms.Keys.Left, Windows.Forms.Keys.Right
                        vS1.Focus()
                End Select
                Exit Sub
            End If

        Else

            ' These are the same keys as in multi-select mode, but without the Space toggle.
            If sender.Equals(vS1) Then
                Select Case e.KeyCode
                    Case Windows.Forms.Keys.Enter
                        btnBR1.PerformClick()

                    Case Windows.Forms.Keys.Left
                        vS2.Focus()

                    Case Windows.Forms.Keys.Right
                        vS2.Focus()

                End Select
            End If

            If sender.Equals(vS2) Then
                Select Case e.KeyCode
                    Case Windows.Forms.Keys.Enter
                        Call DATA_SEARCH01(W1_Head)

                    Case Windows.Forms.Keys.Left
                        vS1.Focus()

                    Case Windows.Forms.Keys.Right
                        vS1.Focus()
                End Select
            End If

        End If

    End Sub

    Public Overrides Function DATA_SEARCH01(ByVal Head_No As Integer) As Boolean
        Try
            Dim SWORD As String = ""
            Dim EWORD As String = ""
            Dim ROW1, ROW2 As Integer
            ROW1 = vS1.ActiveSheet.ActiveRowIndex
            ROW2 = vS2.ActiveSheet.ActiveRowIndex
            Dim COUNT As Integer = 0

            ' The list is emptied and OK disabled first. OK is enabled again only after a search
            ' that finds rows, so it stays off after an empty result or an exception.
            M_SPREAD.SPR_CLEAR(Me.vS1, 0, 1, 1)
            btnBR1.Enabled = False

            ' SWORD and EWORD stay empty unless vS2_Check fills them from the index grid's active
            ' row.
            vS2_Check(SWORD, EWORD)
            '-------------------------------------------------------------------------------------------------------------------------------------------------
            '2) 조회 
            DS01 = M_G_DB.PrcDS("JWVINA.JWTD.DBO.SP_HELP_FABRIC_SEARCH_1", cn, Pub.SAJ, objSearch.Data, objFABRIC_CODE.Data, M_SPREAD.getData(vS2, 0, ROW2), SWORD, EWORD, Head_No)

            '-------------------------------------------------------------------------------------------------------------------------------------------------
            ' 3) 출력물 
            If DS01.Tables(0).Rows.Count = 0 Then
                ' With no rows the list stays empty, a message is shown, and Exit Function returns
                ' the default False.
                vS1.Visible = True
                MsgBoxEx("[조건]을 만족하는 [자료]가 없습니다.")
                Exit Function
            End If
            Dsu01 = DS01.Tables(0).Rows.Count

            '----------------------------------------------------------------------------------------------------------------------------------------------------------------------
            ' PROGRESRESS BAR 셋팅 - 1))
            If Dsu01 > 10000 Then Call PRG_SET(prg, Me, Dsu01)

            M_SPREAD.SPR_CLEAR(Me.vS1, 0, Dsu01, Dsu01)

            ' The array is sized to the row count, so COUNT runs from 0 to Dsu01 - 1 in step with
            ' the grid rows.
            ReDim a_FABRIC_GARRORIX(Dsu01 - 1)

            ' The grid is hidden while rows are written.
            vS1.Visible = False

            '----------------------------------------------------------------------------------------------------------
            ' READ LOOP 
            '----------------------------------------------------------------------------------------------------------
            COUNT = 0

            For Each R01 As DataRow In DS01.Tables(0).Rows

                ' PROGRESRESS BAR - 4)
                PRG_VALUE(prg, COUNT + 1)
                ' MOVE_FABRIC fills the shared D_FABRIC_GARRORIX record from the row, and that
                ' record is then copied into the array slot.
                MOVE_FABRIC(R01)
                a_FABRIC_GARRORIX(COUNT) = D_FABRIC_GARRORIX

                M_SPREAD.setData((vS1), 1, COUNT, a_FABRIC_GARRORIX(COUNT).FCODE)
                ' FABRIC_CODE is shown as four dash-separated groups from characters 1-2, 3-4, 5-7
                ' and 8-11, so "ABCDEFGHIJK" displays as "AB-CD-EFG-HIJK". A shorter code gives
                ' short or empty trailing groups.
                M_SPREAD.setData((vS1), 2, COUNT, Mid(a_FABRIC_GARRORIX(COUNT).FABRIC_CODE, 1, 2) + "-" + Mid(a_FABRIC_GARRORIX(COUNT).FABRIC_CODE, 3, 2) + "-" + Mid(a_FABRIC_GARRORIX(COUNT).FABRIC_CODE, 5, 3) + "-" + Mid(a_FABRIC_GARRORIX(COUNT).FABRIC_CODE, 8, 4))
                M_SPREAD.setData((vS1), 3, COUNT, a_FABRIC_GARRORIX(COUNT).FNAME)
                COUNT = COUNT + 1

            Next

            '----------------------------------------------------------------------------------------------------------------------------------------------------------------------
            ' SPREAD VIEW 
            M_SPREAD.SPR_END(Me.vS1)

            btnBR1.Enabled = True

            Return True

        Catch ex As Exception
            ' Any error is logged through MsgLogBox and reported as False, which btnBL1 answers by
            ' focusing the search box.
            MsgLogBox(ex)
            Return False
        End Try
    End Function

    Public Function vS2_Check(ByRef SWORD As String, ByRef EWORD As String) As Boolean
        Dim ROW1 As Integer = Me.vS2.ActiveSheet.ActiveRowIndex
        Select Case Trim(M_SPREAD.getData(vS2, 0, ROW1))

            ' These index entries leave both words empty.
            Case "ALL", "..", "NUM"

            Case Else
                SWORD = Trim(M_SPREAD.getData(vS2, 0, ROW1))
                ' For other entries, the selected value is the start word and the next row's value
                ' is the end word. The exceptions are row 14, which uses "A", and row 40, which
                ' uses an empty end word.
                If ROW1 - 2 = 12 Then
                    EWORD = "A"
                ElseIf ROW1 - 2 = 38 Then ' Z
                    EWORD = ""  ' ALL 
                Else
                    EWORD = Trim(M_SPREAD.getData(vS2, 0, ROW1 + 1))
                End If

        End Select

    End Function
End Class
