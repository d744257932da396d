' A lookup popup where the user picks one entry from a list loaded by a stored procedure, and the
' picked text goes back through the pipe object given to the constructor. On load, both grids are
' set up and the list is fetched. Clicking a row in vS2 narrows the query to a start and end word
' worked out in vS2_Check. Double-clicking a vS1 header re-runs the query with a different
' W1_Head. Confirming with the button, Enter or a data-row double-click writes column 0 of the
' active row to Pipe.RetValue and closes the form.
Option Strict Off
Option Explicit On

Imports FarPoint.Win.Spread

Public Class H_PROCESSING
	Inherits Calvenex.B_HELP2
	
	''' <summary>
	''' Row count of the last non-empty result; above 10000 a progress bar is shown while the grid
	''' fills.
	''' </summary>
	Dim Dsu01 As Integer
	Dim wGCHK As String
	
	Public Sub New(ByRef Value As C_Pipe)
		MyBase.New()
		
		'Windows Form 디자이너에 필요합니다.
		InitializeComponent()
		ttpMain.SetToolTip(vS2, "선택한 문자로 시작하는 항목을 검색합니다")

        ' The caller shares Pipe: Response points back at this form, and RetValue carries the
        ' choice out after Close.
        Pipe = Value
        Pipe.Response = Me

	End Sub
	
	Private Sub B_HELP2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
		Call M_SPREAD.SPR_SET(vS1, 0, 0, 1, FarPoint.Win.Spread.OperationMode.RowMode, True, True, False, False)
		Call M_SPREAD.SPR_SET(vS2, 0, 0, 41, FarPoint.Win.Spread.OperationMode.SingleSelect, True, True, False, False)
		
		Me.Text = My.rs.Name.rsH_PROCESSING & "[H_PROCESSING]"
		
		Me.MenuEnabled = False
		Me.MultiSelect = False
		
		W1_Head = 2
		DATA_SEARCH01(W1_Head)
	End Sub
	
	Public Overridable Sub btnBR1_Click(sender As Object, e As EventArgs) Handles btnBR1.Click
		Dim R As Integer = vS1.ActiveSheet.ActiveRowIndex
		
		' In multi-select mode every row whose column 0 holds text is joined with ";" after each
		' item, e.g. "A;B;" for two rows.
		If Me.MultiSelect = True Then
			Dim Arg As String = ""
			Dim W_Cnt As Integer
			For I = 0 To vS1.ActiveSheet.RowCount - 1
				
				If M_SPREAD.getData(vS1, 0, I) <> "" Then
					Arg = Arg & M_SPREAD.getData(vS1, 0, I) & ";"
					W_Cnt = W_Cnt + 1
				End If
			Next 
			
			Pipe.RetValue = Arg
            Me.Close()
            Exit Sub
        End If

        ' A blank column 0 leaves RetValue unset and keeps the form open.
        If M_SPREAD.getData(vS1, 0, R) <> "" Then
            Pipe.RetValue = Trim(M_SPREAD.getData(vS1, 0, R))
            Me.Close()
        End If
    End Sub
	
	Private Sub btnBL1_Click(sender As Object, e As EventArgs) Handles btnBL1.Click
		
	End Sub

    Private Sub vS_CellDoubleClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles vS1.CellDoubleClick
        If Me.MultiSelect Then
            If sender.Equals(vS1) Then
                ' Row -1 is the column header, so double-clicking it re-queries instead of
                ' choosing a row.
                If e.Row = -1 Then
                    If e.Column = 1 Then W1_Head = 1

                    If e.Column = 2 Then W1_Head = 2

                    DATA_SEARCH01(W1_Head)
                    vS1.Focus()

                    Exit Sub
                Else
                    ' Column 0 of the active row is toggled between 1 and 0 as a check mark.
                    If M_SPREAD.getData(vS1, 0, vS1.ActiveSheet.ActiveRow.Index) = 1 Then
                        M_SPREAD.setData(vS1, 0, vS1.ActiveSheet.ActiveRow.Index, 0, "", False)
                    Else
                        M_SPREAD.setData(vS1, 0, vS1.ActiveSheet.ActiveRow.Index, 1, "", False)
                    End If
                End If
            End If
        Else
            If sender.Equals(vS1) Then

                If e.Row <> -1 Then
                    btnBR1.PerformClick()
                    Exit Sub
                End If

                ' The header of column 2 picks head 1, and any other header picks head 2.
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

    Private Sub vS_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles vS2.MouseUp
        ' Any mouse release on vS2 re-runs the search with the range of whichever row is now
        ' active.
        If sender.Equals(vS2) Then DATA_SEARCH01(W1_Head)
    End Sub

    Private Sub vS_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles vS1.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                btnBR1.PerformClick()
        End Select
    End Sub

    Public Overrides Function DATA_SEARCH01(ByVal Head_No As Integer) As Boolean
        Try

            Dim S_Scode As String, E_Scode As String

            S_Scode = ""
            E_Scode = ""

            Dim R As Integer = vS1.ActiveSheet.ActiveRowIndex

            Dim C As Integer = vS2.ActiveSheet.ActiveRowIndex
            Dim row As DataRow 'DataTable의 row

            Dim i As Integer = 0
            ' The grid is cleared and the confirm button disabled first, so a failed or empty
            ' search leaves nothing to confirm.
            Call M_SPREAD.SPR_CLEAR(vS1, 0, 1, 1) '//그리드 초기화
            btnBR1.Enabled = False

            vS2_Check(S_Scode, E_Scode)

            ' The procedure gets the caller's search data, the text of the active vS2 row and the
            ' start/end words; S_Scode and E_Scode stay empty for ALL, .. or NUM.
            DS01 = M_G_DB.PrcDS("SP_RPT_PROCESSING_SEARCH01", cn, New Object() {objSearch.Data, _
                                                                    M_SPREAD.getData(vS2, 0, C), S_Scode, E_Scode})

            ' With no rows the function shows a message and ends without a Return, so it yields
            ' False.
            If DS01.Tables(0).Rows.Count = 0 Then
                vS1.Visible = True


                Call M_CTR.MsgBoxEx("[조건]을 만족하는 [자료]가 없습니다.", 0, Nothing, Nothing, Nothing, "", "", "")


            Else
                Dsu01 = DS01.Tables(0).Rows.Count

                If Dsu01 > 10000 Then
                    Call M_L_CTRL.PRG_SET(prg, Me, Dsu01)
                End If

                ' The grid is cleared again using the row count, so rows 0 to Dsu01-1 exist for
                ' the loop below.
                Call M_SPREAD.SPR_CLEAR(vS1, 0, Dsu01, Dsu01)
                vS1.Visible = False
                i = 0

                ' Each result row fills column 0 with PROCESSING_NAME, the value returned on
                ' confirm, and column 1 with K7171_KNAME.
                For Each row In DS01.Tables(0).Rows
                    Call M_L_CTRL.PRG_VALUE(prg, i + 1)

                    Call M_SPREAD.setData(vS1, 0, i, row("PROCESSING_NAME"), "", False)
                    Call M_SPREAD.setData(vS1, 1, i, row("K7171_KNAME"), "", False)

                    i += 1
                Next

                Call M_SPREAD.SPR_END(vS1)
                btnBR1.Enabled = True

                Return True

            End If
        Catch ex As Exception
            ' Any exception is logged and reported as False, leaving the grid cleared and the
            ' button disabled.
            Call M_CTR.MsgLogBox(ex)
            Return False
        End Try
    End Function

    Function vS2_Check(ByRef SWORD As String, ByRef EWORD As String) As Boolean
        Dim V_Int As Integer = vS2.ActiveSheet.ActiveRowIndex
        Dim V_Word As String

        V_Word = Trim(M_SPREAD.getData(vS2, 0, V_Int))

        ' Otherwise the active row's text is the start and the next row's text the end, e.g.
        ' active row 5 gives rows 5 and 6; row 14 ends at "A" and row 40 gets an empty end.
        If V_Word <> "ALL" AndAlso V_Word <> ".." Then
            If V_Word <> "NUM" Then
                SWORD = Trim(M_SPREAD.getData(vS2, 0, V_Int))
                If V_Int - 2 = 12 Then
                    EWORD = "A"
                ElseIf V_Int - 2 = 38 Then
                    EWORD = ""
                Else
                    EWORD = Trim(M_SPREAD.getData(vS2, 0, V_Int + 1))
                End If
            End If
        End If
    End Function

End Class
