''' <summary>
''' A composite control that pairs a title button with a text box inside the tlpMain layout panel
''' and holds a code/name pair for the entered value. Code is mirrored into txtText.Tag and the name
''' into txtText.Text, and any edit of the text clears the code. Clicking the button first raises
''' btnTitleClick, then rebuilds the text box's autocomplete list from Source or from the SQL query,
''' and finally focuses the text box. Key and focus events of the inner controls are re-raised to
''' the host, and focus changes recolour the text box.
''' </summary>
Public Class TextSelect2
    Structure DATASPACE : Dim CODE, NAME As String : End Structure
    ''' <summary>
    ''' Backing store for Code (CODE) and Data (NAME), kept in step with txtText.Tag and
    ''' txtText.Text by the property setters.
    ''' </summary>
    Dim m_Data As DATASPACE = New DATASPACE
    Dim m_SendTab As Boolean = True
    ''' <summary>
    ''' True between a mouse down and mouse up on the text box; if it is set when focus arrives,
    ''' GotFocus skips SelectAll and clears the flag instead.
    ''' </summary>
    Dim m_Clicked As Boolean = False
    Dim m_CellBorderStyle As TableLayoutPanelCellBorderStyle = TableLayoutPanelCellBorderStyle.[Single]
    Dim m_ButtonEnabled As Boolean = False
    Dim m_TextBoxEnabled As Boolean = True
    Dim m_TextBoxMultiline As Boolean = False
    Dim m_TextBoxScrollBars As ScrollBars = ScrollBars.None
    ''' <summary>
    ''' Same as the TextBox default MaxLength, so TextMaxLength reports the inner box's real limit
    ''' until it is set.
    ''' </summary>
    Dim m_TextBoxMaxLength As Integer = 32767
    Dim m_TextBoxForeColor As Color
    Dim m_TextBoxAlign As HorizontalAlignment = HorizontalAlignment.Left
    Dim m_TextBoxBorderStyle As BorderStyle = BorderStyle.Fixed3D
    Dim m_TextBoxAutoComplete As Boolean = False
    ''' <summary>
    ''' Source, conn and SQL are public fields and are also exposed as TextBoxSource,
    ''' TextBoxConnection and TextBoxSQL; a non-null Source takes precedence over SQL in
    ''' SetAutoComplete.
    ''' </summary>
    Public Source As DataSet = Nothing
    Public conn As SqlClient.SqlConnection = Nothing
    Public SQL As String = Nothing

    Public Sub New()
        ' デザイナで必要です。
        InitializeComponent()
        ttpMain.SetToolTip(btnTitle, "검색창을 표시합니다.")
        ' Makes both m_Data fields empty strings rather than Nothing and brings txtText.Tag and
        ' txtText.Text in line with them.
        Me.Code = ""
        Me.Data = ""
    End Sub

    <ComponentModel.Description("자동 완성 쿼리를 지정합니다.")> _
    Public Property TextBoxSQL() As String
        Get
            Return SQL
        End Get
        Set(ByVal Value As String)
            SQL = Value
        End Set
    End Property

    <ComponentModel.Description("자동 완성 Connection을 지정합니다.")> _
    Public Property TextBoxConnection() As SqlClient.SqlConnection
        Get
            Return conn
        End Get
        Set(ByVal Value As SqlClient.SqlConnection)
            conn = Value
        End Set
    End Property

    <ComponentModel.Description("자동 완성 Source를 지정합니다.")> _
    Public Property TextBoxSource() As DataSet
        Get
            Return Source
        End Get
        Set(ByVal Value As DataSet)
            Source = Value
        End Set
    End Property

    <ComponentModel.DefaultValue(False), ComponentModel.Description("자동 완성 기능을 사용합니다.")> _
    Public Property TextBoxAutoComplete() As Boolean
        Get
            Return m_TextBoxAutoComplete
        End Get
        Set(ByVal Value As Boolean)
            m_TextBoxAutoComplete = Value
        End Set
    End Property

    <ComponentModel.DefaultValue(True), ComponentModel.Description("[Enter] 시 다음 컨트롤로 이동 여부를 선택합니다.")> _
    Public Property UseSendTab() As Boolean

        Get
            Return m_SendTab
        End Get
        Set(ByVal Value As Boolean)
            m_SendTab = Value
        End Set
    End Property

    <ComponentModel.DefaultValue(1), ComponentModel.Description("컨트롤의 [내부스타일]을 지정합니다.")> _
    Public Property PanelStyle() As TableLayoutPanelCellBorderStyle
        Get
            Return m_CellBorderStyle
        End Get
        Set(ByVal Value As TableLayoutPanelCellBorderStyle)
            m_CellBorderStyle = Value
            ' The field alone is not applied to tlpMain; the panel's style changes only when this
            ' setter runs.
            tlpMain.CellBorderStyle = Value
        End Set
    End Property

    <ComponentModel.DefaultValue("Title"), ComponentModel.Description("검색버튼의 [문자열]을 지정합니다.")> _
    Public Property ButtonTitle() As String
        Get
            Return btnTitle.Text
        End Get
        Set(ByVal Value As String)
            btnTitle.Text = Value
        End Set
    End Property

    <ComponentModel.DefaultValue(False), ComponentModel.Description("검색버튼의 [사용여부]를 지정합니다.")> _
    Public Property ButtonEnabled() As Boolean
        Get
            Return m_ButtonEnabled
        End Get
        Set(ByVal Value As Boolean)
            m_ButtonEnabled = Value
            btnTitle.Enabled = Value
            ' Only disabling sets the fore colour; re-enabling keeps whatever colour the button
            ' already has.
            If Value = False Then btnTitle.ForeColor = cForeColor
        End Set
    End Property

    <ComponentModel.DefaultValue(True), ComponentModel.Description("텍스트박스의 [사용여부]를 지정합니다.")> _
    Public Property TextEnabled() As Boolean
        Get
            Return m_TextBoxEnabled
        End Get
        Set(ByVal Value As Boolean)
            m_TextBoxEnabled = Value
            txtText.Enabled = Value
            ' Background follows the enabled state, so set TextEnabled again after changing
            ' colours if the box must be repainted.
            If Value = False Then txtText.BackColor = cDisabledColor Else txtText.BackColor = cEnabledColor
        End Set
    End Property

    <ComponentModel.DefaultValue(False), ComponentModel.Description("텍스트박스의 [다중라인]을 설정합니다.")> _
    Public Property TextMultiLine() As Boolean
        Get
            Return m_TextBoxMultiline
        End Get
        Set(ByVal Value As Boolean)
            m_TextBoxMultiline = Value
            txtText.Multiline = Value
        End Set
    End Property

    <ComponentModel.DefaultValue(0), ComponentModel.Description("텍스트박스의 [스크롤바]를 설정합니다.")> _
    Public Property TextScrollBars() As ScrollBars
        Get
            Return m_TextBoxScrollBars
        End Get
        Set(ByVal Value As ScrollBars)
            txtText.ScrollBars = Value
            m_TextBoxScrollBars = Value
        End Set
    End Property

    <ComponentModel.DefaultValue(32767), ComponentModel.Description("텍스트박스의 [최대문자수]를 설정합니다.")> _
    Public Property TextMaxLength() As Integer
        Get
            Return m_TextBoxMaxLength
        End Get
        Set(ByVal Value As Integer)
            txtText.MaxLength = Value
            m_TextBoxMaxLength = Value
        End Set
    End Property

    <ComponentModel.DefaultValue(2), ComponentModel.Description("텍스트박스의 [외곽스타일]를 지정합니다.")> _
    Public Property TextStyle() As BorderStyle
        Get
            Return m_TextBoxBorderStyle
        End Get
        Set(ByVal Value As BorderStyle)
            m_TextBoxBorderStyle = Value
            txtText.BorderStyle = Value
        End Set
    End Property

    <ComponentModel.DefaultValue(0), ComponentModel.Description("텍스트박스의 [정렬방식]을 지정합니다.")> _
    Public Property TextAlign() As HorizontalAlignment
        Get
            Return m_TextBoxAlign
        End Get
        Set(ByVal Value As HorizontalAlignment)
            m_TextBoxAlign = Value
            txtText.TextAlign = Value
        End Set
    End Property

    <ComponentModel.DefaultValue(0), ComponentModel.Description("텍스트박스의 [전경색]을 지정합니다.")> _
    Public Property TextForeColor() As Color
        Get
            Return m_TextBoxForeColor
        End Get
        Set(ByVal Value As Color)
            m_TextBoxForeColor = Value
            txtText.ForeColor = Value
        End Set
    End Property

    <ComponentModel.DefaultValue(""), ComponentModel.Description("[코드]를 지정합니다.")> _
    Public Property Code() As String
        Get
            Return m_Data.CODE
        End Get
        Set(ByVal Value As String)
            m_Data.CODE = Value
            ' The code also rides on the text box's Tag, for handlers that receive txtText as
            ' sender.
            txtText.Tag = Value
        End Set
    End Property

    <ComponentModel.DefaultValue(""), ComponentModel.Description("[데이터]를 지정합니다.")> _
    Public Property Data() As String
        Get
            Return m_Data.NAME
        End Get
        Set(ByVal Value As String)
            ' Writing txtText.Text can fire TextChanged, which reassigns Data and resets Code to
            ' empty. Set Data before Code: with Code = "A01" then Data = "Seoul", Code ends up
            ' empty whenever the text changes; with Data first, both values remain.
            m_Data.NAME = Value
            txtText.Text = Value
        End Set
    End Property

    Public Event btnTitleClick As btnTitleClickEventHandler
    Public Delegate Sub btnTitleClickEventHandler(ByVal sender As Object, ByVal e As System.EventArgs)
    Private Sub btnTitle_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnTitle.Click
        ' The event is raised before the list is built, so a handler can still assign Source or
        ' SQL and have it used by SetAutoComplete.
        RaiseEvent btnTitleClick(sender, e)
        SetAutoComplete()
        txtText.Focus()
    End Sub

    Public Event btnTitleKeyDown As KeyEventHandler
    Private Sub txtText_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles txtText.MouseDown
        m_Clicked = True
    End Sub

    Private Sub txtText_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles txtText.MouseUp
        m_Clicked = False
    End Sub

    Public Event txtTextKeyDown As KeyEventHandler
    Private Sub txtText_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtText.KeyDown
        RaiseEvent txtTextKeyDown(sender, e)
        ' Each key code goes to SendTab only while UseSendTab is True; the host's txtTextKeyDown
        ' handler has already run by then.
        If Me.UseSendTab = True Then SendTab(e.KeyCode)
    End Sub

    Private Sub btnTitle_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles btnTitle.KeyDown
        RaiseEvent btnTitleKeyDown(sender, e)
    End Sub

    Private Sub txtText_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtText.TextChanged
        ' A typed change means the stored code no longer matches the text, so the code is dropped
        ' and only the new name is kept.
        Me.Data = txtText.Text
        Me.Code = ""
    End Sub

    Private Sub txtText_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtText.GotFocus
        txtText.BackColor = cGotFocusColor
        ' Selecting everything on keyboard focus lets the user overwrite the value. A click keeps
        ' the caret where the user clicked.
        If m_Clicked = False Then txtText.SelectAll() Else m_Clicked = False
    End Sub

    Public Event txtTextLostFocus As txtTextLostFocusEventHandler
    Public Delegate Sub txtTextLostFocusEventHandler(ByVal sender As Object, ByVal e As EventArgs)
    Private Sub txtText_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtText.LostFocus
        ' The colour is restored before the host's handler runs, so the handler can override it.
        txtText.BackColor = cLostFocusColor
        RaiseEvent txtTextLostFocus(sender, e)
    End Sub

    ''' <summary>
    ''' Keeps the layout panel filling the whole control at every size.
    ''' </summary>
    Private Sub TextSelect2_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        With Me.tlpMain
            .Top = 0
            .Left = 0
            .Width = Me.Width
            .Height = Me.Height
        End With
    End Sub

    ''' <summary>
    ''' Rebuilds the text box's suggestion list from the first column of the first table, taken from
    ''' Source when it is set, otherwise from running SQL. The list is cleared first, so an empty
    ''' table leaves no suggestions and leaves the autocomplete mode as it was. Any error, such as a
    ''' missing table or a DBNull value that CStr cannot convert, is shown in a message box and
    ''' leaves the list cleared.
    ''' </summary>
    Public Sub SetAutoComplete()
        If m_TextBoxAutoComplete = False Then Exit Sub
        Try
            Dim r As DataRow
            Dim n As Integer = 0
            Dim s() As String, dbRs As DataSet
            s = Nothing : dbRs = Nothing
            Me.txtText.AutoCompleteCustomSource.Clear()
            If IsNothing(Me.Source) = False Then
                If Me.Source.Tables.Item(0).Rows.Count > 0 Then
                    Me.txtText.AutoCompleteMode = AutoCompleteMode.SuggestAppend
                    Me.txtText.AutoCompleteSource = AutoCompleteSource.CustomSource
                    ' The array is sized to the row count and filled by index n. For example, 3
                    ' rows give s(0 To 2) with n going 0, 1, 2.
                    ReDim s(0 To Me.Source.Tables.Item(0).Rows.Count - 1)
                    For Each r In Me.Source.Tables.Item(0).Rows
                        s(n) = CStr(r.Item(0))
                        n = n + 1
                    Next
                    txtText.AutoCompleteCustomSource.AddRange(s)
                End If
            Else
                ' The query runs against the assigned connection, or M_L_VAR.cn when none is set.
                dbRs = M_G_DB.SqlDS(Me.SQL, If(Me.conn, M_L_VAR.cn))
                ' Unlike the Source branch, there is no null check on the result; any exception
                ' raised here ends up in the Catch below.
                If dbRs.Tables.Item(0).Rows.Count > 0 Then
                    Me.txtText.AutoCompleteMode = AutoCompleteMode.SuggestAppend
                    Me.txtText.AutoCompleteSource = AutoCompleteSource.CustomSource
                    ReDim s(0 To dbRs.Tables.Item(0).Rows.Count - 1)
                    For Each r In dbRs.Tables.Item(0).Rows
                        s(n) = CStr(r.Item(0))
                        n = n + 1
                    Next
                    txtText.AutoCompleteCustomSource.AddRange(s)
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
