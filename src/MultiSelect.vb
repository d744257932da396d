''' <summary>
''' A titled selection of several codes. The codes come from a lookup dialog that the screen opens
''' on btnSelectClick (M_L_CODE.OBJ_GCODE and its relatives fill cboText, Data, SelectedCount,
''' SqlCodeName and SqlPreName); the "전체" check box stands for all codes.
''' </summary>
Public Class MultiSelect

    ''' <summary>
    ''' One picked code and its name.
    ''' </summary>
    Public Structure _DATA
        Public CODE As String
        Public NAME As String
    End Structure

    ''' <summary>
    ''' The picked codes. M_L_CODE gives it SelectedCount + 1 slots, so only the first
    ''' SelectedCount are real.
    ''' </summary>
    Public Data() As _DATA

    Private m_SelectedCount As Integer = 0
    Private m_SqlCodeName As String = ""
    Private m_SqlPreName As String = ""
    Private m_SendTab As Boolean = True
    Private m_SelectTitle As String
    Private m_CheckBoxTitle As String
    Private m_CheckBoxEnabled As Boolean = True

    ''' <summary>
    ''' Raised by the select button and by the title button; sender is the button clicked
    ''' (btnSelect or btnTitle).
    ''' </summary>
    Public Event btnSelectClick(ByVal sender As Object, ByVal e As System.EventArgs)

    Public Sub New()
        ' 이 호출은 디자이너에 필요합니다.
        InitializeComponent()
    End Sub

#Region "속성모음"
    <System.ComponentModel.DefaultValue(True)> _
    <System.ComponentModel.Description("[Enter] 시 다음 컨트롤로 이동 여부를 선택합니다.")> _
    Public Property UseSendTab() As Boolean
        Get
            Return m_SendTab
        End Get
        Set(ByVal Value As Boolean)
            m_SendTab = Value
        End Set
    End Property

    <System.ComponentModel.DefaultValue("Title")> _
    <System.ComponentModel.Description("제목버튼의 [문자열]을 지정합니다.")> _
    Public Property ButtonTitle() As String
        Get
            Return btnTitle.Text
        End Get
        Set(ByVal Value As String)
            btnTitle.Text = Value
        End Set
    End Property

    <System.ComponentModel.DefaultValue("Select")> _
    <System.ComponentModel.Description("선택버튼의 [문자열]을 지정합니다.")> _
    Public Property SelectTitle() As String
        Get
            Return m_SelectTitle
        End Get
        Set(ByVal Value As String)
            m_SelectTitle = Value

            btnSelect.Text = Value
        End Set
    End Property

    <System.ComponentModel.DefaultValue("All")> _
    <System.ComponentModel.Description("전체 체크박스의 [문자열]을 지정합니다.")> _
    Public Property CheckBoxTitle() As String
        Get
            Return m_CheckBoxTitle
        End Get
        Set(ByVal Value As String)
            m_CheckBoxTitle = Value

            chkAll.Text = Value
        End Set
    End Property

    <System.ComponentModel.Description("전체 체크박스의 [사용여부]를 지정합니다.")> _
    Public Property CheckBoxEnabled() As Boolean
        Get
            Return m_CheckBoxEnabled
        End Get
        Set(ByVal Value As Boolean)
            m_CheckBoxEnabled = Value

            chkAll.Enabled = Value
        End Set
    End Property

    ''' <summary>
    ''' The "전체" check box: True asks for all codes.
    ''' </summary>
    <System.ComponentModel.DefaultValue(True)> _
    <System.ComponentModel.Description("[전체] 선택여부를 지정합니다.")> _
    Public Property Checked() As Boolean
        Get
            Return chkAll.Checked
        End Get
        Set(ByVal Value As Boolean)
            chkAll.Checked = Value
        End Set
    End Property

    ''' <summary>
    ''' How many codes are picked: -1 all, 0 none. Picking codes clears "전체", picking all sets it.
    ''' </summary>
    <System.ComponentModel.Browsable(False)> _
    Public Property SelectedCount() As Integer
        Get
            Return m_SelectedCount
        End Get
        Set(ByVal Value As Integer)
            m_SelectedCount = Value

            If Value > 0 Then
                chkAll.Checked = False
            ElseIf Value = -1 Then
                chkAll.Checked = True
            End If
        End Set
    End Property

    ''' <summary>
    ''' The column the codes are compared with, e.g. "GCODE".
    ''' </summary>
    <System.ComponentModel.Browsable(False)> _
    Public Property SqlCodeName() As String
        Get
            Return m_SqlCodeName
        End Get
        Set(ByVal Value As String)
            m_SqlCodeName = Value
        End Set
    End Property

    ''' <summary>
    ''' The table alias put before SqlCodeName, e.g. "A.".
    ''' </summary>
    <System.ComponentModel.Browsable(False)> _
    Public Property SqlPreName() As String
        Get
            Return m_SqlPreName
        End Get
        Set(ByVal Value As String)
            m_SqlPreName = Value
        End Set
    End Property

    ''' <summary>
    ''' The condition on the picked codes, e.g. A.GCODE IN ('000123','000456'); "" when no code is
    ''' picked (SelectedCount 0 or -1).
    ''' </summary>
    <System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property SQL() As String
        Get
            Dim sCodes As String = ""
            Dim i As Integer

            If m_SelectedCount <= 0 OrElse Data Is Nothing Then Return ""

            For i = 0 To Math.Min(m_SelectedCount, Data.Length) - 1
                sCodes = sCodes & IIf(i > 0, ",", "") & "'" & Replace(Data(i).CODE & "", "'", "''") & "'"
            Next

            Return m_SqlPreName & m_SqlCodeName & " IN (" & sCodes & ")"
        End Get
    End Property
#End Region

#Region "객체 이벤트 설정"
    Private Sub btnSelect_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSelect.Click, btnTitle.Click
        RaiseEvent btnSelectClick(sender, e)
    End Sub

    Private Sub cboText_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboText.KeyDown, chkAll.KeyDown
        If m_SendTab = True Then
            M_CTR.SendTab(e.KeyCode)
        End If
    End Sub

    Private Sub cboText_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboText.GotFocus
        cboText.BackColor = M_CTR.cGotFocusColor
    End Sub

    Private Sub cboText_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboText.LostFocus
        cboText.BackColor = M_CTR.cLostFocusColor
    End Sub

    Private Sub MultiSelect_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        tlpMain.Top = 0
        tlpMain.Left = 0

        tlpMain.Width = Me.Width
        tlpMain.Height = Me.Height
    End Sub
#End Region

End Class
