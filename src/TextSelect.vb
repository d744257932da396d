' Combines a title button and a text box into one control that holds a code/name pair: Data
' mirrors the text box text, and Code is stored in DATASPACE and the text box Tag. Any change to
' the text resets Code to an empty string, so a caller assigning both must set Data before Code.
' Clicking the button raises btnTitleClick, rebuilds the autocomplete list, then focuses the text
' box. The list comes from the first column of the first table, taken from Source when it is set
' and otherwise from running SQL. Focus handlers recolour the text box through M_CTR and select
' all text only when focus did not come from a mouse click.
Imports System.ComponentModel

Public Class TextSelect
    Private m_Data As DATASPACE = Nothing
    Private m_SendTab As Boolean = True
    ''' <summary>
    ''' Set by MouseDown and read by GotFocus, because a mouse click delivers MouseDown before the
    ''' text box receives focus.
    ''' </summary>
    Private m_Clicked As Boolean = False
    Private m_CellBorderStyle As TableLayoutPanelCellBorderStyle = TableLayoutPanelCellBorderStyle.Single

    Private m_ButtonEnabled As Boolean = False

    Private m_TextBoxEnabled As Boolean = True
    Private m_TextBoxMultiline As Boolean = False
    Private m_TextBoxScrollBars As ScrollBars = ScrollBars.None
    Private m_TextBoxMaxLength As Integer = 32767
    Private m_TextBoxForeColor As Color
    Private m_TextBoxAlign As HorizontalAlignment = HorizontalAlignment.Left
    Private m_TextBoxBorderStyle As BorderStyle = BorderStyle.Fixed3D
    Private m_TextBoxAutoComplete As Boolean = False

    ''' <summary>
    ''' These public fields are the same storage that TextBoxSource, TextBoxConnection and
    ''' TextBoxSQL read and write, so either route sets the autocomplete inputs.
    ''' </summary>
    Public Source As DataSet = Nothing
    Public conn As SqlClient.SqlConnection = Nothing
    Public SQL As String = Nothing

    Public Event btnTitleClick(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Event btnTitleKeyDown As KeyEventHandler
    Public Event txtTextKeyDown As KeyEventHandler
    Public Event txtTextLostFocus(ByVal sender As Object, ByVal e As System.EventArgs)

    Public Sub New()
        InitializeComponent()

        Me.ttpMain.SetToolTip(btnTitle, "검색창을 표시합니다.")

        ' Code is assigned before Data because assigning Data changes the text, and a text change
        ' runs the TextChanged handler, which empties Code.
        Code = ""
        Data = ""
    End Sub

    <Description("자동 완성 쿼리를 지정합니다.")>
    Public Property TextBoxSQL() As String
        Get
            Return SQL
        End Get
        Set(value As String)
            SQL = value
        End Set
    End Property

    <Description("자동 완성 Connection을 지정합니다.")>
    Public Property TextBoxConnection() As SqlClient.SqlConnection
        Get
            Return conn
        End Get
        Set(value As SqlClient.SqlConnection)
            conn = value
        End Set
    End Property

    <Description("자동 완성 Source를 지정합니다.")>
    Public Property TextBoxSource() As DataSet
        Get
            Return Source
        End Get
        Set(value As DataSet)
            Source = value
        End Set
    End Property

    <DefaultValue(False), Description("자동 완성 기능을 사용합니다.")>
    Public Property TextBoxAutoComplete() As Boolean
        Get
            Return m_TextBoxAutoComplete
        End Get
        Set(value As Boolean)
            m_TextBoxAutoComplete = value
        End Set
    End Property

    <DefaultValue(True), Description("[Enter] 시 다음 컨트롤로 이동 여부를 선택합니다.")>
    Public Property UseSendTab() As Boolean
        Get
            Return m_SendTab
        End Get
        Set(ByVal value As Boolean)
            m_SendTab = value
        End Set
    End Property

    <DefaultValue(TableLayoutPanelCellBorderStyle.Single), Description("컨트롤의 [내부스타일]을 지정합니다.")>
    Public Property PanelStyle() As TableLayoutPanelCellBorderStyle
        Get
            Return m_CellBorderStyle
        End Get
        Set(ByVal value As TableLayoutPanelCellBorderStyle)
            m_CellBorderStyle = value
            tlpMain.CellBorderStyle = value
        End Set
    End Property

    <DefaultValue("Title"), Description("검색버튼의 [문자열]을 지정합니다.")>
    Public Property ButtonTitle() As String
        Get
            Return btnTitle.Text
        End Get
        Set(ByVal value As String)
            btnTitle.Text = value
        End Set
    End Property

    <DefaultValue(False), Description("검색버튼의 [사용여부]를 지정합니다.")>
    Public Property ButtonEnabled() As Boolean
        Get
            Return m_ButtonEnabled
        End Get
        Set(ByVal value As Boolean)
            m_ButtonEnabled = value
            btnTitle.Enabled = value
            ' Only the disabled state assigns a colour; enabling the button changes Enabled alone.
            If value = False Then btnTitle.ForeColor = M_CTR.cForeColor
        End Set
    End Property

    <DefaultValue(True), Description("텍스트박스의 [사용여부]를 지정합니다.")>
    Public Property TextEnabled() As Boolean
        Get
            Return m_TextBoxEnabled
        End Get
        Set(ByVal value As Boolean)
            m_TextBoxEnabled = value
            txtText.Enabled = value
            If value = False Then
                ' The background colour is set on every assignment, so enabled and disabled boxes
                ' always get the matching M_CTR colour.
                txtText.BackColor = M_CTR.cDisabledColor
            Else
                txtText.BackColor = M_CTR.cEnabledColor
            End If
        End Set
    End Property

    <DefaultValue(False), Description("텍스트박스의 [다중라인]을 설정합니다.")>
    Public Property TextMultiLine() As Boolean
        Get
            Return m_TextBoxMultiline
        End Get
        Set(ByVal value As Boolean)
            m_TextBoxMultiline = value
            txtText.Multiline = value
        End Set
    End Property

    <DefaultValue(ScrollBars.None), Description("텍스트박스의 [스크롤바]를 설정합니다.")>
    Public Property TextScrollBars() As ScrollBars
        Get
            Return m_TextBoxScrollBars
        End Get
        Set(ByVal value As ScrollBars)
            txtText.ScrollBars = value
            m_TextBoxScrollBars = value
        End Set
    End Property

    <DefaultValue(32767), Description("텍스트박스의 [최대문자수]를 설정합니다.")>
    Public Property TextMaxLength() As Integer
        Get
            Return m_TextBoxMaxLength
        End Get
        Set(ByVal value As Integer)
            txtText.MaxLength = value
            m_TextBoxMaxLength = value
        End Set
    End Property

    <DefaultValue(BorderStyle.Fixed3D), Description("텍스트박스의 [외곽스타일]를 지정합니다.")>
    Public Property TextStyle() As BorderStyle
        Get
            Return m_TextBoxBorderStyle
        End Get
        Set(ByVal value As BorderStyle)
            m_TextBoxBorderStyle = value
            txtText.BorderStyle = value
        End Set
    End Property

    <DefaultValue(HorizontalAlignment.Left), Description("텍스트박스의 [정렬방식]을 지정합니다.")>
    Public Property TextAlign() As HorizontalAlignment
        Get
            Return m_TextBoxAlign
        End Get
        Set(ByVal value As HorizontalAlignment)
            m_TextBoxAlign = value
            txtText.TextAlign = value
        End Set
    End Property

    <DefaultValue(0), Description("텍스트박스의 [전경색]을 지정합니다.")>
    Public Property TextForeColor() As Color
        Get
            Return m_TextBoxForeColor
        End Get
        Set(ByVal value As Color)
            m_TextBoxForeColor = value
            txtText.ForeColor = value
        End Set
    End Property

    <DefaultValue(""), Description("[코드]를 지정합니다.")>
    Public Property Code() As String
        Get
            ' The key is held in m_Data, and the setter also copies it into txtText.Tag, so code
            ' that reads the Tag sees the same value.
            Return m_Data.CODE
        End Get
        Set(ByVal value As String)
            m_Data.CODE = value
            txtText.Tag = value
        End Set
    End Property

    <DefaultValue(""), Description("[데이터]를 지정합니다.")>
    Public Property Data() As String
        Get
            Return m_Data.NAME
        End Get
        Set(ByVal value As String)
            m_Data.NAME = value
            ' Writing the text runs txtText_TextChanged, which clears Code. For example, setting
            ' Data = "Seoul" and then Code = "01" keeps both values, but in the reverse order Code
            ' ends up empty.
            txtText.Text = value
        End Set
    End Property

    Private Sub btnTitle_Click(sender As Object, e As System.EventArgs) Handles btnTitle.Click
        ' The event is raised before the list is rebuilt, so a handler can set Source, SQL or the
        ' connection and have the new values used by SetAutoComplete.
        RaiseEvent btnTitleClick(sender, e)
        SetAutoComplete()

        txtText.Focus()
    End Sub

    Private Sub txtText_MouseDown(sender As Object, e As MouseEventArgs) Handles txtText.MouseDown
        m_Clicked = True
    End Sub

    Private Sub txtText_MouseUp(sender As Object, e As MouseEventArgs) Handles txtText.MouseUp
        m_Clicked = False
    End Sub

    Private Sub txtText_KeyDown(sender As Object, e As KeyEventArgs) Handles txtText.KeyDown
        ' The event is raised first, so subscribers see every key before SendTab runs. SendTab
        ' receives every key code, not only Enter.
        RaiseEvent txtTextKeyDown(sender, e)
        If Me.UseSendTab = True Then
            M_CTR.SendTab(e.KeyCode)
        End If
    End Sub

    Private Sub btnTitle_KeyDown(sender As Object, e As KeyEventArgs) Handles btnTitle.KeyDown
        RaiseEvent btnTitleKeyDown(sender, e)
    End Sub

    Private Sub txtText_TextChanged(sender As Object, e As EventArgs) Handles txtText.TextChanged
        ' Typing breaks the link to any previously chosen code, so Code is reset and only the new
        ' text is kept.
        Me.Data = txtText.Text
        Me.Code = ""
    End Sub

    Private Sub txtText_GotFocus(sender As Object, e As System.EventArgs) Handles txtText.GotFocus
        txtText.BackColor = M_CTR.cGotFocusColor

        ' Focus from the keyboard selects the whole text so it can be overwritten. Focus from a
        ' click leaves the caret where the user clicked, and the flag is cleared so the next
        ' keyboard focus selects the text again.
        If m_Clicked = False Then
            txtText.SelectAll()
        Else
            m_Clicked = False
        End If
    End Sub

    Private Sub txtText_LostFocus(sender As Object, e As System.EventArgs) Handles txtText.LostFocus
        txtText.BackColor = M_CTR.cLostFocusColor

        ' The colour is restored before subscribers run, so a handler that changes the colour is
        ' not overridden.
        RaiseEvent txtTextLostFocus(sender, e)
    End Sub

    Private Sub TextSelect_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' Keeps the inner table layout filling the whole control after every resize.
        tlpMain.Top = 0
        tlpMain.Left = 0
        tlpMain.Width = Me.Width
        tlpMain.Height = Me.Height
    End Sub

    Public Sub SetAutoComplete()
        ' When autocomplete is off, the method returns before clearing the list, so any existing
        ' suggestions stay in place.
        If m_TextBoxAutoComplete = False Then Exit Sub

        Try
            Dim Row As DataRow
            Dim Col_Id As Integer = 0
            Dim Auto() As String = Nothing
            Dim tmp_Ds As DataSet = Nothing

            ' Clearing first stops repeated button clicks from adding the same entries again.
            txtText.AutoCompleteCustomSource.Clear()

            ' A non-Nothing Source always wins, and SQL is run only when Source is Nothing. An
            ' empty first table leaves the list cleared, and the autocomplete mode is not changed.
            If IsNothing(Source) = False Then
                If Source.Tables(0).Rows.Count > 0 Then
                    txtText.AutoCompleteMode = AutoCompleteMode.SuggestAppend
                    txtText.AutoCompleteSource = AutoCompleteSource.CustomSource

                    ' The array holds one slot per row. For example, 3 rows gives ReDim Auto(2),
                    ' and Col_Id fills indices 0, 1 and 2.
                    ReDim Auto(Source.Tables(0).Rows.Count - 1)

                    For Each Row In Source.Tables(0).Rows
                        ' Only the first column is used, and it is converted to String when
                        ' stored.
                        Auto(Col_Id) = Row(0)
                        Col_Id += 1
                    Next

                    txtText.AutoCompleteCustomSource.AddRange(Auto)
                End If
            Else
                ' If(conn, M_L_VAR.cn) uses conn when it is set and otherwise falls back to
                ' M_L_VAR.cn.
                tmp_Ds = M_G_DB.SqlDS(SQL, If(conn, M_L_VAR.cn))

                If tmp_Ds.Tables(0).Rows.Count > 0 Then
                    txtText.AutoCompleteMode = AutoCompleteMode.SuggestAppend
                    txtText.AutoCompleteSource = AutoCompleteSource.CustomSource

                    ReDim Auto(tmp_Ds.Tables(0).Rows.Count - 1)

                    For Each Row In tmp_Ds.Tables(0).Rows
                        Auto(Col_Id) = Row(0)
                        Col_Id += 1
                    Next

                    txtText.AutoCompleteCustomSource.AddRange(Auto)
                End If
            End If
        Catch ex As Exception
            ' Any failure, such as a missing table or a value that cannot be converted, is shown
            ' in a message box instead of being thrown, which leaves the list as it was after
            ' clearing.
            MsgBox(ex.Message)
        End Try

    End Sub

End Class
