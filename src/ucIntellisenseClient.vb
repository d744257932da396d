' Provides a lookup box that shows, as the user types, rows from one of three SQL tables whose
' name contains the typed text, in a drop-down list under the text box. TextChanged calls
' SearchText when searching is enabled, and SearchText fills the list and opens it. Choosing an
' entry splits it into name and code: the name goes into the text box and the code is stored as
' the tooltip title. An empty tooltip title therefore means no code has been chosen.
' SearchListVisible opens and closes the list by resizing the whole control, and no search returns
' rows until Connection has been set.
Imports System.ComponentModel
Imports System.Data.SqlClient

Public Class ucIntellisenseClient
    Public Event KeyEnter()

    Private Const TOP_MARGIN As Integer = 1 '윗 측 여백'
    Private Const TOP_POSITION As Integer = 20 '상단위치'

    '코드자숫
    Private _codeLength As Integer = 0

    ''' <summary>
    ''' While this is Nothing, SearchText builds its query but never runs it.
    ''' </summary>
    Private _connection As SqlConnection = Nothing
    ''' <summary>
    ''' Decides whether the next TextChanged queries the database. TextChanged always sets it back
    ''' to True, so setting it False skips only one change, as the list click does before writing
    ''' the chosen name.
    ''' </summary>
    Private _search As Boolean = False
    ''' <summary>
    ''' When True, leaving the control keeps typed text even if no code was chosen.
    ''' </summary>
    Private _clearTitle As Boolean = False

    ''' <summary>
    ''' Chooses which table SearchText queries and how many trailing characters form the code.
    ''' </summary>
    Private _selectType As SelectType = SelectType.Client



    Private Enum TableField
        CODE
        FullName
    End Enum
    Public Enum SelectType
        Client
        YARN
        Fabric
    End Enum

    Sub New()
        InitializeComponent()


    End Sub


    <DefaultValue(SelectType.Client), Description("코드값 검색 테일블 종")> _
    Public Property SearthTable() As SelectType
        Get
            Return _selectType
        End Get
        Set(ByVal value As SelectType)
            _selectType = value
        End Set
    End Property


    <DefaultValue(False), Description("검색 유무 속성")> _
    Public Property [Search]() As Boolean
        Get
            Return _search
        End Get
        Set(ByVal value As Boolean)
            _search = value
        End Set
    End Property

    <Browsable(True), DefaultValue(""), Description("입력 텍스트 박스 텍스트 속성")> _
    Public Overrides Property Text() As String
        Get
            Return txtCodeName.Text
        End Get
        Set(ByVal value As String)
            txtCodeName.Text = value
        End Set
    End Property

    <DefaultValue(False), Description("명칭 입력 값 유지 유무")> _
    Public Property ClearTitle() As Boolean
        Get
            Return _clearTitle
        End Get
        Set(ByVal value As Boolean)
            _clearTitle = value
        End Set
    End Property


    <Browsable(True), DefaultValue(""), Description("입력 텍스트 박스 풍선도움말 속성")> _
    Public Property ToolTipTitle() As String
        Get
            Return Me.ttpCode.ToolTipTitle
        End Get
        Set(ByVal value As String)
            Me.ttpCode.ToolTipTitle = value
        End Set
    End Property

    Public WriteOnly Property Connection() As SqlConnection
        Set(ByVal value As SqlConnection)
            _connection = value
        End Set
    End Property


#Region " 사용자 정의 이벤트 처리 "

    ''' <summary>
    ''' Starts collapsed to the text-box height with the list hidden.
    ''' </summary>
    Private Sub ucIntellisenseClient_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.HandleCreated
        ttpCode.SetToolTip(txtCodeName, "거래처코드")
        lstSearchList.Top = TOP_POSITION
        Me.Height = 21
        lstSearchList.Visible = False
    End Sub

    ''' <summary>
    ''' The text box and the list always take the control's full width.
    ''' </summary>
    Private Sub ucIntellisenseClient_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        Dim width As Integer = 0
        width = Me.Width
        txtCodeName.Width = width
        lstSearchList.Width = width

    End Sub

    Private Sub ucIntellisenseClient_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Leave
        ' Focus has left the whole control, so an open list is closed and text without a code is
        ' discarded unless ClearTitle is set.
        If Me.lstSearchList.Visible Then
            SearchListVisible(False)
            If ttpCode.ToolTipTitle = "" And _clearTitle = False Then txtCodeName.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Each entry is name, 300 spaces, then code. With _codeLength 6, "ABC Co" + spaces + "C00012"
    ''' gives Right = "C00012", and Mid up to length−6, trimmed, gives "ABC Co".
    ''' </summary>
    Private Sub lstSearchList_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSearchList.Click
        Dim Search_Text As String = ""
        Dim Search_TextCode As String = ""

        ' A click that selects no item changes nothing.
        If lstSearchList.SelectedItem Is Nothing Then Exit Sub

        Search_Text = lstSearchList.SelectedItem.ToString
        Search_TextCode = Microsoft.VisualBasic.Right(Search_Text, _codeLength)
        Search_Text = Microsoft.VisualBasic.Mid(Search_Text, 1, Search_Text.Length - _codeLength).Trim

        ' Keeps the text assignment below from starting a new search.
        _search = False
        txtCodeName.Text = Search_Text
        ttpCode.ToolTipTitle = Search_TextCode
        SearchListVisible(False)

    End Sub

    Private Sub lstSearchList_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSearchList.GotFocus
        Me.txtCodeName.BackColor = M_CTR.cGotFocusColor
    End Sub


    Private Sub txtCodeName_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodeName.GotFocus
        Me.txtCodeName.BackColor = M_CTR.cGotFocusColor
    End Sub

    ''' <summary>
    ''' If the list is open, focus is usually moving into it through Tab or Down, so the text is
    ''' kept. With ClearTitle set, the list is closed instead.
    ''' </summary>
    Private Sub txtCodeName_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodeName.LostFocus
        txtCodeName.BackColor = M_CTR.cLostFocusColor

        If Me.lstSearchList.Visible = False Then

            SearchListVisible(False)

            If ttpCode.ToolTipTitle = "" And _clearTitle = False Then txtCodeName.Text = ""

        Else

            If _clearTitle Then

                SearchListVisible(False)
            End If

        End If

    End Sub


    ''' <summary>
    ''' Any edit empties the list. Empty text or a disabled search also clears the stored code, so
    ''' edited text never keeps an old code.
    ''' </summary>
    Private Sub txtCodeName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodeName.TextChanged
        Dim Search_Text As String = ""

        Search_Text = txtCodeName.Text.Trim
        lstSearchList.Items.Clear()

        If Search_Text <> "" And _search Then
            Call SearchText(Search_Text)
        Else
            ttpCode.ToolTipTitle = ""
            SearchListVisible(False)
        End If

        _search = True

    End Sub

    ''' <summary>
    ''' Enter raises KeyEnter for the host. Tab or Down moves into the list only while the list is
    ''' open.
    ''' </summary>
    Private Sub txtCodeName_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCodeName.KeyUp

        Select Case e.KeyCode

            Case Keys.Enter
                RaiseEvent KeyEnter()
                GoTo ExitRtn

            Case Keys.Tab, Keys.Down
                If lstSearchList.Visible Then
                    lstSearchList.Focus()
                    Exit Sub
                End If
        End Select

