' Wraps a title button inside a table layout panel and re-raises the button's click and key
' presses as this control's own events, so the host form can handle them. Designer properties
' forward straight to the child controls, and resizing keeps the panel filling the control.
Imports System.ComponentModel

Public Class NoneSelect
    <System.ComponentModel.DefaultValue(True)>
    <System.ComponentModel.Description("[Enter] 시 다음 컨트롤로 이동 여부를 선택합니다.")>
    Public Property UseSendTab() As Boolean
        Get
            UseSendTab = m_SendTab
        End Get
        Set(ByVal Value As Boolean)
            m_SendTab = Value
        End Set
    End Property
    Dim m_SendTab As Boolean = True


    ''' <summary>
    ''' The default of 1 matches TableLayoutPanelCellBorderStyle.Single, whose enum value is 1, so
    ''' the designer treats Single as the default.
    ''' </summary>
    <System.ComponentModel.DefaultValue(1)>
    <System.ComponentModel.Description("컨트롤의 [내부스타일]을 지정합니다.")>
    Public Overloads Property PanelStyle() As TableLayoutPanelCellBorderStyle
        Get
            PanelStyle = m_CellBorderStyle
        End Get
        Set(ByVal Value As TableLayoutPanelCellBorderStyle)
            m_CellBorderStyle = Value
            ' The value is pushed to the panel right away, so the border changes as soon as it is
            ' set.
            tlpMain.CellBorderStyle = m_CellBorderStyle
        End Set
    End Property
    Dim m_CellBorderStyle As TableLayoutPanelCellBorderStyle = TableLayoutPanelCellBorderStyle.Single

    <System.ComponentModel.DefaultValue("Title")>
    <System.ComponentModel.Description("검색버튼의 [문자열]을 지정합니다.")>
    Public Overloads Property ButtonTitle() As String
        Get
            ' There is no backing field, so the text lives only in the button.
            ButtonTitle = btnTitle.Text
        End Get
        Set(ByVal Value As String)
            btnTitle.Text = Value
        End Set
    End Property
    <System.ComponentModel.DefaultValue(False)>
    <System.ComponentModel.Description("검색버튼의 [사용여부]를 지정합니다.")>
    Public Overloads Property ButtonEnabled() As Boolean
        Get
            ButtonEnabled = m_ButtonEnabled
        End Get
        Set(ByVal Value As Boolean)
            m_ButtonEnabled = Value
            btnTitle.Enabled = Value
            ' Re-enabling the button does not reset this fore color.
            If Value = False Then
                btnTitle.ForeColor = M_CTR.cForeColor
            End If
        End Set
    End Property
    Dim m_ButtonEnabled As Boolean = False
    Public Shadows Event btnTitleClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
    Public Shadows Event btnTitleKeyDown As System.Windows.Forms.KeyEventHandler
    Public Sub New()
        InitializeComponent()
        ' This runs after InitializeComponent because btnTitle and ttpMain are created there.
        ttpMain.SetToolTip(btnTitle, "검색창을 표시합니다.")
    End Sub

    Private Sub btnTitle_Click(sender As Object, e As EventArgs) Handles btnTitle.Click
        ' The sender passed on is the button, not this control.
        RaiseEvent btnTitleClick(sender, e)

    End Sub

    Private Sub btnTitle_KeyDown(sender As Object, e As KeyEventArgs) Handles btnTitle.KeyDown
        RaiseEvent btnTitleKeyDown(sender, e)
    End Sub


    Private Sub NoneSelect_Resize(sender As Object, e As EventArgs) Handles Me.Resize

        ' On every resize the panel is pinned to the origin and stretched to the control's full
        ' size.
        Me.tlpMain.Top = 0
        Me.tlpMain.Left = 0

        Me.tlpMain.Width = Me.Width
        Me.tlpMain.Height = Me.Height

    End Sub

End Class
