''' <summary>
''' Help dialog that sets tooltips on three buttons and closes when its cancel button is clicked or
''' Esc is pressed.
''' </summary>
Public Class B_HELP0
    Protected prg As E_PRG
    Protected Pipe As New C_Pipe(1)
    Protected W1_Head As Integer

    Public Sub New()

        ' 이 호출은 디자이너에 필요합니다.
        InitializeComponent()

        ' InitializeComponent() 호출 뒤에 초기화 코드를 추가하세요.
        ttpmain.SetToolTip(btnbL1, "새로운 항목을 추가합니다 [Alt + I]")
        ttpmain.SetToolTip(btnbr1, "현재 항목을 선택하고 창을 닫습니다 [Alt + S]")
        ttpmain.SetToolTip(btnbr2, "항목을 선택하지 않고 창을 닫습니다 [ESC]")

        ' Tab skips this button, so it can only be reached by mouse or its shortcut.
        btnbL1.TabStop = False

        ' Esc raises btnbr2's Click, which closes the form.
        Me.CancelButton = btnbr2
    End Sub

    Private Sub btnBR2_Click(sender As Object, e As EventArgs) Handles btnbr2.Click
        Me.Close()
    End Sub
End Class
