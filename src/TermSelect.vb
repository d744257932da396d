' A user control pairs a start-date picker and an end-date picker with a search button, and keeps
' the start from falling after the end. The SDATE/EDATE setters and the picker events all check
' the order through CheckDate. A valid picker change is copied into the backing fields through
' those setters, and an invalid one snaps the picker to the other date. The button opens a Cal_DB
' dialog built from the current picker values and then raises its own click event. Key presses on
' the pickers are re-raised and can be forwarded to SendTab.
Option Explicit On
Option Strict On
Imports Calvenex.M_CTR, System.ComponentModel

Public Class TermSelect
    Inherits UserControl

    Sub New()
        ' 이 호출은 디자이너에 필요합니다.
        InitializeComponent()

        ' InitializeComponent() 호출 뒤에 초기화 코드를 추가하십시오.
        Me.ttpMain.SetToolTip(Me.btnTitle, "검색창을 표시합니다.")
        Me.ttpMain.SetToolTip(Me.dtpSDate, "검색할 [시작일자]를 선택합니다.")
        Me.ttpMain.SetToolTip(Me.dtpEDate, "검색할 [종료일자]를 선택합니다.")

        ' Both bounds start at today, so SDATE <= EDATE holds from construction. At runtime,
        ' setting SDATE to tomorrow is then rejected until EDATE is moved forward first.
        Me.m_SDATE = Now.Date
        Me.m_EDATE = Now.Date
    End Sub

    '< 속성 > *****************************************************************************
    Private m_SDATE As Date, m_EDATE As Date
    ''' <summary>
    ''' Read by Date_KeyDown to decide whether a key press on either picker is passed to SendTab.
    ''' </summary>
    Private m_SendTab As Boolean = True
    Private m_CellBorderStyle As TableLayoutPanelCellBorderStyle = TableLayoutPanelCellBorderStyle.Single
    Private m_ButtonEnabled As Boolean = True

    <Description("[Enter] 시 다음 컨트롤로 이동 여부를 선택합니다."), DefaultValue(True)> _
    Public Property UseSendTab() As Boolean
        Get
            Return Me.m_SendTab
        End Get
        Set(ByVal Value As Boolean)
            Me.m_SendTab = Value
        End Set
    End Property

    <Description("컨트롤의 [내부스타일]을 지정합니다."), DefaultValue(TableLayoutPanelCellBorderStyle.Single)> _
    Public Property PanelStyle() As TableLayoutPanelCellBorderStyle
        Get
            Return Me.m_CellBorderStyle
        End Get
        Set(ByVal value As TableLayoutPanelCellBorderStyle)
            Me.m_CellBorderStyle = value
            ' Pushed to the layout panel at once, so the border change is visible without a redraw
            ' call.
            Me.tlpMain.CellBorderStyle = value
        End Set
    End Property

    <Description("검색버튼의 [문자열]을 지정합니다."), DefaultValue("Title")> _
    Public Property ButtonTitle() As String
        Get
            Return Me.btnTitle.Text
        End Get
        Set(ByVal value As String)
            Me.btnTitle.Text = value
        End Set
    End Property

    <Description("검색버튼의 [사용여부]를 지정합니다."), DefaultValue(True)> _
    Public Property ButtonEnabled() As Boolean
        Get
            Return Me.m_ButtonEnabled
        End Get
        Set(ByVal value As Boolean)
            Me.m_ButtonEnabled = value
            Me.btnTitle.Enabled = value
            ' Only disabling sets the text color; enabling again leaves the color as it was last
            ' set.
            If value = False Then
                Me.btnTitle.ForeColor = M_CTR.cForeColor
            End If
        End Set
    End Property

#Region "시작/종료 일자"
    'Start
    <Description("[시작일자]를 지정합니다."), DefaultValue("2006/07/28")> _
    Public Property SDATE() As Date
        Get
            Return Me.m_SDATE
        End Get
        Set(ByVal Value As Date)
            ' In design mode the value is stored without an order check, so designer-saved values
            ' load whatever their order.
            If Me.DesignMode Then
                m_SDATE = Value
                dtpSDate.Value = Value
            Else
                ' At runtime the new start is checked against the stored end. If the end is the
                ' 10th, setting the start to the 12th is silently ignored, and both the field and
                ' the picker keep their old values.
                If CheckDate(Value, Me.m_EDATE) Then
                    Me.m_SDATE = Value
                    dtpSDate.Value = Value
                End If
            End If
        End Set
    End Property

    'End
    <Description("[종료일자]를 지정합니다."), DefaultValue("2006/07/28")> _
    Public Property EDATE() As Date
        Get
            Return Me.m_EDATE
        End Get
        Set(ByVal Value As Date)
            If Me.DesignMode Then
                Me.m_EDATE = Value
                dtpEDate.Value = Value
            Else
                ' Mirrors SDATE: the stored start is compared with the new end, and an end earlier
                ' than the start is dropped.
                If CheckDate(Me.m_SDATE, Value) Then
                    Me.m_EDATE = Value
                    dtpEDate.Value = Value
                End If
            End If
        End Set
    End Property
#End Region '시작/종료 일자
    '< 이벤트 처리기 >***********************************************************************
#Region "<이벤트 처리기>"
    '검색버튼 Click
    Public Event btnTitleClick(ByVal sender As Object, ByVal e As EventArgs)
    Private Sub btnTitle_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTitle.Click
        ' The dialog gets the picker values as strings through CStr, so their format follows the
        ' current culture. Using disposes the dialog once ShowDialog returns.
        Using Qf As New Cal_DB(New C_Pipe(1), CStr(Me.dtpSDate.Value), CStr(Me.dtpEDate.Value))
            Qf.ShowDialog()
        End Using
        ' Raised only after the modal dialog closes, so subscribers run once the search window is
        ' dismissed.
        RaiseEvent btnTitleClick(sender, e)
    End Sub

    Public Event btnTitleKeyDown As KeyEventHandler
    Private Sub btnTitle_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles btnTitle.KeyDown
        RaiseEvent btnTitleKeyDown(sender, e)
    End Sub

    Public Event dtpSDateKeyDown As KeyEventHandler
    Public Event dtpEDateKeyDown As KeyEventHandler
    Private Sub Date_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles dtpSDate.KeyDown, dtpEDate.KeyDown
        If sender.Equals(Me.dtpSDate) Then
            RaiseEvent dtpSDateKeyDown(sender, e)
            ' The public event is raised first, then the key code goes to SendTab, so subscribers
            ' see the key before any focus move.
            If Me.m_SendTab Then Call SendTab(e.KeyCode)
        End If
        If sender.Equals(Me.dtpEDate) Then
            RaiseEvent dtpEDateKeyDown(sender, e)
            If Me.m_SendTab Then Call SendTab(e.KeyCode)
        End If
    End Sub

    Private Sub dtpDate_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpSDate.CloseUp, dtpEDate.CloseUp
        ' Created skips events that fire while the control is still being built.
        If Me.Created Then
            If sender.Equals(Me.dtpSDate) Then
                ' On success the SDATE setter checks again against m_EDATE and stores the value.
                ' On failure the start picker is set equal to the end date: start 15th with end
                ' 10th becomes 10th, which then passes.
                If Me.CheckDate(dtpSDate.Value, dtpEDate.Value) Then
                    Me.SDATE = Me.dtpSDate.Value
                Else
                    Me.dtpSDate.Value = Me.dtpEDate.Value
                End If
            End If
            If sender.Equals(Me.dtpEDate) Then
                If Me.CheckDate(dtpSDate.Value, dtpEDate.Value) Then
                    Me.EDATE = Me.dtpEDate.Value
                Else
                    Me.dtpEDate.Value = Me.dtpSDate.Value
                End If
            End If
        End If
    End Sub

    Private Sub Date_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpSDate.GotFocus, dtpEDate.GotFocus
        ' Highlights whichever picker holds focus; date_LostFocus restores the normal color.
        If sender.Equals(Me.dtpSDate) Then dtpSDate.BackColor = M_CTR.cGotFocusColor
        If sender.Equals(Me.dtpEDate) Then dtpEDate.BackColor = M_CTR.cGotFocusColor
    End Sub
    Private Sub date_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpSDate.LostFocus, dtpEDate.LostFocus
        If sender.Equals(Me.dtpSDate) Then dtpSDate.BackColor = M_CTR.cLostFocusColor
        If sender.Equals(Me.dtpEDate) Then dtpEDate.BackColor = M_CTR.cLostFocusColor
    End Sub
    Private Sub Date_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpSDate.ValueChanged, dtpEDate.ValueChanged
        ' Same ordering rule as the CloseUp handler, here for edits made by typing or arrow keys
        ' rather than through the drop-down calendar.
        If Me.Created Then
            If sender.Equals(Me.dtpSDate) Then
                If Me.CheckDate(dtpSDate.Value, dtpEDate.Value) Then
                    Me.SDATE = Me.dtpSDate.Value
                Else
                    Me.dtpSDate.Value = Me.dtpEDate.Value
                End If
            End If
            If sender.Equals(Me.dtpEDate) Then
                If Me.CheckDate(dtpSDate.Value, dtpEDate.Value) Then
                    Me.EDATE = Me.dtpEDate.Value
                Else
                    Me.dtpEDate.Value = Me.dtpSDate.Value
                End If
            End If
        End If
    End Sub

    Private Sub TermSelect_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        '컨트롤 크기에 따라 사이즈 조정
        Me.tlpMain.Top = 0
        ' Keeps tlpMain pinned to the top-left corner and filling the whole control at every size.
        Me.tlpMain.Left = 0
        Me.tlpMain.Width = Me.Width
        Me.tlpMain.Height = Me.Height
    End Sub
#End Region '<이벤트 처리기>

    '< 기타 메서드 >**************************************************************************************
    '시작일자가 종료일자 보다 이후이면 False를 반환하며 컨트롤 변수에 날짜 할당하지 않습니다.
    Private Function CheckDate(ByVal StartValue As Date, ByVal EndValue As Date) As Boolean
        ' Equal dates count as valid; only a start strictly later than the end fails, and the time
        ' of day is part of the comparison.
        If StartValue > EndValue Then
            Return False
        Else
            Return True
        End If
    End Function

End Class
