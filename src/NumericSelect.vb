Public Class NumericSelect

    Sub New()

        ' 이 호출은 디자이너에 필요합니다.
        InitializeComponent()

        ' InitializeComponent() 호출 뒤에 초기화 코드를 추가하세요.
        ttpMain.SetToolTip(btnTitle, "검색창을 표시합니다.") ' 툴팁표시
        ' Code and Data are set only after InitializeComponent, because their setters write to
        ' nudText.Tag and nudText.Text, which do not exist before it runs.
        Code = ""
        Data = ""
    End Sub

    ''' <summary>
    ''' [Enter] 시 다음 컨트롤로 이동 여부
    ''' </summary>
    ''' <remarks></remarks>
    <System.ComponentModel.Description("[Enter] 시 다음 컨트롤로 이동 여부를 선택합니다."), _
    System.ComponentModel.DefaultValue(True)>
    Public Property UseSendTab() As Boolean
        Get
            Return m_SendTab
        End Get
        Set(value As Boolean)
            m_SendTab = value
        End Set
    End Property
    ''' <summary>
    ''' The default of True matches the DefaultValue attribute, so the designer does not write the
    ''' default out.
    ''' </summary>
    Private m_SendTab As Boolean = True
    Private m_Data As DATASPACE = Nothing

    ''' <summary>
    ''' Click이 발생했을 때의 동작
    ''' Highlight 시 Clicked되는 것을 방지
    ''' </summary>
    ''' <remarks></remarks>
    Private m_Clicked As Boolean = False

    ''' <summary>
    ''' 내부 테두리 형태
    ''' </summary>
    ''' <remarks></remarks>
    <System.ComponentModel.Description("컨트롤의 [내부스타일]을 지정합니다."), _
     System.ComponentModel.DefaultValue(TableLayoutPanelCellBorderStyle.Single)>
    Public Property PanelStyle() As TableLayoutPanelCellBorderStyle
        Get
            ' Each property returns its own field, not the child's setting, so changes made
            ' directly through the public child controls are not reflected here.
            Return m_CellBorderStyle
        End Get
        Set(ByVal Value As TableLayoutPanelCellBorderStyle)
            m_CellBorderStyle = Value
            tlpMain.CellBorderStyle = Value
        End Set
    End Property
    Private m_CellBorderStyle As TableLayoutPanelCellBorderStyle = TableLayoutPanelCellBorderStyle.[Single]
    ''' <summary>
    ''' 검색 버튼 문자열
    ''' </summary>
    ''' <remarks></remarks>
    <System.ComponentModel.Description("검색버튼의 [문자열]을 지정합니다."), _
     System.ComponentModel.DefaultValue("Title")>
    Public Property ButtonTitle() As String
        Get
            Return btnTitle.Text
        End Get
        Set(ByVal Value As String)
            btnTitle.Text = Value
        End Set
    End Property
    ''' <summary>
    ''' 검색 버튼 사용
    ''' </summary>
    ''' <remarks></remarks>
    <System.ComponentModel.Description("검색버튼의 [사용여부]를 지정합니다."), _
     System.ComponentModel.DefaultValue(False)>
    Public Property ButtonEnabled() As Boolean
        Get
            Return m_ButtonEnabled
        End Get
        Set(ByVal Value As Boolean)
            m_ButtonEnabled = Value
            btnTitle.Enabled = Value
            ' Disabling sets the button text to the shared colour, while enabling leaves whatever
            ' colour it already has.
            If Value = False Then btnTitle.ForeColor = M_CTR.cForeColor
        End Set
    End Property
    Private m_ButtonEnabled As Boolean = False
    ''' <summary>
    ''' Number 사용
    ''' </summary>
    ''' <remarks></remarks>
    <System.ComponentModel.Description("NumericUpDown의 [사용여부]를 지정합니다."), _
    System.ComponentModel.DefaultValue(True)>
    Public Property NumberEnabled() As Boolean
        Get
            Return m_NumberEnabled
        End Get
        Set(ByVal Value As Boolean)
            m_NumberEnabled = Value
            nudText.Enabled = Value
            If Value = False Then
                ' Enabled and disabled boxes get different backgrounds, and the colour is
                ' reapplied on every set.
                nudText.BackColor = M_CTR.cDisabledColor
            Else
                nudText.BackColor = M_CTR.cEnabledColor
            End If
        End Set
    End Property
    Private m_NumberEnabled As Boolean = True
    ''' <summary>
    ''' Number InterceptArrowKeys 사용
    ''' </summary>
    ''' <remarks></remarks>
    <System.ComponentModel.Description("NumericUpDown의 업다운버튼 [사용여부]를 지정합니다."), _
     System.ComponentModel.DefaultValue(True)>
    Public Property NumberInterceptArrowKeys() As Boolean
        Get
            Return m_NumberInterceptArrowKeys
        End Get
        Set(ByVal Value As Boolean)
            m_NumberInterceptArrowKeys = Value
            nudText.InterceptArrowKeys = Value
        End Set
    End Property
    Private m_NumberInterceptArrowKeys As Boolean = True
    ''' <summary>
    ''' Number 읽기전용 사용
    ''' </summary>
    ''' <remarks></remarks>
    <System.ComponentModel.Description("NumericUpDown의 [읽기전용] 여부를 지정합니다."), _
     System.ComponentModel.DefaultValue(False)>
    Public Property NumberReadOnly() As Boolean
        Get
            Return m_NumberReadOnly
        End Get
        Set(ByVal Value As Boolean)
            m_NumberReadOnly = Value
            nudText.ReadOnly = Value
            If Value = True Then
                nudText.BackColor = M_CTR.cDisabledColor
            Else
                nudText.BackColor = M_CTR.cEnabledColor
            End If
        End Set
    End Property
    Private m_NumberReadOnly As Boolean = False
    ''' <summary>
    ''' Number 소숫점 위치
    ''' </summary>
    ''' <remarks></remarks>
    <System.ComponentModel.Description("NumericUpDown의 [소숫점 자릿수]를 설정합니다."), _
     System.ComponentModel.DefaultValue(0)>
    Public Property NumberDecimalPlaces() As Integer
        Get
            Return m_NumberDecimalPlaces
        End Get
        Set(ByVal Value As Integer)
            m_NumberDecimalPlaces = Value
            nudText.DecimalPlaces = Value
        End Set
    End Property
    Private m_NumberDecimalPlaces As Integer = 0
    ''' <summary>
    ''' Number Increment 길이 설정
    ''' </summary>
    ''' <remarks></remarks>
    <System.ComponentModel.Description("NumericUpDown의 [증가값]을 설정합니다."), _
     System.ComponentModel.DefaultValue(1)>
    Public Property NumberIncrement() As Integer
        Get
            Return m_NumberIncrement
        End Get
        Set(ByVal Value As Integer)
            m_NumberIncrement = Value
            nudText.Increment = Value
        End Set
    End Property
    Private m_NumberIncrement As Integer = 1
    ''' <summary>
    ''' Number 테두리 사용
    ''' </summary>
    ''' <remarks></remarks>
    <System.ComponentModel.Description("NumericUpDown의 [외곽스타일]를 지정합니다."), _
    System.ComponentModel.DefaultValue(BorderStyle.Fixed3D)>
    Public Property NumberStyle() As BorderStyle
        Get
            Return m_NumberBorderStyle
        End Get
        Set(ByVal Value As BorderStyle)
            m_NumberBorderStyle = Value
            nudText.BorderStyle = Value
        End Set
    End Property
    Private m_NumberBorderStyle As BorderStyle = BorderStyle.Fixed3D
    ''' <summary>
    ''' Number 정렬
    ''' </summary>
    ''' <remarks></remarks>
    <System.ComponentModel.Description("NumericUpDown의 [정렬방식]을 지정합니다."), _
     System.ComponentModel.DefaultValue(HorizontalAlignment.Right)>
    Public Property NumberAlign() As HorizontalAlignment
        Get
            Return m_NumberAlign
        End Get
        Set(ByVal Value As HorizontalAlignment)
            m_NumberAlign = Value
            nudText.TextAlign = Value
        End Set
    End Property
    Private m_NumberAlign As HorizontalAlignment = HorizontalAlignment.Right
    ''' <summary>
    ''' Number 글자색
    ''' </summary>
    ''' <remarks></remarks>
    <System.ComponentModel.Description("NumericUpDown의 [전경색]을 지정합니다."), _
     System.ComponentModel.DefaultValue(0)> _
    Public Property NumberForeColor() As Color
        Get
            Return m_NumberForeColor
        End Get
        Set(ByVal Value As Color)
            m_NumberForeColor = Value
            nudText.ForeColor = Value
        End Set
    End Property
    Private m_NumberForeColor As Color
    ''' <summary>
    ''' Label 문자열
    ''' </summary>
    ''' <remarks></remarks>
    <System.ComponentModel.Description("Label의 [문자열]을 지정합니다."), _
     System.ComponentModel.DefaultValue("Title")>
    Public Property LabelTitle() As String
        Get
            Return m_LabelTitle
        End Get
        Set(ByVal Value As String)
            m_LabelTitle = Value
            lblText.Text = Value
        End Set
    End Property
    ''' <summary>
    ''' This starts as Nothing, so the getter returns Nothing until the setter runs, even though the
    ''' label shows its designer text "Text".
    ''' </summary>
    Private m_LabelTitle As String
    ''' <summary>
    ''' Label 글자색
    ''' </summary>
    ''' <remarks></remarks>
    <System.ComponentModel.Description("Label의 [전경색]을 지정합니다."), _
      System.ComponentModel.DefaultValue(0)> _
    Public Property LabelForeColor() As Color
        Get
            Return m_LabelForeColor
        End Get
        Set(ByVal Value As Color)
            m_LabelForeColor = Value
            lblText.ForeColor = Value
        End Set
    End Property
    Private m_LabelForeColor As Color
    ''' <summary>
    ''' Label 표시 여부
    ''' </summary>
    ''' <remarks></remarks>
    <System.ComponentModel.Description("Label의 [표시 여부]를 지정합니다."), _
     System.ComponentModel.DefaultValue(True)>
    Public Property LabelVisible() As Boolean
        Get
            Return m_LabelVisible
        End Get
        Set(ByVal Value As Boolean)
            m_LabelVisible = Value
            lblText.Visible = Value
        End Set
    End Property
    Private m_LabelVisible As Boolean = True


    <System.ComponentModel.DefaultValue("")> _
    <System.ComponentModel.Description("[코드]를 지정합니다.")> _
    Public Property Code As String
        Get
            Return m_Data.CODE
        End Get
        Set(ByVal value As String)
            m_Data.CODE = value
            ' Code is also copied into nudText.Tag, so anything that reads the box's Tag sees the
            ' same value.
            nudText.Tag = value
        End Set
    End Property

    <System.ComponentModel.DefaultValue("")> _
    <System.ComponentModel.Description("[데이터]를 지정합니다.")> _
    Public Property Data As String
        Get
            Return m_Data.NAME
        End Get
        Set(ByVal value As String)
            m_Data.NAME = value
            ' Data holds the text as shown, not the numeric Value, so with ThousandsSeparator on a
            ' value of 1234567 is stored as "1,234,567" under a culture that groups with commas.
            nudText.Text = value
        End Set
    End Property


    ''' <summary>
    ''' 버튼클릭 이벤트 시 발생하는 이벤트
    ''' </summary>
    ''' <param name="sender">이벤트를 발생시킨 버튼</param>
    ''' <param name="e">EventArgs</param>
    ''' <remarks></remarks>
    Public Event btnTitleClick(ByVal sender As Object, ByVal e As System.EventArgs)
    Private Sub btnTitle_Click(sender As Object, e As EventArgs) Handles btnTitle.Click
        ' The sender passed on is the inner button, not this control.
        RaiseEvent btnTitleClick(sender, e)
    End Sub

    ''' - Number ---------------------------------------------------------------------------------------
    ''' <summary>
    ''' 마우스를 클릭했을 시 동작, 클릭과 선택을 구분
    ''' </summary>
    ''' <param name="sender">이벤트를 발생시킨 컨트롤</param>
    ''' <param name="e">EventArgs</param>
    ''' <remarks></remarks>
    Private Sub nudText_MouseDown(sender As Object, e As MouseEventArgs) Handles nudText.MouseDown
        ' Set here and cleared on MouseUp or in GotFocus, so it is true only while a mouse button
        ' is held over the number box.
        m_Clicked = True
    End Sub
    ''' <summary>
    ''' 마우스에서 손을 떼었을 때 동작, 클릭과 선택을 구분
    ''' </summary>
    ''' <param name="sender">이벤트를 발생시킨 컨트롤</param>
    ''' <param name="e">EventArgs</param>
    ''' <remarks></remarks>
    Private Sub nudText_MouseUp(sender As Object, e As MouseEventArgs) Handles nudText.MouseUp
        m_Clicked = False
    End Sub

    ''' <summary>
    ''' Key를 눌렀을 때의 동작     
    ''' </summary>
    ''' <param name="sender">이벤트를 발생시킨 컨트롤</param>
    ''' <param name="e">EventArgs</param>
    ''' <remarks></remarks>
    Public Event nudTextKeyDown As System.Windows.Forms.KeyEventHandler
    Private Sub nudText_KeyDown(sender As Object, e As KeyEventArgs) Handles nudText.KeyDown
        ' Subscribers get the key before SendTab runs, and they get it whether or not UseSendTab
        ' is on.
        RaiseEvent nudTextKeyDown(sender, e)
        ' [Enter]키 입력시 다음 컨트롤로 이동
        If m_SendTab = True Then
            ' Only the key code is passed on, and this runs only while UseSendTab is True.
            M_CTR.SendTab(e.KeyCode)
        End If
    End Sub

    Public Event btnTitleKeyDown As System.Windows.Forms.KeyEventHandler
    Private Sub btnTitle_KeyDown(sender As Object, e As KeyEventArgs) Handles btnTitle.KeyDown
        RaiseEvent btnTitleKeyDown(sender, e)
    End Sub


    ''' <summary>
    ''' 값이 변경되었을 때 발생하는 이벤트
    ''' </summary>
    ''' <param name="sender">이벤트를 발생시킨 컨트롤</param>
    ''' <param name="e">EventArgs</param>
    ''' <remarks></remarks>
    Public Event nudTextValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    Private Sub nudText_ValueChanged(sender As Object, e As EventArgs) Handles nudText.ValueChanged
        ' Data is refreshed before the event is raised, so handlers that read Data get the new
        ' text rather than the previous one.
        Me.Data = nudText.Text
        RaiseEvent nudTextValueChanged(sender, e)

    End Sub

    ''' <summary>
    ''' 포커스가 설정될 때 발생하는 이벤트
    ''' </summary>
    ''' <param name="sender">이벤트를 발생시킨 컨트롤</param>
    ''' <param name="e">EventArgs</param>
    ''' <remarks></remarks>
    Private Sub nudText_GotFocus(sender As Object, e As EventArgs) Handles nudText.GotFocus
        ' Background Color
        If Not m_NumberReadOnly Then
            ' Read-only boxes keep their colour through focus changes, so the focus colours apply
            ' only to editable boxes.
            nudText.BackColor = M_CTR.cGotFocusColor
        End If

        ' The flag is set only between MouseDown and MouseUp. Focus gained without it, such as by
        ' keyboard, selects all the text, while focus that arrives with it set leaves the
        ' selection alone and clears the flag.
        If m_Clicked = False Then
            ' 버튼클릭 아니라고 판단, 전체 선택
            nudText.Select(0, nudText.Text.Length)
        Else
            ' 마우스 클릭으로 판단, 초기화
            m_Clicked = False
        End If
    End Sub
    ''' <summary>
    ''' 포커스가 해제될 때 발생하는 이벤트
    ''' </summary>
    ''' <param name="sender">이벤트를 발생시킨 컨트롤</param>
    ''' <param name="e">EventArgs</param>
    ''' <remarks></remarks>
    Private Sub nudText_LostFocus(sender As Object, e As EventArgs) Handles nudText.LostFocus
        ' Background Color
        If Not m_NumberReadOnly Then
            ' Must match the GotFocus check, or a read-only box would change colour when it loses
            ' focus but not when it gains it.
            nudText.BackColor = M_CTR.cLostFocusColor
        End If
    End Sub

    ''' <summary>
    ''' 크기가 변경될 때 동작
    ''' </summary> 
    ''' <param name="sender">이벤트를 발생시킨 컨트롤</param>
    ''' <param name="e">EventArgs</param>
    ''' <remarks></remarks>
    Private Sub MaskSelect_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' tlpMain is not docked, so this keeps it filling the whole control at every size.
        tlpMain.Top = 0
        tlpMain.Left = 0
        tlpMain.Width = Me.Width
        tlpMain.Height = Me.Height
    End Sub

    ''' <summary>
    ''' 자료값 초기화
    ''' </summary>
    ''' <returns>True / False</returns>
    ''' <remarks></remarks>
    Public Function DataClear() As Boolean
        ' Both are set through their properties, so Tag and Text of the box are emptied as well.
        ' No result is assigned, so the function always returns False.
        Code = ""
        Data = ""
    End Function


End Class
