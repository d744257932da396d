' A lookup dialog that lists items in grid vS1 and returns the chosen item to the caller through
' Pipe.RetValue before it closes. Searching is left to the overridable DATA_SEARCH01(Head_No),
' which derived forms supply. The Search button, Enter in objSearch, F4, a double-click on a vS1
' header and a double-click on vS2 all run that search with the current proHEAD. In MultiSelect
' mode, column 0 of vS1 works as a check flag that a double-click toggles, and the select button
' collects every checked row; otherwise it returns the active row.
Option Explicit On

Imports FarPoint.Win.Spread


Public Class B_HELP3

    '■■■ DECLARE AREA ■■■ 
    Protected prg As E_PRG                              '화면 PRG
    ''' <summary>
    ''' Only btnBR1_Click sets RetValue, so closing through btnBR2 or Esc leaves it untouched.
    ''' </summary>
    Protected Pipe As C_Pipe = New C_Pipe(1)            'PIPE

    Protected MenuEnabled As Boolean = False

    Protected MultiSelect As Boolean = False

    ''' <summary>
    ''' The head number passed to DATA_SEARCH01. Only header double-clicks change it, and every
    ''' other search trigger reuses it; it is 0 until a header is double-clicked.
    ''' </summary>
    Protected proHEAD As Integer
    '----------------------------------------------------------------------------------------------------------
    '■■■ FORM METHOD AREA ■■■ 
    Sub New()
        InitializeComponent()
        Me.ttpMain.SetToolTip(Me.btnBL1, "새로운 항목을 추가합니다 [Alt + I]")
        Me.ttpMain.SetToolTip(Me.btnBR1, "현재 항목을 선택하고 창을 닫습니다 [Alt + S]")
        Me.ttpMain.SetToolTip(Me.btnBR2, "항목을 선택하지 않고 창을 닫습니다 [ESC]")
        Me.ttpMain.SetToolTip(Me.pnlTop, "검색명칭을 선택합니다")
        Me.ttpMain.SetToolTip(Me.objSearch, "검색명칭을 입력합니다 [F2]")
        Me.ttpMain.SetToolTip(Me.btnSearch, "선택되어진 검색조건으로 데이터를 검색합니다 [F4]")
        Me.ttpMain.SetToolTip(Me.pnlSearch, "검색조건을 선택합니다")
        Me.ttpMain.SetToolTip(Me.vS2, "선택한 문자로 시작하는 항목을 검색합니다")

        Me.btnBL1.TabStop = False
        ' Making btnBR2 the CancelButton lets Esc close the form through btnBR2_Click.
        Me.CancelButton = btnBR2

    End Sub
    Private Sub B_HELP2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Call SPR_SET(Me.vS1, 0, 0, 1, OperationMode.RowMode, False, True, False, False)
        Call SPR_SET(Me.vS2, 0, 0, 41, OperationMode.RowMode, False, True, False, False)

    End Sub

    Private Sub btnBR2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBR2.Click
        Me.Close()

    End Sub
    Public Overridable Sub btnBR1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBR1.Click
        Dim I As Integer = 0
        Dim K As Integer = 0

        ' For example, checked rows ("A01","Bolt") and ("A02","Nut") give "[A01]Bolt;[A02]Nut;". A
        ' checked row with an empty column 1 is skipped, and the form closes with "" if nothing
        ' qualifies.
        If Me.MultiSelect = True Then
            Dim RetMulti As String = ""
            For I = 0 To Me.vS1.ActiveSheet.Rows.Count - 1
                If getData(vS1, 0, I) = "1" And getData(vS1, 1, I) <> "" Then
                    RetMulti = RetMulti + "[" & getData(vS1, 1, I) & "]" & getData(vS1, 2, I) & ";"
                    K += 1
                End If
            Next
            Pipe.RetValue = RetMulti
            Me.Close()

        Else
            ' For example, column 0 "10" and column 1 "Apple" give "[10] Apple", with a space
            ' after the bracket. If column 1 is empty, the form stays open.
            If getData(vS1, 1, vS1.ActiveSheet.ActiveRow.Index) <> "" Then
                Pipe.RetValue = "[" + Trim(CStr(getData(vS1, 0, vS1.ActiveSheet.ActiveRow.Index))) + "] " + Trim(CStr(getData(vS1, 1, vS1.ActiveSheet.ActiveRow.Index)))
                Me.Close()
            End If
        End If

    End Sub


    Private Sub btnSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        '출력
        If DATA_SEARCH01(proHEAD) = False Then
            Me.objSearch.Focus()
        End If

    End Sub

    Private Sub vS_CellDoubleClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles vS1.CellDoubleClick, vS2.CellDoubleClick
        If Me.MultiSelect = True Then
            If sender.Equals(Me.vS1) Then
                'Header를 더블클릭했을때 Check 다바뀜
                If e.Row = -1 Then

                    'Header 클릭시 바뀜
                    If e.Column = 1 Then proHEAD = 1
                    If e.Column = 2 Then proHEAD = 2

                    DATA_SEARCH01(proHEAD)
                    Me.vS1.Focus()
                    'Ckec 바뀜
                ElseIf getData(vS1, 0, vS1.ActiveSheet.ActiveRow.Index) = 1 Then
                    Call setData(vS1, 0, vS1.ActiveSheet.ActiveRow.Index, 0, "", False)
                Else
                    Call setData(vS1, 0, vS1.ActiveSheet.ActiveRow.Index, 1, "", False)
                End If

            End If


            If sender.Equals(Me.vS2) Then
                DATA_SEARCH01(proHEAD)

            End If

        Else
            If sender.Equals(Me.vS1) Then
                ' In single mode, double-clicking a data row acts like the select button, and Exit
                ' Sub stops the search that would otherwise follow.
                If e.Row <> -1 Then
                    btnBR1.PerformClick()
                    Exit Sub
                End If
                ' This mapping is the reverse of MultiSelect mode: column 2 gives head 1, and any
                ' other header column gives head 2.
                If e.Column = 2 Then
                    proHEAD = 1
                Else
                    proHEAD = 2
                End If
                DATA_SEARCH01(proHEAD)
                Me.vS1.Focus()
            End If

            ' The clicked vS2 cell is not read; the search simply reruns with the current proHEAD.
            If sender.Equals(Me.vS2) Then
                DATA_SEARCH01(proHEAD)

            End If
        End If


    End Sub

    Private Sub Form_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Windows.Forms.Keys.F2
                Me.objSearch.Focus()
            Case Windows.Forms.Keys.F4
                Me.btnSearch.PerformClick()
        End Select

    End Sub


    Private Sub objSearch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles objSearch.KeyDown

        Select Case e.KeyCode
            ' Key code 13 is Enter.
            Case 13
                Me.btnSearch.PerformClick()
        End Select

    End Sub


    '★전결정되어있을때Grid를 직접조작->Reload
    Public Overridable Function DATA_SEARCH01() As Boolean

        '검색+Reload+Recover
    End Function

    '★전결정되어있을때Grid를 직접조작->Reload
    Public Overridable Function DATA_SEARCH01(ByVal Head_No As Integer) As Boolean

        '검색+Reload+Recover
    End Function

End Class
