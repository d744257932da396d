' Customer lookup dialog. A letter grid (vS2) narrows a stored-procedure search, its rows fill the
' result grid (vS1), and the chosen customer is handed back through the shared C_Pipe as a
' bracketed code and name. The constructor links Pipe.Response to the form before Load runs the
' first search with head 2. Releasing the mouse on a letter re-runs DATA_SEARCH01 with the current
' head, and double-clicking a header switches the head. Enter, a row double-click or btnBR1 write
' Pipe.RetValue and close; multi-select mode instead toggles a flag in column 0 and joins every
' flagged row.
Imports FarPoint.Win.Spread

Public Class H_CUSTOMER
    Private Dsu01 As Integer

    Private a_CUSTOMER() As T_CUSTOMER.T_CUSTOMER_AREA
    Private W_CUSTOMER As T_CUSTOMER.T_CUSTOMER_AREA

    Private wGCHK As String
    Private wSCHK As String

    ''' <summary>
    ''' GCHK and SCHK are only stored, and of the two only wSCHK reaches the search procedure. A
    ''' non-empty CUNO prefills the search box, so the first search at Load is already filtered by
    ''' it.
    ''' </summary>
    Public Sub New(ByRef Value As C_Pipe, ByVal GCHK As String, Optional ByVal SCHK As String = "", Optional ByVal CUNO As String = "")
        MyBase.New()
        InitializeComponent()

        ttpMain.SetToolTip(vS2, "선택한 문자로 시작하는 항목을 검색합니다")

        wGCHK = GCHK
        wSCHK = SCHK
        Pipe = Value
        Pipe.Response = Me
        If CUNO <> "" Then objSearch.Data = CUNO
    End Sub

    Private Sub B_HELP2_Load(sender As Object, e As EventArgs) Handles Me.Load

        M_SPREAD.SPR_SET(vS1, 0, 0, 1, OperationMode.RowMode, True, True, False, False)
        M_SPREAD.SPR_SET(vS2, 0, 0, 41, OperationMode.SingleSelect, True, True, False, False)

        Me.Text = My.rs.Name.rsH_Customer + "[H_CUSTOMER]"
        MenuEnabled = False
        MultiSelect = False

        '- GRID HEAD '
        W1_Head = 2
        ' The first search uses head 2, the same head a double-click on any column other than the
        ' name selects.
        DATA_SEARCH01(W1_Head)

    End Sub

    Public Overridable Sub btnBR1_Click(sender As System.Object, e As System.EventArgs) Handles btnBR1.Click
        Dim i As Integer
        Dim ri As Integer


        ri = vS1.ActiveSheet.ActiveRowIndex

        ' In multi-select mode column 0 holds a "1" flag, so the result joins columns 1 and 2 of
        ' every flagged row; two flagged rows give "[A]x;[B]y;". The form closes even when nothing
        ' is flagged and the string is empty.
        If MultiSelect Then
            Dim wWORD As String
            Dim wCNT As Integer

            wWORD = ""
            For i = 0 To vS1.ActiveSheet.RowCount - 1
                If M_SPREAD.getData(vS1, 0, i) = "1" And M_SPREAD.getData(vS1, 1, i) <> "" Then
                    wWORD = wWORD + "[" & M_SPREAD.getData(vS1, 1, i) & "]" & M_SPREAD.getData(vS1, 2, i) & ";"
                    wCNT = wCNT + 1
                End If
            Next

            Pipe.RetValue = wWORD
            Me.Close()
            Exit Sub
        Else
            ' Single-select returns "[code] name" from columns 0 and 1 of the active row; an empty
            ' code cell leaves the dialog open.
            If M_SPREAD.getData(vS1, 0, ri) <> "" Then
                Pipe.RetValue = "[" + Trim(CStr(M_SPREAD.getData(vS1, 0, ri))) + "] " + Trim(CStr(M_SPREAD.getData(vS1, 1, ri)))
                Me.Close()
            End If
        End If
    End Sub

    Private Sub btnBL1_Click(sender As System.Object, e As System.EventArgs) Handles btnSearch.Click, objSearch.KeyDown

    End Sub

    Private Sub vS_CellDoubleClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles vS1.CellDoubleClick

        If MultiSelect Then
            If sender.Equals(vS1) Then
                ' A header double-click (row -1) re-runs the search. Only columns 1 and 2 change
                ' the head, so other header columns repeat the old one. A data-row double-click
                ' flips the column 0 flag between 1 and 0.
                If e.Row = -1 Then
                    If e.Column = 1 Then W1_Head = 1
                    If e.Column = 2 Then W1_Head = 2
                    DATA_SEARCH01(W1_Head)
                    vS1.Focus()
                Else
                    If M_SPREAD.getData(vS1, 0, vS1.ActiveSheet.ActiveRow.Index) = 1 Then
                        M_SPREAD.setData(vS1, 0, vS1.ActiveSheet.ActiveRow.Index, 0, "", False)
                    Else
                        M_SPREAD.setData(vS1, 0, vS1.ActiveSheet.ActiveRow.Index, 1, "", False)
                    End If
                End If
            End If
        Else
            If sender.Equals(vS1) Then
                ' A data-row double-click confirms the row exactly as the button does.
                If e.Row <> -1 Then
                    btnBR1.PerformClick()
                    Exit Sub
                End If

                ' A double-click on column 1 (the name) searches with head 1, and any other column
                ' searches with head 2.
                If e.Column = 1 Then
                    W1_Head = 1
                Else
                    W1_Head = 2
                End If

                DATA_SEARCH01(W1_Head)
                vS1.Focus()
            End If
        End If

    End Sub

    Private Sub vS_MouseUp(sender As Object, e As MouseEventArgs) Handles vS2.MouseUp
        If sender.Equals(vS2) Then
            DATA_SEARCH01(W1_Head)
        End If
    End Sub

    ''' <summary>
    ''' Enter in the result grid or the search box confirms the active row; this handler never
    ''' starts a search.
    ''' </summary>
    Private Sub vS_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles vS1.KeyDown, objSearch.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                btnBR1.PerformClick()
        End Select
    End Sub

    Public Overrides Function DATA_SEARCH01(ByVal Head_No As Integer) As Boolean
        Try
            Dim wSword As String = ""
            Dim wEword As String = ""
            Dim ri As Integer
            Dim wDSR As Integer

            ri = vS1.ActiveSheet.ActiveRowIndex
            ri = vS2.ActiveSheet.ActiveRowIndex
            wDSR = 0

            ' The result grid is cleared and confirming is disabled first. With zero rows the
            ' function exits early, so the button stays disabled and the return value is the
            ' default False.
            M_SPREAD.SPR_CLEAR(vS1, 0, 1, 1)
            btnBR1.Enabled = False

            ' Both words stay empty unless a letter row is active.
            vS2_Check(wSword, wEword)

            '자료검색
            M_L_VAR.DS01 = M_G_DB.PrcDS("MELNEVAN_VIET.DBO.SP_HLPTSL15_SEARCH_3", M_L_VAR.cn, objSearch.Data, "", wSword, wEword, Head_No, wSCHK)

            If M_L_VAR.DS01.Tables(0).Rows.Count = 0 Then
                vS1.Visible = True
                MsgBoxEx("[조건]을 만족하는 [자료]가 없습니다.", 0, Nothing, Nothing, Nothing, "", "", "")
                Exit Function
            End If

            '검색자료  복사 작업 '
            Dsu01 = M_L_VAR.DS01.Tables(0).Rows.Count

            ' The progress bar is set up only above 10000 rows, though PRG_VALUE is still called
            ' for every row.
            If Dsu01 > 10000 Then
                M_L_CTRL.PRG_SET(prg, Me, Dsu01)
            End If

            M_SPREAD.SPR_CLEAR(vS1, 0, Dsu01, Dsu01)
            ' a_CUSTOMER keeps one record per grid row at the same index, so row wDSR of vS1
            ' matches a_CUSTOMER(wDSR).
            ReDim a_CUSTOMER(Dsu01 - 1)

            vS1.Visible = False


            wDSR = 0
            For Each mDR As DataRow In M_L_VAR.DS01.Tables(0).Rows
                M_L_CTRL.PRG_VALUE(prg, wDSR + 1)

                ' MOVE_CUSTOMER_KNITTING fills the shared T_CUSTOMER.D_CUSTOMER, which is read
                ' into the array before the next row refills it.
                T_CUSTOMER.MOVE_CUSTOMER_KNITTING(mDR)
                a_CUSTOMER(wDSR) = T_CUSTOMER.D_CUSTOMER

                ' GCODE goes in column 0 with format "000#" and the name in column 1; btnBR1 reads
                ' back these two columns.
                M_SPREAD.setData(vS1, 0, wDSR, a_CUSTOMER(wDSR).GCODE, "000#", False)
                M_SPREAD.setData(vS1, 1, wDSR, a_CUSTOMER(wDSR).SNAME, "", False)
                wDSR += 1
            Next

            M_SPREAD.SPR_END(vS1)
            btnBR1.Enabled = True

            Return True
        Catch ex As Exception
            ' On any error the failure is logged and False is returned, with btnBR1 still
            ' disabled.
            MsgLogBox(ex)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Builds a range from the active vS2 row. The start word is that row's text and the end word
    ''' is the next row's text, so row 5 holding "X" with row 6 holding "Y" gives X to Y. For ALL,
    ''' ".." and NUM both words stay untouched.
    ''' </summary>
    Function vS2_Check(ByRef SWORD As String, ByRef EWORD As String) As Boolean
        Dim i As Integer
        Dim wGU As String

        i = vS2.ActiveSheet.ActiveRowIndex

        wGU = Trim(M_SPREAD.getData(vS2, 0, i))

        If wGU <> "ALL" AndAlso
            wGU <> ".." AndAlso
            wGU <> "NUM" Then

            SWORD = Trim(M_SPREAD.getData(vS2, 0, i))

            ' Rows 14 and 40 do not use the next row: row 14 ends at "A" and row 40 has an empty
            ' end word.
            If i - 2 = 12 Then
                EWORD = "A"
            ElseIf i - 2 = 38 Then
                EWORD = ""
            Else
                EWORD = Trim(M_SPREAD.getData(vS2, 0, i + 1))
            End If
        End If

    End Function

End Class
