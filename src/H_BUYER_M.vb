' Buyer lookup dialog. The left sheet vS1 lists buyers with a check column, code and name, and vS2
' holds start-character entries that narrow the search. On load both sheets are prepared,
' multi-select is turned on, head 2 is set and DATA_SEARCH01 runs unless Pub.POS is "2".
' DATA_SEARCH01 turns the active vS2 entry into start and end words through vS2_Check, calls a
' stored procedure with them, and fills vS1 and a_BUYER row for row. Double-clicks and keys toggle
' checks, change the head or reload the list, and btnBR1 writes the chosen buyers into
' Pipe.RetValue and closes the form.
Option Explicit On
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model

Public Class H_BUYER_M
    Inherits B_HELP2

    ''' <summary>
    ''' Row count of the last search result, used to size a_BUYER and the sheet.
    ''' </summary>
    Private Dsu01 As Integer
    ''' <summary>
    ''' Buyer records of the last search, indexed the same as vS1 rows and rebuilt by each
    ''' DATA_SEARCH01 that finds rows.
    ''' </summary>
    Private a_BUYER() As T_BUYER.T_BUYER_AREA
    Private W_BUYER As T_BUYER.T_BUYER_AREA

	Public Sub New(ByRef Value As C_Pipe)
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()

		Call Me.ttpMain.SetToolTip(Me.vS2, "선택한 문자로 시작하는 항목을 검색합니다")

		'Add any initialization after the InitializeComponent() call.
		Pipe = Value
		' Registering the form as the pipe's response lets the caller reach it, and the result
		' comes back later through Pipe.RetValue.
		Pipe.Response = Me
	End Sub

	'업  무: Form Load 시 실행.
	'----------------------------------------------------------------------------------------------------*
	Private Sub B_HELP2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
		'vS1 초기화
		M_SPREAD.SPR_SET(vS1, 0, 0, 1, OperationMode.SingleSelect, False, True, False, False)
		'vS2 초기화
		M_SPREAD.SPR_SET(vS2, 0, 0, 41, OperationMode.SingleSelect, True, True, False, False)

		Me.Text = My.rs.Name.rsH_Buyer & "[H_BUYER_M]"
		'-------------------------------------------------------------------------------------------------*
		Me.MenuEnabled = False

		' With multi-select on, btnBR1 gathers every checked row instead of the active one, and
		' double-click and Space toggle checks.
		Me.MultiSelect = True

		'---------------------------------------------------------------------------------------------------*
		W1_Head = 2

		'-------------------------------------------------------------------------------------------------------------*
        If Pub.POS = "2" Then Exit Sub
        ' Head 2 matches column 2, as the header double-click maps columns to heads. With Pub.POS
        ' "2" the list stays empty until the user searches.
        Call DATA_SEARCH01(W1_Head)

	End Sub

	'업  무: BottomRigth 확인(선택) Button Click시 실행
	'----------------------------------------------------------------------------------------------------*
    Public Overridable Sub btnBR1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBR1.Click
        Dim W_Row As Integer
        Dim W_RowI As Integer
        Dim W_RowC As Integer

        W_Row = vS1.ActiveSheet.ActiveRowIndex
        If Me.MultiSelect = True Then
            Dim W_VALUE As String = ""
            For W_RowI = 0 To vS1.ActiveSheet.RowCount - 1
                ' A row counts only when column 0 holds "1" and its code is not empty. Example:
                ' checked rows B01/Alpha and B02/Beta give "[B01]Alpha;[B02]Beta;". With no checks
                ' an empty string is returned and the form still closes.
                If getData(vS1, 0, W_RowI) = "1" And getData(vS1, 1, W_RowI) <> "" Then
                    W_VALUE = W_VALUE & "[" & getData(vS1, 1, W_RowI) & "]" & getData(vS1, 2, W_RowI) & ";"
                    W_RowC = W_RowC + 1
                End If
            Next
            Pipe.RetValue = W_VALUE
            Me.Close()

        Else
            ' Single mode returns the active row as "[col0] col1" with both parts trimmed, and
            ' closes only when column 0 is not empty; otherwise the form stays open.
            If getData(vS1, 0, W_Row) <> "" Then
                Pipe.RetValue = "[" & Trim(getData(vS1, 0, W_Row)) & "] " & Trim(getData(vS1, 1, W_Row))
                Me.Close()
            End If

        End If
    End Sub

    'BottomLeft 신규 Button Click시 실행
    '--------------------------------------------------------------------------------------------------*
    Private Sub btnBL1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBL1.Click
        '
        Dim W_Pipe As New C_Pipe(1)
        '
        Dim HF01 As New I_BUYER(B_ISUD0._JOB.insert, W_Pipe, "000000")
        Call HF01.ShowDialog(Me)
        Call HF01.Dispose()
        ' RetValue "1" means the insert dialog saved, so the list is reloaded. A False result (no
        ' rows or an error) moves focus to the search box.
        If W_Pipe.RetValue = "1" Then
            If Not DATA_SEARCH01(W1_Head) Then
                objSearch.Focus()
            End If
        End If
    End Sub

	'Spread DoubleClick Event
	'--------------------------------------------------------------------------------------------------*
	Private Sub vS_CellDoubleClick(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles vS1.CellDoubleClick, vS2.CellDoubleClick
		If Me.MultiSelect = True Then
			If sender.Equals(vS1) = True Then 'vS1 그룹 SPREAD DOUBLECLICK EVENT
				' Header double-click: column 1 selects head 1, column 2 selects head 2, and other
				' columns keep the current head; the list is then reloaded.
				If e.Row() = -1 Then
					If e.Column() = 1 Then W1_Head = 1
					If e.Column() = 2 Then W1_Head = 2

					Call DATA_SEARCH01(W1_Head)
					vS1.Focus()
				Else
					'---------------------------------------------------------------------------------------------------*
					If getData(vS1, 0, vS1.ActiveSheet.ActiveRow.Index) = 1 Then
						setData(vS1, 0, vS1.ActiveSheet.ActiveRow.Index, 0, "", False)
					Else
						setData(vS1, 0, vS1.ActiveSheet.ActiveRow.Index, 1, "", False)
					End If
				End If
			End If

			' Double-click on vS2 reloads the list with the newly active start character.
			If sender.Equals(vS2) = True Then 'vS2 그룹 SPREAD DOUBLECLICK EVENT
				Call DATA_SEARCH01(W1_Head)
			End If
		Else
			If sender.Equals(vS1) = True Then 'vS1 그룹 SPREAD DOUBLECLICK EVENT 
				' In single mode a data-row double-click confirms through btnBR1. The head is then
				' set to 1 only for column 2 and to 2 for any other column, and the list reloads.
				If Not e.Row() = -1 Then btnBR1.PerformClick()
                If Not e.Column() = 2 Then
                    W1_Head = 2
                Else
                    W1_Head = 1
                End If

				Call DATA_SEARCH01(W1_Head)
				vS1.Focus()
			End If

			If sender.Equals(vS2) = True Then 'vS2 그룹 SPREAD DOUBLECLICK EVENT
				Call DATA_SEARCH01(W1_Head)
			End If

		End If

    End Sub

    Private Sub vS_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles vS1.KeyDown, vS2.KeyDown
        Dim W_Row, W_Col As Integer
        '
        W_Row = vS1.ActiveSheet.ActiveRowIndex
        ' W_Col holds the active row of vS2, not a column.
        W_Col = vS2.ActiveSheet.ActiveRowIndex
        If Me.MultiSelect = True Then
            If sender.Equals(vS1) = True Then 'vS1 그룹 SPREAD KEYDOWN EVENT
                Select Case e.KeyCode
                    '---------------------------------------------------------------------------------------------------*
                    Case Is = Keys.Enter, Keys.Return
                        ' Enter confirms through btnBR1, while Left or Right moves focus to vS2.
                        btnBR1.PerformClick()
                        '---------------------------------------------------------------------------------------------------*
                    Case Is = Keys.Right, Keys.Left
                        vS2.Focus()
                    ' Keys.Return equals Keys.Enter and the first matching Case wins, so only
                    ' Space reaches this branch, which toggles column 0 between True and False.
                    Case Is = Keys.Enter, Keys.Space
                        If getData(vS1, 0, W_Row) = True Then
                            setData(vS1, 0, W_Row, False, "", False)
                        Else
                            setData(vS1, 0, W_Row, True, "", False)
                        End If
                End Select
            End If

            If sender.Equals(vS2) = True Then 'vS2 그룹 SPREAD KEYDOWN EVENT
                Select Case e.KeyCode
                    Case Is = Keys.Enter, Keys.Return
                        ' Enter on vS2 reloads with its active start character, while Left or
                        ' Right returns focus to vS1.
                        Call DATA_SEARCH01(W1_Head)
                    Case Is = Keys.Right, Keys.Left
                        vS1.Focus()
                End Select
            End If
        Else
            If sender.Equals(vS1) = True Then 'vS1 그룹 SPREAD KEYDOWN EVENT 
                Select Case e.KeyCode
                    '---------------------------------------------------------------------------------------------------*
                    Case Is = Keys.Enter, Keys.Return
                        btnBR1.PerformClick()
                        '---------------------------------------------------------------------------------------------------*
                    Case Is = Keys.Right, Keys.Left
                        vS2.Focus()
                End Select
            End If

            If sender.Equals(vS2) = True Then 'vS2 그룹 SPREAD KEYDOWN EVENT
                Select Case e.KeyCode
                    Case Is = Keys.Enter, Keys.Return
                        Call DATA_SEARCH01(W1_Head)
                    Case Is = Keys.Right, Keys.Left
                        vS1.Focus()
                End Select
            End If
        End If

    End Sub

    ' Function Name   : DATA_SEARCH01
    ' Parameter       : ByVal Head_No(Head_No)
    ' Return Value    : Boolean(성공여부)
    ' Function desc.  : Main FormLoad Event에서 호출. ALL S.P Call
    '-------------------------------------------------------------------*
    Public Overrides Function DATA_SEARCH01(ByVal Head_No As Integer) As Boolean
        ' Start and end words stay empty unless vS2_Check fills them; it leaves them empty for
        ' ALL, .. and NUM.
        Dim W_SWORD As String
        Dim W_EWORD As String

        Dim W_Row As Integer
        Dim W_Col As Integer
        Try

            '----------------------------------------------------------------------------------------------------------------------------------*
            W_SWORD = ""
            W_EWORD = ""
            '----------------------------------------------------------------------------------------------------------------------------------*
            W_Row = vS1.ActiveSheet.ActiveRowIndex
            W_Col = vS2.ActiveSheet.ActiveRowIndex
            '----------------------------------------------------------------------------------------------------------------------------------*
            Dim W_Loop As Integer
            W_Loop = 0
            '
            SPR_CLEAR(vS1, 0, 1, 1)
            '
            btnBR1.Enabled = False
            '
            Call vS2_Check(W_SWORD, W_EWORD)
            ' Arguments are company Pub.SAJ, the search box text, the raw text of the active vS2
            ' row, the start and end words, and the head.
            DS01 = PrcDS("LANDENIX.GALVORIA.DBO.SP_HELP_BUYER_SEARCH_1",
                            cn, Pub.SAJ, objSearch.Data, getData(vS2, 0, W_Col), W_SWORD, W_EWORD, Head_No)
            '
            If DS01.Tables(0).Rows.Count = 0 Then
                ' With no rows, the sheet is shown, a message is raised and the function returns
                ' its default False with btnBR1 still disabled.
                vS1.Visible = True
                MsgBoxEx("[조건]을 만족하는 [자료]가 없습니다.", 0, Nothing, Nothing, Nothing, "", "", "")
                Exit Function
            End If
            'Set the progress bar Maximum value.
            Dsu01 = DS01.Tables(0).Rows.Count
            ' The progress bar is only set up when there are more than 10000 rows.
            If Dsu01 > 10000 Then PRG_SET(prg, Me, Dsu01)
            '
            SPR_CLEAR(vS1, 0, Dsu01, Dsu01)
            '
            ReDim a_BUYER(Dsu01 - 1)
            'Set the value for the progress bar.
            vS1.Visible = False
            W_Loop = 0
            For Each dr As DataRow In DS01.Tables(0).Rows
                PRG_VALUE(prg, W_Loop + 1)
                ' MOVE_BUYER loads the row into T_BUYER.D_BUYER, which is stored at W_Loop, the
                ' same index as the vS1 row, so a_BUYER(i) describes vS1 row i.
                Call T_BUYER.MOVE_BUYER(dr)
                a_BUYER(W_Loop) = T_BUYER.D_BUYER
                setData(vS1, 1, W_Loop, a_BUYER(W_Loop).BUYER, "", False)
                setData(vS1, 2, W_Loop, a_BUYER(W_Loop).BNAME, "", False)
                W_Loop = W_Loop + 1
            Next
            SPR_END(vS1)
            ' btnBR1 is enabled again only after a full, successful fill.
            btnBR1.Enabled = True
            Return True

        Catch ex As Exception
            ' On any exception the error is logged and False is returned, with btnBR1 still
            ' disabled.
            MsgLogBox(ex)
            Return False
        End Try
    End Function

    '---------------------------------------------------------------------------------------------------*
    Public Function vS2_Check( _
                 ByRef SWORD As String, _
                 ByRef EWORD As String) As Boolean
        Dim W_Row As Integer
        Dim W_CHAR As String
        W_Row = vS2.ActiveSheet.ActiveRowIndex
        ' The text of the active vS2 row decides the range.
        W_CHAR = Trim(getData(vS2, 0, W_Row))

        If W_CHAR <> "ALL" Then
            If W_CHAR <> ".." Then
                If W_CHAR <> "NUM" Then
                    SWORD = Trim(getData(vS2, 0, W_Row))
                    ' The end word is normally the next row's text. Example: active row 5 gives
                    ' start = row 5 text and end = row 6 text. Row 14 uses "A" and row 40 an empty
                    ' end word instead. For ALL, .. and NUM both words are left as passed in.
                    If W_Row - 2 = 12 Then
                        EWORD = "A"
                    ElseIf W_Row - 2 = 38 Then
                        EWORD = ""
                    Else
                        EWORD = Trim(getData(vS2, 0, W_Row + 1))
                    End If
                End If
            End If
        End If


    End Function

End Class
