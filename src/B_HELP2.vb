''' <summary>
''' A base search dialog form that subclasses extend by overriding DATA_SEARCH01. The constructor
''' sets tooltips and makes Escape close the form. The search button, F4, and Enter in objSearch all
''' lead to btnSearch_Click. That handler calls DATA_SEARCH01 with W1_Head and puts focus back on
''' objSearch when the search does not return True.
''' </summary>
Public Class B_HELP2

    Protected prg As E_PRG
    Protected Pipe As New C_Pipe(1)
    Protected MenuEnabled As Boolean = False
    '--->MultiSelect 속성값 설정 및 전달
    Protected MultiSelect As Boolean = False
    ''' <summary>
    ''' Passed to DATA_SEARCH01 on every search; nothing here assigns it, so it stays 0 unless a
    ''' derived form sets it.
    ''' </summary>
    Protected W1_Head As Integer

    Public Sub New()

        '--->MultiSelect 속성값 설정 및 전달
        MyBase.New()
        Me.MultiSelect = False

        InitializeComponent()

        ttpMain.SetToolTip(btnBL1, "새로운 항목을 추가합니다 [Alt + I]")
        ttpMain.SetToolTip(btnBR1, "현재 항목을 선택하고 창을 닫습니다 [Alt + S]")
        ttpMain.SetToolTip(btnBR2, "항목을 선택하지 않고 창을 닫습니다 [ESC]")
        ttpMain.SetToolTip(pnlTop, "검색명칭을 선택합니다")
        ttpMain.SetToolTip(objSearch, "검색명칭을 입력합니다 [F2]")
        ttpMain.SetToolTip(btnSearch, "선택되어진 검색조건으로 데이터를 검색합니다 [F4]")
        ttpMain.SetToolTip(pnlSearch, "검색조건을 선택합니다")

        btnBL1.TabStop = False
        ' Escape clicks btnBR2, whose handler closes the form.
        Me.CancelButton = btnBR2

    End Sub

    Private Sub btnBR2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBR2.Click

        Me.Close()

    End Sub
    Private Sub btnSearch_Click(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) Handles btnSearch.Click

        ' With the empty base body the result is False, so focus always returns to the search box
        ' unless an override returns True.
        If DATA_SEARCH01(W1_Head) <> True Then
            objSearch.Focus()
        End If

    End Sub
    Private Sub B_HELP2_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated

        objSearch.Focus()

    End Sub

    Private Sub Form_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        Select Case e.KeyCode
            Case Keys.F2
                objSearch.Focus()
            Case Keys.F4
                ' PerformClick routes F4 through btnSearch_Click, the same path as a mouse click.
                btnSearch.PerformClick()
        End Select

    End Sub
    Private Sub objSearch_KeyDown(ByVal sender As Object, _
                              ByVal e As System.Windows.Forms.KeyEventArgs) Handles objSearch.txtTextKeyDown, objSearch.KeyDown

        Select Case e.KeyCode
            Case Keys.Enter
                btnSearch.PerformClick()
        End Select

    End Sub
    ''' <summary>
    ''' These empty bodies return False by default; DATA_SEARCH02 is never called in this class.
    ''' </summary>
    Public Overridable Function DATA_SEARCH01(ByVal Head_No As Integer) As Boolean
    End Function
    Public Overridable Function DATA_SEARCH02(ByVal Head_No As Integer) As Boolean
    End Function

End Class
