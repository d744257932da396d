''' <summary>
''' Shows a customer lookup dialog: rows returned by a stored procedure fill the vS1 grid with code
''' and name, and the chosen entry is written back to the caller through the shared Pipe object
''' before the form closes. The vS2 grid acts as a starting-character filter. Clicking it,
''' double-clicking a vS1 header, or loading the form all rerun DATA_SEARCH01, which passes W1_Head
''' as the header-driven search mode. Enter, a double-click on a data row, or the confirm button all
''' end in btnBR1_Click.
''' </summary>
Public Class H_CUSTOMER_TMS
    Inherits B_HELP2

    Private Dsu01 As Integer
    Private a_CUSTOMER() As T_CUSTOMER_TMS.T_CUSTOMER_TMS_AREA
    Private W_CUSTOMER As T_CUSTOMER_TMS.T_CUSTOMER_TMS_AREA
    Private wGCHK As String

    Public Sub New(ByRef Value As C_Pipe, ByVal GCHK As String)
        MyBase.New()
        InitializeComponent()
        ttpMain.SetToolTip(Me.vS2, "선택한 문자로 시작하는 항목을 검색합니다")
        wGCHK = GCHK
        ' Pipe is set before Load runs so btnBR1_Click can write RetValue into the caller's
        ' object, and Response points it back at this form.
        Pipe = Value
        Pipe.Response = Me
    End Sub

    Private Sub B_HELP2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SPR_SET(vS1, 0, 0, 1, 2, True, True)                            '//공통헤더
        SPR_SET(vS2, 0, 0, 41, 3, True, True)                            '//공통헤더
        Me.Text = "거래처 코드 검색[H_CUSTOMER_TMS]"
        Me.MenuEnabled = False
        Me.MultiSelect = False
        ' Header mode 2 is the default until a header double-click changes it; DATA_SEARCH01 sends
        ' it to the procedure as Head_No.
        W1_Head = 2
        objGCHK.AllChecked = True
        ' When Pub.POS is "2" nothing is loaded at startup, so the grid stays empty until the user
        ' triggers a search.
        If Pub.POS = "2" Then
        Else
            DATA_SEARCH01(W1_Head)
        End If
    End Sub

    Public Overridable Sub btnBR1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBR1.Click
        Dim nRow As Integer

        If Me.MultiSelect = True Then
        nRow = vS1.ActiveSheet.ActiveRowIndex
            Dim X As Integer, SelCnt As Integer, Ret As String = ""

            ' Multi-select treats column 0 as a check flag. Each row flagged "1" with a non-empty
            ' column 1 appends "[col1]col2;", so two checked rows give "[A]x;[B]y;". With none
            ' checked, RetValue becomes an empty string.
            For X = 0 To vS1.ActiveSheet.RowCount - 1
                If getData(vS1, 0, X) = "1" And getData(vS1, 1, X) <> "" Then
                    Ret = Ret & "[" & getData(vS1, 1, X) & "]" & getData(vS1, 2, X) & ";"
                    SelCnt = SelCnt + 1
                End If
            Next

            Pipe.RetValue = Ret
            Me.Close()
            Exit Sub
        Else
            ' Single-select reads the code from column 0 and the name from column 1, returning for
            ' example "[000123] NAME". An empty code leaves the form open and RetValue untouched.
            nRow = vS1.ActiveSheet.ActiveRowIndex
            If getData(vS1, 0, nRow) <> "" Then
            Pipe.RetValue = "[" + Trim(getData(vS1, 0, nRow)) + "] " + Trim(getData(vS1, 1, nRow))
            Me.Close()
            End If
        End If

    End Sub

    Private Sub vS_CellDoubleClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles vS1.CellDoubleClick
        If Me.MultiSelect = True Then
            If sender.Equals(vS1) Then
                ' Row -1 is the column header: column 1 selects mode 1, column 2 mode 2, and any
                ' other column keeps the current mode before searching again.
                If e.Row = -1 Then
                    If e.Column = 1 Then                                '//(변경6)
                        W1_Head = 1
                    End If
                    If e.Column = 2 Then                                '//(변경6)
                        W1_Head = 2
                    End If
                    DATA_SEARCH01(W1_Head)
                    vS1.Focus()
                Else
                    ' A data-row double-click toggles its column-0 flag between 1 and 0, the flag
                    ' btnBR1_Click reads.
                    If getData(vS1, 0, vS1.ActiveSheet.ActiveRow.Index) = 1 Then
                        setData(vS1, 0, vS1.ActiveSheet.ActiveRow.Index, 0, "", False)
                    Else
                        setData(vS1, 0, vS1.ActiveSheet.ActiveRow.Index, 1, "", False)
                    End If
                End If     
            End If
        Else
            If sender.Equals(vS1) Then
                ' Here a data-row double-click confirms the row. A header double-click on column 1
                ' picks mode 1 and on any other column mode 2.
                If e.Row <> -1 Then
                    btnBR1.PerformClick()
                    Exit Sub
                End If

                If e.Column = 1 Then                                '//(변경6)
                    W1_Head = 1
                Else
                    W1_Head = 2
                End If
                DATA_SEARCH01(W1_Head)
                vS1.Focus()
            End If
        End If
    End Sub

    Private Sub vS_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles vS2.MouseUp
        If sender.Equals(vS2) Then
            ' Releasing the mouse on vS2 reruns the search so the newly active filter cell takes
            ' effect.
            DATA_SEARCH01(W1_Head)
        End If
    End Sub

    '--------------------------------------------------------------------------------------------------
    '   UserControl KeyDown시
    '--------------------------------------------------------------------------------------------------
    Private Sub vS_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles vS1.KeyDown

        Select Case e.KeyCode
            Case Windows.Forms.Keys.Enter
                btnBR1.PerformClick()
                Exit Sub
        End Select

    End Sub

    '--------------------------------------------------------------------------------------------------
    '   DATA SEARCH
    '--------------------------------------------------------------------------------------------------
    Public Overrides Function DATA_SEARCH01(ByVal Head_No As Integer) As Boolean
        Try
            Dim nRow As Integer, nRow2 As Integer, DR As DataRow
            Dim X As Integer, nCount As Integer
            Dim wSWORD As String = "", wEWORD As String = ""

            nRow = vS1.ActiveSheet.ActiveRowIndex
            nRow2 = vS2.ActiveSheet.ActiveRowIndex
            nCount = 0

            Call SPR_CLEAR(vS1, 0, 1, 1)

            ' The button stays disabled unless rows load, so PerformClick from Enter or a
            ' double-click does nothing after an empty or failed search.
            btnBR1.Enabled = False

            Call vS2_Check(wSWORD, wEWORD)

            ' Parameters are Pub.SAJ, the search text, the active vS2 cell text, the start and end
            ' words from vS2_Check, the header mode, and ten objGCHK values in index order.
            DS01 = PrcDS("SP_HELP_CUSTOMER_SEARCH_2", cn, {Pub.SAJ, objSearch.Data, getData(vS2, 0, nRow2), wSWORD, wEWORD, Head_No _
                                                        , objGCHK(0), objGCHK(1), objGCHK(2), objGCHK(3), objGCHK(4), objGCHK(5), objGCHK(6), objGCHK(7), objGCHK(8), objGCHK(9)})


            ' With no rows the function reaches its end without a Return, so it yields False.
            If DS01.Tables(0).Rows.Count = 0 Then
                vS1.Visible = True
                MsgBoxEx("[조건]을 만족하는 [자료]가 없습니다.")
            Else
                Dsu01 = DS01.Tables(0).Rows.Count

                ' The progress bar is only set up above 10000 rows.
                If Dsu01 > 10000 Then PRG_SET(prg, Me, Dsu01)
                Call SPR_CLEAR(vS1, 0, Dsu01, Dsu01)

                ReDim a_CUSTOMER(Dsu01 - 1)
                vS1.Visible = False

                nCount = 0

                For Each DR In DS01.Tables(0).Rows
                    PRG_VALUE(prg, nCount + 1)

                    MOVE_CUSTOMER_TMS2(DR)
                    ' MOVE_CUSTOMER_TMS2 fills D_CUSTOMER_TMS from the row, which is then stored
                    ' in a_CUSTOMER at the same index as its grid row.
                    a_CUSTOMER(nCount) = D_CUSTOMER_TMS

                    ' The "00000#" format pads the code to six digits, so 42 shows as 000042.
                    Call setData(vS1, 0, nCount, a_CUSTOMER(nCount).GCODE, "00000#")
                    Call setData(vS1, 1, nCount, a_CUSTOMER(nCount).GNAME)

                    nCount = nCount + 1
                Next

                Call SPR_END(vS1)

                btnBR1.Enabled = True
                Return True
            End If
        Catch ex As Exception
            M_CTR.MsgLogBox(ex)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' SWORD takes the active vS2 cell text and EWORD the next row's text, giving the procedure a
    ''' range from one cell to the next. ALL, .. and NUM leave both arguments unchanged, and
    ''' DATA_SEARCH01 passes them in empty. No return value is set, so the result is False.
    ''' </summary>
    Public Function vS2_Check(ByRef SWORD As String, ByRef EWORD As String) As Boolean
        Dim X As Integer
        Dim Ret As String
        X = vS2.ActiveSheet.ActiveRowIndex

        Ret = Trim(getData(vS2, 0, X))

        If Ret <> "ALL" And Ret <> ".." And Ret <> "NUM" Then
            SWORD = Trim(getData(vS2, 0, X))

            ' Row 14 (X - 2 = 12) ends the range with "A" and row 40 with an empty end word,
            ' instead of the following cell.
            If X - 2 = 12 Then
                EWORD = "A"
            ElseIf X - 2 = 38 Then
                EWORD = ""
            Else
                EWORD = Trim(getData(vS2, 0, X + 1))
            End If

        End If
    End Function


End Class
