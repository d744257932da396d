''' <summary>
''' A titled row of check boxes, one per ';'-separated item of Data. Item(i), Checked(i) and
''' IndexValue(i) read and set the check of the i-th item (from 0).
''' </summary>
Public Class CheckSelect

    ''' <summary>
    ''' Data returns this text exactly as last set; it is not rebuilt from the list, so checking
    ''' items never changes it.
    ''' </summary>
    Private m_Data As String = ""
    Private m_SendTab As Boolean = True
    Private m_CellBorderStyle As TableLayoutPanelCellBorderStyle = TableLayoutPanelCellBorderStyle.[Single]
    Private m_ButtonEnabled As Boolean = False
    ''' <summary>
    ''' Remembered so that a list set later through Data starts in this state. Checks changed one at
    ''' a time through Item do not update it, so AllChecked can read True while some items are
    ''' clear.
    ''' </summary>
    Private m_AllChecked As Boolean = False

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

    <System.ComponentModel.DefaultValue(TableLayoutPanelCellBorderStyle.[Single])> _
    <System.ComponentModel.Description("컨트롤의 [내부스타일]을 지정합니다.")> _
    Public Property PanelStyle() As TableLayoutPanelCellBorderStyle
        Get
            Return m_CellBorderStyle
        End Get
        Set(ByVal Value As TableLayoutPanelCellBorderStyle)
            m_CellBorderStyle = Value

            ' The field and tlpMain are kept in step, but the getter reads only the field.
            tlpMain.CellBorderStyle = Value
        End Set
    End Property

    <System.ComponentModel.DefaultValue("Title")> _
    <System.ComponentModel.Description("검색버튼의 [문자열]을 지정합니다.")> _
    Public Property ButtonTitle() As String
        Get
            ' No field backs the title; the button text itself is the stored value.
            Return btnTitle.Text
        End Get
        Set(ByVal Value As String)
            btnTitle.Text = Value
        End Set
    End Property

    <System.ComponentModel.Description("검색버튼의 [사용여부]를 지정합니다.")> _
    Public Property ButtonEnabled() As Boolean
        Get
            Return m_ButtonEnabled
        End Get
        Set(ByVal Value As Boolean)
            m_ButtonEnabled = Value

            btnTitle.Enabled = Value

            ' Only disabling resets the text colour to M_CTR.cForeColor; enabling leaves whatever
            ' colour the button already has.
            If Value = False Then btnTitle.ForeColor = M_CTR.cForeColor
        End Set
    End Property

    <System.ComponentModel.Description("체크박스 한 칸의 [너비]를 지정합니다.")> _
    Public Property ColumnWidth() As Integer
        Get
            Return clbText.ColumnWidth
        End Get
        Set(ByVal Value As Integer)
            clbText.ColumnWidth = Value
        End Set
    End Property

    ''' <summary>
    ''' Checks (True) or clears (False) every item; Data applies it again to a new list.
    ''' </summary>
    <System.ComponentModel.Description("모든 항목의 [선택여부]를 지정합니다.")> _
    Public Property AllChecked() As Boolean
        Get
            Return m_AllChecked
        End Get
        Set(ByVal Value As Boolean)
            Dim i As Integer

            m_AllChecked = Value

            For i = 0 To clbText.Items.Count - 1
                clbText.SetItemChecked(i, Value)
            Next
        End Set
    End Property

    <System.ComponentModel.DefaultValue("")> _
    <System.ComponentModel.Description("체크박스의 [리스트열]을 지정합니다.")> _
    Public Property Data() As String
        Get
            Return m_Data
        End Get
        Set(ByVal Value As String)
            ' Split keeps empty pieces. For example, "A;;B" gives three items with an empty middle
            ' one, "A;" gives an empty last item, and "" gives a single empty item.
            Dim tmpS() As String = Split(Value, ";")
            Dim i As Integer

            m_Data = Value

            ' Clearing first drops the old items together with their checks, so no check carries
            ' over from the previous list.
            clbText.Items.Clear()
            clbText.Items.AddRange(tmpS)

            ' Every new item takes the remembered AllChecked state, for example all checked if
            ' AllChecked was set True before Data.
            For i = 0 To clbText.Items.Count - 1
                clbText.SetItemChecked(i, m_AllChecked)
            Next
        End Set
    End Property

    ''' <summary>
    ''' The check of the Index-th item (from 0). An index beyond the list reads False and ignores a
    ''' set.
    ''' </summary>
    Default Public Property Item(ByVal Index As Integer) As Boolean
        Get
            ' This range check covers Checked and IndexValue as well, since both pass through this
            ' property.
            If Index < 0 OrElse Index >= clbText.Items.Count Then Return False

            Return clbText.GetItemChecked(Index)
        End Get
        Set(ByVal Value As Boolean)
            If Index < 0 OrElse Index >= clbText.Items.Count Then Exit Property

            clbText.SetItemChecked(Index, Value)
        End Set
    End Property

    ''' <summary>
    ''' Checked and IndexValue are both plain aliases of the default Item property and behave
    ''' identically.
    ''' </summary>
    Public Property Checked(ByVal Index As Integer) As Boolean
        Get
            Return Item(Index)
        End Get
        Set(ByVal Value As Boolean)
            Item(Index) = Value
        End Set
    End Property

    Public Property IndexValue(ByVal Index As Integer) As Boolean
        Get
            Return Item(Index)
        End Get
        Set(ByVal Value As Boolean)
            Item(Index) = Value
        End Set
    End Property

    Public ReadOnly Property CheckedCount() As Integer
        Get
            ' Empty items that Data made from repeated or trailing ';' are counted here when they
            ' are checked.
            Return clbText.CheckedItems.Count
        End Get
    End Property
#End Region

#Region "객체 이벤트 설정"
    Private Sub clbText_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles clbText.KeyDown
        ' Every key code is handed to SendTab while UseSendTab is on; SendTab itself decides which
        ' keys move the focus.
        If m_SendTab = True Then
            M_CTR.SendTab(e.KeyCode)
        End If
    End Sub

    Private Sub CheckSelect_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' The layout panel is pinned to the top-left corner and resized to fill the whole control
        ' each time the control's size changes.
        tlpMain.Top = 0
        tlpMain.Left = 0

        tlpMain.Width = Me.Width
        tlpMain.Height = Me.Height
    End Sub
#End Region

End Class