ExitRtn:

    End Sub

    Private Sub lstSearchList_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lstSearchList.KeyUp

        Select Case e.KeyCode

            Case Keys.Enter
                ' Enter in the list selects the item the same way a click does. The event args are
                ' Nothing because the click handler does not read them.
                lstSearchList_Click(sender, Nothing)

        End Select
    End Sub

#End Region
    Private Sub SearchListVisible(ByVal flag As Boolean)
        'List 창의 보이는 부분을 조절
        Dim h_text As Integer

        lstSearchList.Visible = flag

        h_text = Me.txtCodeName.Height
        ' The list overlaps the text box by one pixel. For example, with a text height of 21 and a
        ' list height of 100, Top is 20 and the control is 121 tall. When closed, the control is
        ' 22 tall.
        If flag Then
            lstSearchList.Top = h_text - 1
            Me.Height = h_text + lstSearchList.Height
        Else
            Me.Height = h_text + 1
        End If

    End Sub

    Private Sub SearchText(ByVal strCondition As String)
        Dim sqlString As String = ""
        Dim sdaTableAdapter As New SqlDataAdapter
        Dim dsTable As New DataSet

        Dim dtrTable As DataRow

        Try
            Select Case _selectType

                Case SelectType.Client
                    ' lstSearchList_Click uses this length to split the code off each entry, so it
                    ' must equal the code width of the chosen table. All three cases use 6.
                    _codeLength = 6

                    sqlString = "SELECT GCODE, GNAME"
                    sqlString = sqlString & " FROM T_CUSTOMER WITH (NOLOCK)"
                    sqlString = sqlString & " WHERE   GNAME LIKE '%' + @Condition + '%'"
                    sqlString = sqlString & " ORDER BY GNAME"
                Case SelectType.Fabric
                    _codeLength = 6

                    sqlString = "SELECT fCODE, FNAME"
                    sqlString = sqlString & " FROM T_FABRIC WITH (NOLOCK)"
                    sqlString = sqlString & " WHERE   FNAME LIKE '%' + @Condition + '%'"
                    sqlString = sqlString & " ORDER BY FNAME"
                Case SelectType.YARN
                    _codeLength = 6

                    sqlString = "SELECT YCODE, YNAME"
                    sqlString = sqlString & " FROM T_YARN WITH (NOLOCK)"
                    sqlString = sqlString & " WHERE   YNAME LIKE '%' + @Condition + '%'"
                    sqlString = sqlString & " ORDER BY YNAME"
            End Select

            ' With no connection, the list keeps the empty item set that TextChanged left in it.
            If Not (_connection Is Nothing) Then
                sdaTableAdapter.SelectCommand = New SqlCommand(sqlString, _connection)
                ' The text is passed as a parameter, and the SQL wraps it in % wildcards, so names
                ' containing it anywhere match.
                sdaTableAdapter.SelectCommand.Parameters.AddWithValue("@Condition", strCondition)
                sdaTableAdapter.Fill(dsTable, "client")

                If dsTable.Tables(0).Rows.Count > 0 Then

                    lstSearchList.BeginUpdate()

                    For Each dtrTable In dsTable.Tables(0).Rows
                        ' The entry is the name (column 1), then padding, then the code (column
                        ' 0), which is the layout lstSearchList_Click splits.
                        lstSearchList.Items.Add(dtrTable(1).ToString & Microsoft.VisualBasic.Space(300) & dtrTable(0).ToString)
                    Next

                    lstSearchList.EndUpdate()
                    SearchListVisible(True)
                Else
                    ' No matches clears any chosen code and closes the list.
                    ttpCode.ToolTipTitle = ""
                    SearchListVisible(False)
                End If

            End If

        Catch ex As Exception
            ' Errors are shown in a message box and not rethrown. The adapter and DataSet are
            ' still disposed in Finally.
            M_CTR.MsgBoxEx(ex.Message, 0, "데이터 검색", Nothing, Nothing, "", "", "")
        Finally
            sdaTableAdapter.Dispose()
            sdaTableAdapter = Nothing

            dsTable.Dispose()
            dsTable = Nothing
        End Try

    End Sub

End Class
