''' <summary>
''' Combines a title button and a date picker, laid out in tlpMain, into one user control. It keeps
''' the chosen date in m_SDATE and re-raises the inner controls' events so a host form can handle
''' them as events of this control. The SDATE property and the picker's ValueChanged and CloseUp
''' handlers keep the field and the picker in step in both directions. Pressing the title button
''' opens a modal Cal dialog seeded with the picker's current value. While UseSendTab is true, key
''' and mouse input on the picker is also handed to SendTab.
''' </summary>
Public Class DateSelect

#Region "Collect = 사용자 정의 Event 선언 모음"
    '*** "컨트롤"용 이벤트 선언
    '----------------------------
    Public Event btnTitleClick(ByVal sender As Object, ByVal e As EventArgs)
    Public Event btnTitleKeyDown As KeyEventHandler

    ''' <summary>
    ''' These picker events are raised from the handlers further down, after the control's own
    ''' handling, so host code sees SDATE already updated.
    ''' </summary>
    Public Event dtpSDateKeyDown As KeyEventHandler
    Public Event dtpSDateCloseUp As KeyEventHandler
    Public Event dtpSDateMouseDown As MouseEventHandler
    Public Event dtpSDateValueChanged(ByVal sender As Object, ByVal e As EventArgs)
    Public Event dtpSDateGotFocus(ByVal sender As Object, ByVal e As EventArgs)
    Public Event dtpSDateLostFocus(ByVal sender As Object, ByVal e As EventArgs)

#End Region

