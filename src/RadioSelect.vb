''' <summary>
''' Hosts a title button and a row of radio buttons inside a TableLayoutPanel, with the radio
''' buttons built from a semicolon-separated string. Setting Data splits the string, calls RemoveAll
''' to drop the old radio buttons and then Add to create one per item in the columns after the
''' button. SelectIndex is 1-based and maps positions in the stored Data string to buttons by
''' matching their text. Radio clicks pass through rdoMain_ClickRelay into rdoMain_CLICK, which
''' raises SelectIndexChange, and key presses may be turned into tabbing through M_CTR.
''' </summary>
Public Class RadioSelect

    Private m_data As String
    Private m_Value As Integer

    Private m_SendTab As Boolean = True
    Private m_CellBorderStyle As TableLayoutPanelCellBorderStyle = TableLayoutPanelCellBorderStyle.[Single]
    Private m_ButtonEnabled As Boolean = False

    Public Event btnTitleClick(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Event btnTitleKeyDown As System.Windows.Forms.KeyEventHandler
    Public Event SelectIndexChange(ByVal sender As Object, ByVal e As MouseEventArgs)

    Public Sub New()
        ' 이 호출은 디자이너에 필요합니다.
        InitializeComponent()
        ttpMain.SetToolTip(btnTitle, "검색창을 표시합니다.")
    End Sub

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

            tlpMain.CellBorderStyle = Value

        End Set
    End Property

    <System.ComponentModel.DefaultValue("Title")> _
<System.ComponentModel.Description("검색버튼의 [문자열]을 지정합니다.")> _
    Public Property ButtonTitle() As String
        Get
            Return btnTitle.Text
        End Get
        Set(ByVal Value As String)
            btnTitle.Text = Value

        End Set
    End Property

    <System.ComponentModel.DefaultValue(False)> _
<System.ComponentModel.Description("검색버튼의 [사용여부]를 지정합니다.")> _
    Public Property ButtonEnabled() As Boolean
        Get
            Return m_ButtonEnabled
        End Get
        Set(ByVal Value As Boolean)
            m_ButtonEnabled = Value

            ' Disabling the button also applies M_CTR.cForeColor, but enabling it again does not
            ' restore the previous colour.
            btnTitle.Enabled = Value

            If Value = False Then btnTitle.ForeColor = M_CTR.cForeColor

        End Set
    End Property

    <System.ComponentModel.DefaultValue("")> _
    <System.ComponentModel.Description("라디오버튼의 [리스트열]을 지정합니다.")> _
    Public Property Data() As String
        Get
            Return m_data
        End Get
        Set(ByVal Value As String)
            ' m_data keeps the raw string because GetSelectIndex and SetSelectIndex split it again
            ' later to map positions to button texts.
            Dim tmpS() As String = Split(Value, ";")
            m_data = Value
            RemoveAll()
            Add(tmpS)
        End Set
    End Property

    <System.ComponentModel.DefaultValue(0)> _
    <System.ComponentModel.Description("라디오버튼의 [선택항목]을 지정합니다.")> _
Public Property SelectIndex() As Integer
        Get

            ' GetSelectIndex returns 0 when no button is checked, so m_Value then keeps the last
            ' value that was set. For example, after setting 3 with nothing checked, the getter
            ' still returns 3.
            Dim i As Integer = GetSelectIndex()
            If i > 0 Then m_Value = i
           
            Return m_Value
        End Get
        Set(ByVal Value As Integer)
            m_Value = Value
            SetSelectIndex(Value)
        End Set
    End Property

    Private Sub btnTitle_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTitle.Click
        RaiseEvent btnTitleClick(sender, e)
    End Sub

    Private Sub btnTitle_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles btnTitle.KeyDown
        RaiseEvent btnTitleKeyDown(sender, e)
    End Sub

    Private Sub RADIOSELECT_SelectIndexChange(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.SelectIndexChange

    End Sub

    Private Sub RadioSelect_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        tlpMain.Top = 0
        tlpMain.Left = 0

        ' The panel is stretched to fill the control on every resize, so the radio columns always
        ' span its current size.
        tlpMain.Width = Me.Width
        tlpMain.Height = Me.Height
    End Sub


    Public Function Item(ByVal Text As String) As Boolean
        Dim Ctrl As Windows.Forms.Control
        Dim RBtn As RadioButtonP1


        ' Only the first RadioButtonP1 whose text matches is checked. A text with no match falls
        ' out of the loop and returns the default False.
        For Each Ctrl In tlpMain.Controls
            If Ctrl.GetType.Name.ToString = "RadioButtonP1" Then
                RBtn = Ctrl
                If RBtn.Text = Text Then
                    Return RBtn.Checked
                End If
            End If
        Next

    End Function
    Public Sub RemoveAll()
        Dim Idx, Idx2 As Integer
        Idx = 0
        Idx2 = 0

        ' The For bound is evaluated once, so the loop runs once per control that existed at the
        ' start. Each pass either removes a control or moves past one, so it visits each control
        ' exactly once.
        Dim Count As Integer = tlpMain.Controls.Count - 1

        ' Two columns are the title button's column plus the first radio column. Add grows this
        ' count from there.
        tlpMain.ColumnCount = 2

        For Idx = 0 To Count
            ' Idx2 advances only when a non-radio control is kept, because RemoveAt shifts every
            ' later control down into the current index.
            If tlpMain.Controls(Idx2).GetType.Name.ToString = "RadioButtonP1" Then
                Dim rCtrl As Windows.Forms.Control = tlpMain.Controls(Idx2)
                tlpMain.Controls.RemoveAt(Idx2)
                rCtrl.Dispose()
                Count -= 1
            Else Idx2 += 1
            End If
        Next
    End Sub
    Public Sub Add(ByVal Text() As String)
        Dim Idx As Integer
        Dim tp As RadioButtonP1
        Dim cs As System.Windows.Forms.ColumnStyle

        If UBound(Text) < 0 Then Exit Sub

        For Idx = 0 To UBound(Text)
            tp = New RadioButtonP1
            cs = New System.Windows.Forms.ColumnStyle(SizeType.Percent, 100)

            tlpMain.Controls.Add(tp)
            ' This assumes the title button is the panel's control at index 0, so the button just
            ' added sits at Idx + 1. The handlers are attached by that index rather than through
            ' tp.
            AddHandler tlpMain.Controls.Item(Idx + 1).KeyDown, AddressOf rdoMain_Keydown
            AddHandler tlpMain.Controls.Item(Idx + 1).Click, AddressOf rdoMain_ClickRelay


            ' The first item reuses the second column that RemoveAll leaves. Each further item
            ' adds one more column.
            If Idx > 0 Then
                tlpMain.ColumnCount += 1
            End If

            tlpMain.ColumnStyles.Add(cs)

            tlpMain.SetColumn(tp, Idx + 1)

            tp.Name = "rdoMain" & Idx
            tp.Text = Text(Idx)
            tp.Top = 7
            tp.Width = CalcWidth(Text(Idx))
            tp.Height = 20
            If Idx = 0 Then
                tp.Left = btnTitle.Left + btnTitle.Width + 5
            Else
                ' Each later button is placed 5 pixels right of the previous radio button, which
                ' sits at index Idx.
                tp.Left = tlpMain.Controls.Item(Idx).Left + tlpMain.Controls.Item(Idx).Width + 5
            End If


        Next

    End Sub

    Private Function GetSelectIndex() As Integer
        Dim tmpS() As String = Split(m_data, ";")
        Dim i As Integer

        ' The index is 1-based. With Data "A;B;C" and B checked, the result is 2. Duplicate texts
        ' resolve to the first button with that text.
        For i = 0 To UBound(tmpS)
            If Item(tmpS(i)) = True Then
                GetSelectIndex = i + 1
                Exit For
            End If
        Next

    End Function
    Private Sub SetSelectIndex(ByVal Value As Integer)
        Dim tmpS() As String = Split(m_data, ";")
        Dim i As Integer

        For i = 0 To UBound(tmpS)
            ' A Value of 0 or one past the number of items matches nothing, so whatever button is
            ' currently checked stays checked.
            If i + 1 = Value Then


                Dim tmpStr As String = tmpS(i)
                Dim Ctrl As Windows.Forms.Control
                Dim RBtn As RadioButtonP1

                For Each Ctrl In tlpMain.Controls
                    If Ctrl.GetType.Name.ToString = "RadioButtonP1" Then
                        RBtn = Ctrl
                        If RBtn.Text = tmpStr Then
                            RBtn.Checked = True
                            Exit For
                        End If
                    End If
                Next


                Exit For
            End If
        Next

    End Sub
    Private Function CalcWidth(ByVal Text As String) As Integer
        Dim idx As Integer
        Dim in_Width As Integer = 15
        For idx = 1 To Len(Text)

            ' Mid with length idx still starts at position idx, and Asc reads only its first
            ' character, so each character is tested once. For example, "AB" gives 15 + 20 + 20 =
            ' 55.
            If Asc(Mid(Text, idx, idx)) > 128 Then in_Width = in_Width + 11 Else in_Width = in_Width + 20

        Next

        CalcWidth = in_Width

    End Function


    Public Overridable Sub rdoMain_Keydown(ByVal sender As Object, ByVal e As KeyEventArgs)

        ' The key is forwarded to M_CTR.SendTab only while UseSendTab is True. The method is
        ' Overridable, so a derived control can replace this behaviour.
        If m_SendTab Then M_CTR.SendTab(e.KeyCode)

    End Sub

    Private Sub rdoMain_ClickRelay(ByVal sender As Object, ByVal e As EventArgs)
        ' Click supplies a plain EventArgs when a click is not made with the mouse. In that case a
        ' MouseEventArgs with no button and zero coordinates is substituted, so SelectIndexChange
        ' always receives MouseEventArgs.
        Dim mArgs As MouseEventArgs = TryCast(e, MouseEventArgs)
        If mArgs Is Nothing Then mArgs = New MouseEventArgs(MouseButtons.None, 0, 0, 0, 0)
        rdoMain_CLICK(sender, mArgs)
    End Sub

    Public Overridable Sub rdoMain_CLICK(ByVal sender As Object, ByVal e As MouseEventArgs)
        ' The event is raised on every radio click, even when the selection does not actually
        ' change.
        RaiseEvent SelectIndexChange(sender, e)
    End Sub

End Class
