''' <summary>
''' Shared control helpers: the message boxes every screen shows, Tab on Enter for the input
''' controls, the shared text cell types, and the colours of focus, grid and report total rows.
''' </summary>
Module M_CTR

    ''' <summary>
    ''' Message box styles. The values are those of MsgBoxStyle, so MsgBoxStyle values and plain
    ''' numbers can be passed in their place.
    ''' </summary>
    Public Enum _MSG_STYLE
        Normal = 0
        OkOnly = 0
        msgOkOnly = 0
        vbOKOnly = 0
        aOKOnly = 0
        OKCancel = 1
        YesNo = 4
        Critical = 16
        Exclamation = 48
        vbExclamation = 48
    End Enum

    ''' <summary>
    ''' The button that closed the box. The values are those of MsgBoxResult.
    ''' </summary>
    Public Enum _MSG_RESULT
        OK = 1
        Cancel = 2
        Yes = 6
        No = 7
    End Enum

    '----------------------
    '색상
    Public ReadOnly cGotFocusColor As Color = Color.FromArgb(255, 255, 192)     ' 입력중
    Public ReadOnly cLostFocusColor As Color = Color.White
    Public ReadOnly cForeColor As Color = Color.Black
    Public ReadOnly cEnabledColor As Color = Color.White
    Public ReadOnly cDisabledColor As Color = SystemColors.Control

    Public ReadOnly cRelation1HeaderColor As Color = Color.LightSteelBlue
    Public ReadOnly cRelation2HeaderColor As Color = Color.MediumAquamarine
    Public ReadOnly cSprGreyAreaBackColor As Color = Color.White
    Public ReadOnly cSprSelectionBackColor As Color = Color.LightSkyBlue
    Public Const cSprRowHeight As Integer = 18

    ' 소계, 합계, 총계 행의 배경색
    Public ReadOnly cTTOT As Color = Color.FromArgb(255, 242, 204)
    Public ReadOnly cRPTETOT1 As Color = Color.FromArgb(255, 255, 204)
    Public ReadOnly cRPTETOT2 As Color = Color.FromArgb(204, 255, 204)
    Public ReadOnly cRPTETOT3 As Color = Color.FromArgb(204, 236, 255)
    Public ReadOnly cRPTETOT4 As Color = Color.FromArgb(255, 228, 196)
    Public ReadOnly cRPTETOT6 As Color = Color.FromArgb(230, 230, 250)

    Public ReadOnly cRPTETOT1_TMS As Color = Color.FromArgb(255, 255, 204)
    Public ReadOnly cRPTETOT2_TMS As Color = Color.FromArgb(204, 255, 204)
    Public ReadOnly cRPTETOT3_TMS As Color = Color.FromArgb(204, 236, 255)
    Public ReadOnly cRPTETOT6_TMS As Color = Color.FromArgb(230, 230, 250)
    Public ReadOnly cRPTETOT7_TMS As Color = Color.FromArgb(255, 204, 153)
    Public ReadOnly cRPTETOT8_TMS As Color = Color.FromArgb(255, 235, 205)
    Public ReadOnly cRPTETOT9_TMS As Color = Color.FromArgb(242, 242, 242)
    Public ReadOnly cRPTETOT10_TMS As Color = Color.FromArgb(221, 235, 247)
    Public ReadOnly cRPTETOT13_TMS As Color = Color.FromArgb(252, 228, 214)
    Public ReadOnly cRPTETOT14_TMS As Color = Color.FromArgb(226, 239, 218)
    Public ReadOnly cRPTETOT15_TMS As Color = Color.FromArgb(255, 230, 153)

    '----------------------
    '공용 셀타입
    Public TextCellType1 As New FarPoint.Win.Spread.CellType.TextCellType
    Public TextCellType2 As New FarPoint.Win.Spread.CellType.TextCellType
    Public TextCellType3 As New FarPoint.Win.Spread.CellType.TextCellType

    ''' <summary>
    ''' Shows Prompt in a message box and returns the button pressed. With FocusControl and
    ''' ErrProvider, the prompt is also set as the control's error; with ErrProvider alone, the
    ''' provider's errors are cleared. FocusControl gets the focus once the box is closed.
    ''' Log1 to Log3 are accepted and not shown.
    ''' </summary>
    Public Function MsgBoxEx(ByVal Prompt As String,
                             Optional ByVal Style As _MSG_STYLE = _MSG_STYLE.OkOnly,
                             Optional ByVal Title As String = Nothing,
                             Optional ByVal FocusControl As Control = Nothing,
                             Optional ByVal ErrProvider As ErrorProvider = Nothing,
                             Optional ByVal Log1 As String = "",
                             Optional ByVal Log2 As String = "",
                             Optional ByVal Log3 As String = "") As _MSG_RESULT

        If ErrProvider IsNot Nothing Then
            If FocusControl IsNot Nothing Then
                ErrProvider.SetError(FocusControl, Prompt)
            Else
                ErrProvider.Clear()
            End If
        End If

        Dim r As MsgBoxResult = MsgBox(Prompt, CType(Style, MsgBoxStyle), Title)

        If FocusControl IsNot Nothing AndAlso FocusControl.CanFocus Then FocusControl.Focus()

        Return CType(r, _MSG_RESULT)
    End Function

    ''' <summary>
    ''' Shows the exception's message under the name of the method that raised it, and writes the
    ''' whole exception to the trace.
    ''' </summary>
    Public Sub MsgLogBox(ByVal ex As Exception)
        Dim sTitle As String = ""
        If ex.TargetSite IsNot Nothing Then sTitle = ex.TargetSite.Name
        Trace.WriteLine(Now.ToString("yyyy-MM-dd HH:mm:ss") & " " & ex.ToString())
        MsgBox(ex.Message, MsgBoxStyle.Critical, sTitle)
    End Sub

    ''' <summary>
    ''' Enter moves the focus to the next control in tab order on the active window, as Tab would.
    ''' Other keys do nothing.
    ''' </summary>
    Public Sub SendTab(ByVal KeyCode As Keys)
        If KeyCode <> Keys.Enter Then Exit Sub

        ' The window that holds the focus; an MDI parent only when none of its children does.
        Dim frm As Form = Nothing
        For Each f As Form In Application.OpenForms
            If f.ContainsFocus AndAlso (frm Is Nothing OrElse frm.IsMdiContainer) Then frm = f
        Next
        If frm Is Nothing Then frm = Form.ActiveForm
        If frm Is Nothing Then Exit Sub
        If frm.IsMdiContainer AndAlso frm.ActiveMdiChild IsNot Nothing Then frm = frm.ActiveMdiChild

        frm.SelectNextControl(frm.ActiveControl, True, True, True, True)
    End Sub

End Module
