''' <summary>
''' A base lookup dialog with a collapsible search-condition panel, which is the grpCond group. The
''' constructor sets tooltips and makes btnbr2 the cancel button. Show/hide requests from the load
''' event, the F3 key and btncond all pass through btnCond_Click. Clicking search, including through
''' F4, hides the panel.
''' </summary>
Public Class B_HELP1

    Protected prg As E_PRG
    Protected Pipe As New C_Pipe(1)
    Protected W1_Head As Integer

    Sub New()

        ' 이 호출은 디자이너에 필요합니다.
        InitializeComponent()

        ttpMain.SetToolTip(btnbL1, "새로운 항목을 추가합니다 [Alt + I]")
        ttpMain.SetToolTip(btnbr1, "현재 항목을 선택하고 창을 닫습니다 [Alt + S]")
        ttpMain.SetToolTip(btnbr2, "항목을 선택하지 않고 창을 닫습니다 [ESC]")
        ttpMain.SetToolTip(btncond, "검색조건창을 보이거나 숨깁니다 [F3]")
        ttpMain.SetToolTip(grpCond, "검색조건을 선택합니다")
        ttpMain.SetToolTip(btnsearch, "선택되어진 검색조건으로 데이터를 검색합니다 [F4]")
        btnbL1.TabStop = False

        ' Esc clicks btnbr2, and its handler closes the form.
        CancelButton = btnbr2
        grpCond.Visible = True

    End Sub

    Private Sub B_HELP1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Not DesignMode Then
            ' This is skipped in the designer. At runtime it runs the same toggle as F3.
            btncond.PerformClick()
        End If
    End Sub

    Private Sub grpCond_Hide(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsearch.Click
        grpCond.Visible = False
    End Sub

    Private Sub btnBR2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnbr2.Click
        Close()
    End Sub

    Private Sub btnCond_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btncond.Click
        If sender.Equals(btncond) Then
            If grpCond.Visible = False Then
                grpCond.Visible = True
                For Each ctl As Control In grpCond.Controls
                    ' This focuses each direct child whose TabIndex is 0.
                    If grpCond.Contains(ctl) AndAlso ctl.TabIndex = 0 Then
                        ctl.Focus()
                    End If
                Next
            Else
                grpCond.Visible = False
                Exit Sub
            End If
        Else
            grpCond.Visible = False
        End If
    End Sub

    Private Sub Form_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            ' PerformClick reuses the button handlers, so keys and mouse behave the same.
            Case Keys.F3 : btncond.PerformClick()
            Case Keys.F4 : btnsearch.PerformClick()
        End Select
    End Sub

End Class