#Region "Modulus = 사용자 변수, 속성 선언 모음"
    '*** 모듈러스용 변수 및 속성 선언
    '-------------------------------
    '*** 전역변수 선언
    Private m_SDATE As Date                                      '*** 날짜
    ''' <summary>
    ''' Read by the picker's KeyDown and MouseDown handlers; when False, neither handler calls
    ''' SendTab.
    ''' </summary>
    Private m_SendTab As Boolean = True                          '*** [Tab]키 입력 보내기
    Private m_CellBorderStyle As TableLayoutPanelCellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.Single '*** 내부선설정값
    ''' <summary>
    ''' Tracks btnTitle.Enabled only for changes made through ButtonEnabled.
    ''' </summary>
    Private m_ButtonEnabled As Boolean = True                    '*** 버튼 사용여부 

#End Region

#Region " = Constructor"

    Public Sub New()
        InitializeComponent()
        '*** Component 초기화
        '*** ToolTip설정
        ttpMain.SetToolTip(Me.btnTitle, "검색창을 표시합니다.")
        ttpMain.SetToolTip(Me.dtpSDate, "검색할 [일자]를 선택합니다.")

        ' Only the backing field is set here; the picker keeps the value InitializeComponent gave
        ' it until SDATE is assigned.
        m_SDATE = Now.Date                       '*** 날짜 기본설정
    End Sub
#End Region

#Region "Property - User Control Property"
#Region "속성 - Control"
#Region "Shareds Properites - For Control"
#Region "Appearance Footer Control - 기타설정"

    <System.ComponentModel.DefaultValue(True), _
    System.ComponentModel.Description("[Enter] 시 다음 컨트롤로 이동 여부를 선택합니다.")> _
    Public Property UseSendTab() As Boolean
        Get
            Return m_SendTab
        End Get
        Set(ByVal Value As Boolean)
            m_SendTab = Value
        End Set
    End Property

#End Region

#Region "Appearance Panel Style - Control"

    <System.ComponentModel.DefaultValue(TableLayoutPanelCellBorderStyle.Single), _
    System.ComponentModel.Description("컨트롤의 [내부스타일]을 지정합니다.")> _
    Public Property PanelStyle() As TableLayoutPanelCellBorderStyle
        Get
            Return m_CellBorderStyle
        End Get
        Set(ByVal Value As TableLayoutPanelCellBorderStyle)
            m_CellBorderStyle = Value
            ' The value is both stored and applied to tlpMain immediately, so the getter and the
            ' panel agree.
            Me.tlpMain.CellBorderStyle = Value
        End Set
    End Property

#End Region

#Region "Appearance Button Title - Control"

    <System.ComponentModel.DefaultValue("Title"), _
    System.ComponentModel.Description("검색버튼의 [문자열]을 지정합니다.")> _
    Public Property ButtonTitle() As String
        Get
            Return Me.btnTitle.Text
        End Get
        Set(ByVal Value As String)
            Me.btnTitle.Text = Value
        End Set
    End Property

#End Region

#Region "Appearance Button Enabled - Control"

    <System.ComponentModel.DefaultValue(True), _
    System.ComponentModel.Description("검색버튼의 [사용여부]를 지정합니다.")> _
    Public Property ButtonEnabled() As Boolean
        Get
            Return m_ButtonEnabled
        End Get
        Set(ByVal Value As Boolean)
            m_ButtonEnabled = Value
            Me.btnTitle.Enabled = Value
            ' Only disabling changes the fore colour; enabling again leaves whatever colour is
            ' current.
            If Value = False Then Me.btnTitle.ForeColor = cForeColor
        End Set
    End Property

#End Region

#Region "Control Date - Control"
    <System.ComponentModel.DefaultValue("2006/07/28"), _
   System.ComponentModel.Description("[일자]를 지정합니다.")> _
    Public Property SDATE() As Date
        Get
            Return m_SDATE
        End Get
        Set(ByVal Value As Date)
            m_SDATE = Value
            ' Assigning a different date makes the picker raise ValueChanged, whose handler writes
            ' SDATE again with the same value. The picker then sees no change, so the round trip
            ' stops after one pass.
            dtpSDate.Value = Value
        End Set
    End Property

#End Region
#End Region
#End Region
#End Region

#Region "Control Event - 이벤트 모음"
    '=====================================================================================
    '   이벤트 연결자 모음
    '=====================================================================================
#Region "Control Property Click Event In MainLayout - [BTN]"
    '*** Control Layout 의 버튼 클릭이벤트
    Private Sub btnTitle_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTitle.Click
        Dim Pipe As New C_Pipe(1)
        Dim frmCal As New Cal(Pipe, dtpSDate.Value)
        ' ShowDialog blocks until the dialog closes, and a form shown this way is not disposed on
        ' close, hence the explicit Dispose afterwards.
        frmCal.ShowDialog()
        frmCal.Dispose()
        ' Raised only after the dialog has been closed and disposed, so a handler reading SDATE
        ' sees any value the dialog left in the picker.
        RaiseEvent btnTitleClick(sender, e)
    End Sub
    '*** Control Layout 의 버튼 [KeyDown] 이벤트
    Private Sub btnTitle_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles btnTitle.KeyDown
        RaiseEvent btnTitleKeyDown(sender, e)
    End Sub
#End Region

#Region "Control Property Event In MainLayout - [DTP]"
    '*** Control Layout 의 날짜선택 [KeyDown]이벤트
    Private Sub Date_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpSDate.KeyDown
        If sender.Equals(dtpSDate) Then
            RaiseEvent dtpSDateKeyDown(sender, e)
            ' The host's KeyDown handlers run first, so they see the key before SendTab receives
            ' its key code.
            If m_SendTab = True Then SendTab(e.KeyCode)
        End If
    End Sub

    '*** Control Layout 의 날짜선택 [MouseDown] 이벤트
    Private Sub dtpSDate_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dtpSDate.MouseDown
        ' Both statements sit on the single-line If, so SendTab with Keys.Left runs only when the
        ' sender is dtpSDate and UseSendTab is True.
        If sender.Equals(dtpSDate) Then RaiseEvent dtpSDateMouseDown(sender, e) : If m_SendTab = True Then SendTab(System.Windows.Forms.Keys.Left)

    End Sub

    '*** Control Layout 의 날짜선택 [Close Up]이벤트
    Private Sub dtpDate_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpSDate.CloseUp
        ' Close-ups before the control's handle exists are ignored so they cannot overwrite the
        ' date during construction.
        If Me.Created = False Then Exit Sub
        SDATE = dtpSDate.Value
    End Sub

    '*** Control Layout 의 날짜선택 [Got Focus]이벤트
    Private Sub Date_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpSDate.GotFocus
        If sender.Equals(dtpSDate) Then
            dtpSDate.BackColor = cGotFocusColor
        End If
        RaiseEvent dtpSDateGotFocus(sender, e)
    End Sub

    '*** Control Layout 의 날짜선택 [Lost Focus]이벤트
    Private Sub date_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpSDate.LostFocus
        If sender.Equals(dtpSDate) Then dtpSDate.BackColor = cLostFocusColor
        RaiseEvent dtpSDateLostFocus(sender, e)
    End Sub

    '*** Control Layout 의 날짜선택 [Value Changed]이벤트
    Private Sub Date_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpSDate.ValueChanged
        If Me.Created = False Then Exit Sub

        ' The guard above also keeps designer-time value changes from being written to SDATE or
        ' raised to the host before the control is created.
        If sender.Equals(dtpSDate) Then SDATE = dtpSDate.Value

        RaiseEvent dtpSDateValueChanged(sender, e)
    End Sub
#End Region

#Region "Control Event - [MAIN]"
    Private Sub DateSelect_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        '*** Spliter 조절
        With tlpMain
            ' Pins the layout panel to the control's full client size on every resize, so the
            ' button and picker always fill the control.
            .Top = 0
            .Left = 0
            .Width = Me.Width
            .Height = Me.Height
        End With
    End Sub

#End Region
#End Region

End Class
