''' <summary>
''' Screen helpers: opening the MDI windows, the report toolbar (tsbMain1 to tsbMain5, F5 to F9),
''' the progress window, clearing and enabling the input controls of a panel, the entry dialogs'
''' buttons and the required-input check.
''' </summary>
Module M_L_CTRL

    ' The title each open MDI window was opened under; the window may change its Text later.
    Private m_FormTitle As New Dictionary(Of Form, String)

    '////////////////////////////////////////////////////////////////////////////////////
    '화면 표시
    '////////////////////////////////////////////////////////////////////////////////////
    ''' <summary>
    ''' Shows Child as an MDI window of Parent under Title, maximized when Maximize is set. A
    ''' window of the same type already open under the same title is brought to the front
    ''' instead; the new Child is then disposed and Child refers to the open one.
    ''' </summary>
    Public Sub FRM_SHOW(ByVal Parent As Form, ByRef Child As Form, ByVal Title As String, ByVal Maximize As Boolean)
        Try
            For Each frm As Form In Parent.MdiChildren
                If frm.GetType() Is Child.GetType() AndAlso m_FormTitle.ContainsKey(frm) AndAlso m_FormTitle(frm) = Title Then
                    If frm.WindowState = FormWindowState.Minimized Then frm.WindowState = FormWindowState.Normal
                    frm.Activate()
                    If Not frm Is Child Then Child.Dispose()
                    Child = frm
                    Exit Sub
                End If
            Next

            Child.MdiParent = Parent
            Child.Text = Title
            m_FormTitle(Child) = Title
            AddHandler Child.FormClosed, AddressOf FRM_CLOSED
            Child.Show()     ' Load before Activated: Mono activates a child maximized before Show ahead of its Load
            If Maximize Then Child.WindowState = FormWindowState.Maximized
            Child.Activate()
        Catch ex As Exception
            MsgLogBox(ex)
        End Try
    End Sub

    Private Sub FRM_CLOSED(ByVal sender As Object, ByVal e As FormClosedEventArgs)
        m_FormTitle.Remove(CType(sender, Form))
    End Sub

    ''' <summary>
    ''' Common setup of a screen at load: the form sees its keys before the focused control
    ''' (the F5 to F9, Ctrl and Alt shortcuts of the base forms).
    ''' </summary>
    Public Sub FRM_SET(ByVal frm As Form)
        frm.KeyPreview = True
    End Sub

    '////////////////////////////////////////////////////////////////////////////////////
    '툴바 : tsbMain1 ~ tsbMain5
    '////////////////////////////////////////////////////////////////////////////////////
    ''' <summary>
    ''' Sets the five main buttons. Each argument is an array of five values, one per button, or a
    ''' single value for all five; Nothing leaves that property as it is.
    ''' </summary>
    Public Sub TLS_SET(ByVal tls As ToolStrip, Optional ByVal Visible As Object = Nothing,
                       Optional ByVal Enabled As Object = Nothing, Optional ByVal Text As String() = Nothing)
        For i As Integer = 0 To 4
            Dim btn As ToolStripItem = tls.Items("tsbMain" & (i + 1))
            If btn Is Nothing Then Continue For
            Dim v As Object = TLS_VALUE(Visible, i)
            Dim e As Object = TLS_VALUE(Enabled, i)
            If v IsNot Nothing Then btn.Visible = CBool(v)
            If e IsNot Nothing Then btn.Enabled = CBool(e)
            If Text IsNot Nothing AndAlso i <= UBound(Text) AndAlso Text(i) IsNot Nothing Then btn.Text = Text(i)
        Next
    End Sub

    ''' <summary>
    ''' Five visible values then five enabled values, one per button; Nothing leaves it as it is.
    ''' </summary>
    Public Sub TLS_SET(ByVal tls As ToolStrip, ByVal V1 As Object, ByVal V2 As Object, ByVal V3 As Object, ByVal V4 As Object, ByVal V5 As Object,
                       ByVal E1 As Object, ByVal E2 As Object, ByVal E3 As Object, ByVal E4 As Object, ByVal E5 As Object)
        TLS_SET(tls, New Object() {V1, V2, V3, V4, V5}, New Object() {E1, E2, E3, E4, E5}, Nothing)
    End Sub

    Private Function TLS_VALUE(ByVal Values As Object, ByVal Index As Integer) As Object
        If Values Is Nothing Then Return Nothing
        If TypeOf Values Is Array Then
            Dim arr As Array = CType(Values, Array)
            If Index > arr.GetUpperBound(0) Then Return Nothing
            Return arr.GetValue(Index)
        End If
        Return Values
    End Function

    '////////////////////////////////////////////////////////////////////////////////////
    '진행 표시
    '////////////////////////////////////////////////////////////////////////////////////
    ''' <summary>
    ''' Shows the progress window over Owner for Max steps, creating it when there is none.
    ''' </summary>
    Public Sub PRG_SET(ByRef prg As E_PRG, ByVal Owner As Form, ByVal Max As Integer)
        Try
            If prg Is Nothing OrElse prg.IsDisposed Then prg = New E_PRG
            prg.Maximum = Max
            prg.Value = 0
            If Not prg.Visible Then
                Dim top As Form = Owner
                If top IsNot Nothing AndAlso top.MdiParent IsNot Nothing Then top = top.MdiParent
                prg.Show(top)
            End If
        Catch ex As Exception
            MsgLogBox(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Moves the progress window to Value; it closes itself at its maximum. Does nothing when no
    ''' progress window was set.
    ''' </summary>
    Public Sub PRG_VALUE(ByRef prg As E_PRG, ByVal Value As Integer)
        If prg Is Nothing Then Exit Sub
        If prg.IsDisposed Then prg = Nothing : Exit Sub
        prg.Value = Value
        If prg.IsDisposed Then prg = Nothing
    End Sub

    '////////////////////////////////////////////////////////////////////////////////////
    '컨트롤 초기화 / 사용여부
    '////////////////////////////////////////////////////////////////////////////////////
    ''' <summary>
    ''' Empties the input controls in Container and in its panels: text boxes and the Text, Mask
    ''' and Numeric select controls. Lists and choices keep their items and selection.
    ''' </summary>
    Public Sub CTR_CLEAR(ByVal Container As Control)
        For Each ctr As Control In Container.Controls
            CTR_CLEAR_ONE(ctr, False)
        Next
    End Sub

    ''' <summary>
    ''' As CTR_CLEAR, but only the controls that are disabled are emptied, so a filter that is
    ''' switched off holds no value.
    ''' </summary>
    Public Sub CTR_CLEAR_BY_ENABLED_VALUE(ByVal Container As Control)
        For Each ctr As Control In Container.Controls
            CTR_CLEAR_ONE(ctr, True)
        Next
    End Sub

    Private Sub CTR_CLEAR_ONE(ByVal ctr As Control, ByVal DisabledOnly As Boolean)
        If DisabledOnly AndAlso ctr.Enabled AndAlso Not CTR_IS_INPUT(ctr) Then
            For Each c As Control In ctr.Controls
                CTR_CLEAR_ONE(c, True)
            Next
            Exit Sub
        End If
        If DisabledOnly AndAlso ctr.Enabled Then Exit Sub

        If TypeOf ctr Is TextSelect Then
            CType(ctr, TextSelect).Code = "" : CType(ctr, TextSelect).Data = ""
        ElseIf TypeOf ctr Is TextSelect2 Then
            CType(ctr, TextSelect2).Code = "" : CType(ctr, TextSelect2).Data = ""
        ElseIf TypeOf ctr Is MaskSelect Then
            CType(ctr, MaskSelect).DataClear()
        ElseIf TypeOf ctr Is NumericSelect Then
            CType(ctr, NumericSelect).DataClear()
        ElseIf TypeOf ctr Is TextBoxBase Then
            ctr.Text = ""
        ElseIf Not TypeOf ctr Is UserControl Then
            For Each c As Control In ctr.Controls
                CTR_CLEAR_ONE(c, False)
            Next
        End If
    End Sub

    Private Function CTR_IS_INPUT(ByVal ctr As Control) As Boolean
        Return TypeOf ctr Is TextSelect OrElse TypeOf ctr Is TextSelect2 OrElse TypeOf ctr Is MaskSelect _
            OrElse TypeOf ctr Is NumericSelect OrElse TypeOf ctr Is TextBoxBase
    End Function

    ''' <summary>
    ''' Enables or disables every control in Container; with Children also the controls inside
    ''' them.
    ''' </summary>
    Public Sub CTR_ENABLE(ByVal Container As Control, ByVal Enabled As Boolean, Optional ByVal Children As Boolean = False)
        For Each ctr As Control In Container.Controls
            ctr.Enabled = Enabled
            If Children AndAlso Not TypeOf ctr Is UserControl AndAlso ctr.HasChildren Then CTR_ENABLE(ctr, Enabled, True)
        Next
    End Sub

    '////////////////////////////////////////////////////////////////////////////////////
    '입력창 버튼
    '////////////////////////////////////////////////////////////////////////////////////
    ''' <summary>
    ''' Titles an entry dialog and labels its buttons for the job: btnBR1 carries out the job, and
    ''' btnBL1 shows "삭제(&amp;D)", the only caption on which it deletes, in update and delete only.
    ''' </summary>
    Public Sub ISUD_SET(ByVal frm As B_ISUD0, ByVal Job As M_L_VAR._JOB, ByVal Title As String)
        frm.Text = Title
        Select Case CInt(Job)
            Case B_ISUD0._JOB.insert : frm.btnBR1.Text = "등록(&S)"
            Case B_ISUD0._JOB.search : frm.btnBR1.Text = "선택(&S)"
            Case B_ISUD0._JOB.update : frm.btnBR1.Text = "수정(&S)"
            Case B_ISUD0._JOB.delete : frm.btnBR1.Text = "삭제(&S)"
            Case B_ISUD0._JOB.print : frm.btnBR1.Text = "인쇄(&S)"
            Case B_ISUD0._JOB.approval : frm.btnBR1.Text = "결재(&S)"
        End Select
        If CInt(Job) = B_ISUD0._JOB.update Or CInt(Job) = B_ISUD0._JOB.delete Then
            frm.btnBL1.Text = "삭제(&D)"
            frm.btnBL1.Visible = True
        Else
            frm.btnBL1.Visible = False
        End If
    End Sub

    '////////////////////////////////////////////////////////////////////////////////////
    '입력 체크
    '////////////////////////////////////////////////////////////////////////////////////
    ''' <summary>
    ''' With Required, an empty control fails: the message names Caption, the error is set on the
    ''' control and the control gets the focus. Otherwise its error is cleared.
    ''' </summary>
    Public Function OBJ_CHK(ByVal Caption As String, ByVal ctr As Control, ByVal err As ErrorProvider, ByVal Required As Boolean) As Boolean
        Dim sValue As String
        If TypeOf ctr Is TextSelect Then
            sValue = CType(ctr, TextSelect).Data
        ElseIf TypeOf ctr Is TextSelect2 Then
            sValue = CType(ctr, TextSelect2).Data
        ElseIf TypeOf ctr Is MaskSelect Then
            sValue = CType(ctr, MaskSelect).Data
        ElseIf TypeOf ctr Is NumericSelect Then
            sValue = CType(ctr, NumericSelect).Data
        Else
            sValue = ctr.Text
        End If

        If Required And Trim(sValue & "") = "" Then
            MsgBoxEx("[" & Caption & "]을(를) 입력하여 주십시오.", _MSG_STYLE.Exclamation, Caption, ctr, err)
            Return False
        End If
        If err IsNot Nothing Then err.SetError(ctr, "")
        Return True
    End Function

    ''' <summary>
    ''' The caption of the context menu item that was clicked.
    ''' </summary>
    Public Function CMS_CHK(ByVal sender As Object) As String
        If TypeOf sender Is ToolStripItem Then Return CType(sender, ToolStripItem).Text
        Return ""
    End Function

    ''' <summary>
    ''' Font size of a report title of TextLen characters: the longer, the smaller.
    ''' </summary>
    Public Function REPORT_HEADER_FONT_SIZE(ByVal TextLen As Integer) As Single
        Select Case TextLen
            Case Is <= 20 : Return 16.0F
            Case Is <= 30 : Return 14.0F
            Case Is <= 40 : Return 12.0F
            Case Is <= 50 : Return 11.0F
            Case Else : Return 10.0F
        End Select
    End Function

End Module
