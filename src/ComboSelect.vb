''' <summary>
''' Wraps a title button and a combo box inside a table layout panel as one user control.
''' Designer-facing properties keep their values in private fields and push them straight into the
''' child controls, with colors taken from M_CTR. Events from the child controls are raised again
''' under this control's own event names so a host form can handle them. Enter-key focus movement is
''' handed to M_CTR.SendTab. The Data property is the only place the list is filled: it splits a
''' semicolon string into items and selects the first one.
''' </summary>
Public Class ComboSelect
    Public Event btnTitleClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
    Public Event btnTitleKeyDown As System.Windows.Forms.KeyEventHandler
    Public Event cboTextSelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    Public Event cboTextKeyDown As System.Windows.Forms.KeyEventHandler

    Public Sub New()
        InitializeComponent()

        Me.ttpMain.SetToolTip(Me.btnTitle, "검색창을 표시합니다.")
    End Sub

#Region "속성모음"
    Private m_Data As String = "" '//리스트열
    Private m_SendTab As Boolean = True '//SendTab을 사용한다.
    ''' <summary>
    ''' Mirrors tlpMain.CellBorderStyle; the designer DefaultValue(1) matches Single, the starting
    ''' value here.
    ''' </summary>
    Private m_CellBorderStyle As TableLayoutPanelCellBorderStyle = TableLayoutPanelCellBorderStyle.Single
    Private m_ButtonEnabled As Boolean = False
    Private m_ComboBoxEnabled As Boolean = True
    ''' <summary>
    ''' Mirrors cboText.DropDownStyle; the designer DefaultValue(2) matches DropDownList.
    ''' </summary>
    Private m_ComboBoxDropDownStyle As ComboBoxStyle = ComboBoxStyle.DropDownList '//콤보박스 스타일

    ''' <summary>
    ''' [Enter] 시 다음 컨트롤로 이동 여부를 선택합니다.
    ''' </summary>
    <System.ComponentModel.Description("[Enter] 시 다음 컨트롤로 이동 여부를 선택합니다.")> _
    <System.ComponentModel.DefaultValue(True)> _
    Public Property UseSendTab() As Boolean
        Get
            Return m_SendTab
        End Get
        Set(value As Boolean)
            m_SendTab = value
        End Set
    End Property

    ''' <summary>
    ''' 컨트롤의 [내부스타일]을 지정합니다.
    ''' </summary>
    <System.ComponentModel.Description("컨트롤의 [내부스타일]을 지정합니다.")> _
    <System.ComponentModel.DefaultValue(1)> _
    Public Property PanelStyle() As TableLayoutPanelCellBorderStyle
        Get
            Return m_CellBorderStyle
        End Get
        Set(value As TableLayoutPanelCellBorderStyle)
            m_CellBorderStyle = value

            ' Applied to the panel as soon as the property is set, not stored for later.
            Me.tlpMain.CellBorderStyle = value
        End Set
    End Property

    ''' <summary>
    ''' 검색버튼의 [문자열]을 지정합니다.
    ''' </summary>
    <System.ComponentModel.Description("검색버튼의 [문자열]을 지정합니다.")> _
    <System.ComponentModel.DefaultValue("Title")> _
    Public Property ButtonTitle() As String
        Get
            Return Me.btnTitle.Text
        End Get
        Set(value As String)
            Me.btnTitle.Text = value
        End Set
    End Property

    ''' <summary>
    '''  검색버튼의 [사용여부]를 지정합니다.
    ''' </summary>
    <System.ComponentModel.Description("검색버튼의 [사용여부]를 지정합니다.")> _
    <System.ComponentModel.DefaultValue(False)> _
    Public Property ButtonEnabled() As Boolean
        Get
            Return m_ButtonEnabled
        End Get
        Set(value As Boolean)
            m_ButtonEnabled = value

            Me.btnTitle.Enabled = value

            ' Only disabling assigns a fore color; enabling leaves whatever fore color the button
            ' already has.
            If value = False Then Me.btnTitle.ForeColor = M_CTR.cForeColor
        End Set
    End Property

    ''' <summary>
    ''' 콤보박스의 [사용여부]를 지정합니다.
    ''' </summary>
    <System.ComponentModel.Description("콤보박스의 [사용여부]를 지정합니다.")> _
    <System.ComponentModel.DefaultValue(True)> _
    Public Property TextEnabled() As Boolean
        Get
            Return m_ComboBoxEnabled
        End Get
        Set(value As Boolean)
            m_ComboBoxEnabled = value

            Me.cboText.Enabled = value

            ' The back color shows the enabled state, but the GotFocus and LostFocus handlers
            ' below overwrite it whenever focus moves.
            If value = False Then
                Me.cboText.BackColor = M_CTR.cDisabledColor
            Else
                Me.cboText.BackColor = M_CTR.cEnabledColor
            End If
        End Set
    End Property

    ''' <summary>
    '''  콤보박스의 [스타일]을 지정합니다.
    ''' </summary>
    <System.ComponentModel.Description("콤보박스의 [스타일]을 지정합니다.")> _
    <System.ComponentModel.DefaultValue(2)> _
    Public Property DropDownStyle() As ComboBoxStyle
        Get
            Return m_ComboBoxDropDownStyle
        End Get
        Set(value As ComboBoxStyle)
            m_ComboBoxDropDownStyle = value

            Me.cboText.DropDownStyle = value
        End Set
    End Property

    ''' <summary>
    ''' [리스트열]을 지정합니다.
    ''' </summary>
    <System.ComponentModel.Description("[리스트열]을 지정합니다.")> _
    <System.ComponentModel.DefaultValue("Data")> _
    Public Property Data() As String
        Get
            Return m_Data
        End Get
        Set(value As String)
            ' Split on ";" turns "A;B;C" into three items, and "A;;B" keeps an empty middle item.
            ' An empty string gives one empty item, so index 0 below still exists.
            Dim DataArr() As String = Split(value, ";")

            m_Data = value

            ' Items and text are cleared first so the new list replaces the old one instead of
            ' being added after it.
            Me.cboText.Items.Clear()
            Me.cboText.Text = ""
            Me.cboText.Items.AddRange(DataArr)
            ' Selecting index 0 raises SelectedIndexChanged, which reaches host handlers through
            ' cboTextSelectedIndexChanged.
            Me.cboText.SelectedIndex = 0
        End Set
    End Property
