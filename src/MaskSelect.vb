' A composite input control that joins a search button and a masked text box inside a table layout
' and keeps a code/name pair behind them. The code lives in m_Data.CODE and in the text box Tag,
' while the name lives in m_Data.NAME and follows the visible text in both directions through the
' Data property and the TextChanged handler. Most design properties keep a backing field and push
' each new value straight onto the child control. Button clicks and key presses are re-raised as
' the control's own events so the host form can open a search or react to keys.
Imports System.ComponentModel

Public Class MaskSelect     '데이터 입력을 위한 특수한 기능의 컨트롤
    ''' <summary>
    ''' Code and Data are set only after InitializeComponent because their setters write to mskText,
    ''' which the designer code creates.
    ''' </summary>
    Public Sub New() '기본생성자. 초기화 작업 및 이벤트 설정
        InitializeComponent() 'VB와 같이 디자인화면에 기록된 코드는 이곳에 포함되어야 하므로 주의 요함
        ttpMain.SetToolTip(btnTitle, "검색창을 표시합니다.")
        Code = ""
        Data = ""
    End Sub

    ''' <summary>
    ''' Backing store for the Code and Data properties; nothing else in this class reads it.
    ''' </summary>
    Dim m_Data As DATASPACE = Nothing
    Dim m_SendTab As Boolean = True
    ''' <summary>
    ''' Set on MouseDown and cleared on MouseUp or by the next GotFocus, it decides whether GotFocus
    ''' selects all text.
    ''' </summary>
    Dim m_Clicked As Boolean = False

    ''' <summary>
    ''' DefaultValue only tells the designer which value needs no serializing; the field initializer
    ''' gives the real starting value.
    ''' </summary>
    <DefaultValue(True)> _
    <Description("[Enter] 시 다음 컨트롤로 이동 여부를 선택합니다.")> _
    Public Property UseSendTab() As Boolean
        Get
            Return m_SendTab
        End Get
        Set(ByVal Value As Boolean)
            m_SendTab = Value
        End Set
    End Property

    Dim m_CellBorderStyle As TableLayoutPanelCellBorderStyle = TableLayoutPanelCellBorderStyle.Single
    ''' <summary>
    ''' The numbers in DefaultValue match the enum values of the field initializers: Single is 1,
    ''' Fixed3D is 2 and Left is 0.
    ''' </summary>
    <DefaultValue(1)> _
    <Description("컨트롤의 [내부스타일]을 지정합니다.")> _
    Public Property PanelStyle() As TableLayoutPanelCellBorderStyle
        Get
            Return m_CellBorderStyle
        End Get
        Set(ByVal Value As TableLayoutPanelCellBorderStyle)
            m_CellBorderStyle = Value
            tlpMain.CellBorderStyle = Value
        End Set
    End Property

    <DefaultValue("Title")> _
    <Description("검색버튼의 [문자열]을 지정합니다.")> _
    Public Property ButtonTitle() As String
        Get
            ' No backing field here, so the getter always reports the button's current text.
            Return btnTitle.Text
        End Get
        Set(ByVal Value As String)
            btnTitle.Text = Value
        End Set
    End Property

    Dim m_ButtonEnabled As Boolean = False
    <DefaultValue(False)> _
    <Description("검색버튼의 [사용여부]를 지정합니다.")> _
    Public Property ButtonEnabled() As Boolean
        Get
            Return m_ButtonEnabled
        End Get
        Set(ByVal Value As Boolean)
            m_ButtonEnabled = Value
            btnTitle.Enabled = Value
            ' Only disabling recolors the button; enabling again leaves whatever ForeColor it
            ' already has.
            If Not Value Then
                btnTitle.ForeColor = cForeColor
            End If
        End Set
    End Property

    Dim m_MaskedTextBoxEnabled As Boolean = True
    <DefaultValue(True)> _
    <Description("텍스트박스의 [사용여부]를 지정합니다.")> _
    Public Property TextEnabled() As Boolean
        Get
            Return m_MaskedTextBoxEnabled
        End Get
        Set(ByVal Value As Boolean)
            m_MaskedTextBoxEnabled = Value
            mskText.Enabled = Value
            ' This background lasts only until the next focus change, because GotFocus and
            ' LostFocus overwrite BackColor.
            If Not Value Then
                mskText.BackColor = cDisabledColor
            Else
                mskText.BackColor = cEnabledColor
            End If
        End Set
    End Property

    Dim m_MaskedTextBoxMultiline As Boolean = False
    <DefaultValue(False)> _
    <Description("텍스트박스의 [다중라인]을 설정합니다.")> _
    Public Property MultiLine() As Boolean
        Get
            Return m_MaskedTextBoxMultiline
        End Get
        Set(ByVal Value As Boolean)
            m_MaskedTextBoxMultiline = Value
            mskText.Multiline = Value
        End Set
    End Property

    Dim m_MaskedTextBoxAlign As HorizontalAlignment = HorizontalAlignment.Left
    <DefaultValue(0)> _
    <Description("텍스트박스의 [정렬방식]을 지정합니다.")> _
    Public Property TextAlign() As HorizontalAlignment
        Get
            Return m_MaskedTextBoxAlign
        End Get
        Set(ByVal Value As HorizontalAlignment)
            m_MaskedTextBoxAlign = Value
            mskText.TextAlign = Value
        End Set
    End Property

    Dim m_MaskedTextBoxBorderStyle As BorderStyle = BorderStyle.Fixed3D
    <DefaultValue(2)> _
    <Description("텍스트박스의 [외곽스타일]를 지정합니다.")> _
    Public Property TextStyle() As BorderStyle
        Get
            Return m_MaskedTextBoxBorderStyle
        End Get
        Set(ByVal Value As BorderStyle)
            m_MaskedTextBoxBorderStyle = Value
            mskText.BorderStyle = Value
        End Set
    End Property

    Dim m_MaskedTextBoxForeColor As System.Drawing.Color
    <DefaultValue(0)> _
    <Description("텍스트박스의 [전경색]을 지정합니다.")> _
    Public Property TextForeColor() As Color
        Get
            Return m_MaskedTextBoxForeColor
        End Get
        Set(ByVal Value As Color)
            m_MaskedTextBoxForeColor = Value
            mskText.ForeColor = Value
        End Set
    End Property

    Dim m_MaskedTextBoxMask As String = ""
    <DefaultValue("")> _
    <Description("텍스트박스의 [마스크]를 지정합니다.")> _
    Public Property TextMask() As String
        Get
            Return m_MaskedTextBoxMask
        End Get
        Set(ByVal Value As String)
            m_MaskedTextBoxMask = Value
            mskText.Mask = Value
        End Set
    End Property

    <DefaultValue("")> _
    <Description("[코드]를 지정합니다.")> _
    Public Property Code() As String
        Get
            Return m_Data.CODE
        End Get
        Set(ByVal Value As String)
            ' Example: Code = "A01" stores "A01" in m_Data.CODE and in mskText.Tag, and the
            ' visible text stays unchanged.
            m_Data.CODE = Value
            mskText.Tag = Value
        End Set
    End Property

    <DefaultValue("")> _
    <Description("[데이터]를 지정합니다.")> _
    Public Property Data() As String
        Get
            Return m_Data.NAME
        End Get
        Set(ByVal Value As String)
            ' Writing the text raises mskText_TextChanged, which assigns Data again with the text
            ' the box now shows.
            m_Data.NAME = Value
            mskText.Text = Value
        End Set
    End Property

    Public Event btnTitleClick(ByVal sender As Object, ByVal e As EventArgs)
    Private Sub btnTitle_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnTitle.Click
        RaiseEvent btnTitleClick(sender, e)
    End Sub

    Private Sub mskText_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles mskText.MouseDown
        m_Clicked = True
    End Sub

    Private Sub mskText_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles mskText.MouseUp
        m_Clicked = False
    End Sub

    Public Event mskTextKeyDown As KeyEventHandler
    Private Sub mskText_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles mskText.KeyDown
        ' Outside handlers see the key first, and SendTab receives the key code only afterwards
        ' and only while UseSendTab is True.
        RaiseEvent mskTextKeyDown(sender, e)
        If m_SendTab Then SendTab(e.KeyCode)
    End Sub

    Public Event btnTitleKeyDown As KeyEventHandler
    Private Sub btnTitle_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles btnTitle.KeyDown
        RaiseEvent btnTitleKeyDown(sender, e)
    End Sub

    Private Sub mskText_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles mskText.TextChanged
        ' Typing in the box flows back here, so when "12" is entered, m_Data.NAME becomes "12"
        ' without any explicit save.
        Data = mskText.Text
    End Sub

    Private Sub mskText_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles mskText.GotFocus
        mskText.BackColor = cGotFocusColor
        ' Whole-text selection happens only when focus arrives while no mouse press on the box is
        ' pending.
        If Not m_Clicked Then
            mskText.SelectAll()
        Else
            m_Clicked = False
        End If
    End Sub

    Private Sub mskText_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles mskText.LostFocus
        mskText.BackColor = cLostFocusColor
    End Sub

    Private Sub MaskSelect_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Pins the layout panel at the origin and makes it exactly as large as the control, so the
        ' children follow every resize.
        tlpMain.Top = 0
        tlpMain.Left = 0
        tlpMain.Width = Width
        tlpMain.Height = Height
    End Sub

    ''' <summary>
    ''' Clears the code and name first and the mask last, so the box returns to free, unmasked
    ''' input.
    ''' </summary>
    Public Function DataClear() As Boolean
        Code = ""
        Data = ""
        TextMask = ""
    End Function
End Class