#End Region

#Region "객체 이벤트 설정"
    Private Sub btnTitle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTitle.Click
        RaiseEvent btnTitleClick(sender, e)
    End Sub

    Private Sub btnTitle_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles btnTitle.KeyDown
        RaiseEvent btnTitleKeyDown(sender, e)
    End Sub

    Private Sub cboText_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboText.KeyDown
        ' Subscribers receive the key before SendTab runs, so their handlers act first.
        RaiseEvent cboTextKeyDown(sender, e)

        If m_SendTab = True Then
            ' Every key code is passed on, not only Enter.
            M_CTR.SendTab(e.KeyCode)
        End If
    End Sub

    Private Sub cboText_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboText.GotFocus
        Me.cboText.BackColor = M_CTR.cGotFocusColor
    End Sub

    Private Sub cboText_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboText.LostFocus
        Me.cboText.BackColor = M_CTR.cLostFocusColor
    End Sub

    Private Sub cboText_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboText.SelectedIndexChanged
        RaiseEvent cboTextSelectedIndexChanged(sender, e)
    End Sub

    Private Sub ComboSelect_Resize(sender As System.Object, e As System.EventArgs) Handles Me.Resize
        With Me
            ' Keeps the layout panel at the origin and filling the whole control after each
            ' resize.
            Me.tlpMain.Top = 0
            Me.tlpMain.Left = 0
            Me.tlpMain.Width = .Width
            Me.tlpMain.Height = .Height
        End With
    End Sub
#End Region

    ''' <summary>
    ''' Empties the list and text but leaves m_Data as it was, so the Data getter still returns the
    ''' last string assigned.
    ''' </summary>
    Function Clear() As Boolean
        Me.cboText.Items.Clear()
        Me.cboText.Text = ""

    End Function
End Class
