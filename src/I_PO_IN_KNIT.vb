' A dialog that builds a knit fabric name from four code-picker controls and a free-text field,
' writes it into one cell of a spread the caller passes in, and then closes. The constructor
' stores the target spread, column and row, and fixes the mode to insert. Clicking a picker's
' title button opens a code lookup filtered by the codes already chosen in the earlier pickers, in
' the order group, formation, textile formation, info. The confirm button validates the required
' pickers before composing the name.
Imports FarPoint.Win.Spread.CellType
Imports System.Data.SqlClient
Imports FarPoint.Win.Spread

Public Class I_PO_IN_KNIT
    Inherits B_ISUD0
    Dim wJOB As _JOB
    Dim vS1 As Object
    Dim row As Integer
    Dim col As Integer

    ''' <summary>
    ''' The spread, column and row are kept so that btnBR1_Click can write the composed name back to
    ''' that exact cell.
    ''' </summary>
    Public Sub New(ByRef spr As SpreadP1, setCol As Integer, setRow As Integer)
        Call InitializeComponent()
        vS1 = spr
        col = setCol
        row = setRow

        wJOB = _JOB.insert
    End Sub

    Private Sub I_PO_IN_KNIT_Load(sender As Object, e As EventArgs) Handles Me.Load
        Call FORM_INIT()
        Call DATA_INIT()

        Select Case wJOB
            Case _JOB.insert
            Case _JOB.search

            Case _JOB.update
            Case _JOB.delete
        End Select
    End Sub

    Private Sub FORM_INIT()
        Call M_L_CTRL.ISUD_SET(Me, CType(wJOB, M_L_VAR._JOB), My.rs.Name.rsl_PO_IN & "[I_PO_IN_KNIT]")
    End Sub

    Private Sub DATA_INIT()
        Call M_L_APP.JDATE_SET()
    End Sub

    Private Sub btnBR1_Click(sender As Object, e As EventArgs) Handles btnBR1.Click
        Select Case wJOB
            Case _JOB.insert
            ' Only insert mode goes on to write a value; every other mode returns without doing
            ' anything.
            Case _JOB.search, _JOB.update, _JOB.delete
                Exit Sub
            Case Else
                Exit Sub
        End Select


        If DATA_CHECK() = True Then
            ' Info comes first; textile formation is added with a leading space only if it is
            ' non-blank; then a space, formation, and the etc text with no separator. For example,
            ' "A", "", "B", "C" gives "A BC".
            objFNAME.Data = Trim(MK_TEXTILE_INFO.Data) + IIf(Len(Trim(MK_TEXTILE_FORMATION.Data)) = 0, "", " " + Trim(MK_TEXTILE_FORMATION.Data)) + " " + Trim(MK_FORMATION.Data) + Trim(objETC.Data)
            If objFNAME.Data <> "" Then
                Call setData(vS1, col, row, objFNAME.Data, "", False)
            End If
            ' After validation passes, the form closes even when nothing was written.
            Me.Close()
        End If
    End Sub

    Private Sub OBJbtn_btnTitleClick(sender As Object, e As EventArgs) Handles MK_FORMATION.btnTitleClick, _
        MK_TEXTILE_FORMATION.btnTitleClick, MK_TEXTILE_GROUP.btnTitleClick, MK_TEXTILE_INFO.btnTitleClick
        If sender.Equals(MK_TEXTILE_GROUP.btnTitle) = True Then
            Call M_L_CODE.OBJ_FCODE_KNIT(MK_TEXTILE_GROUP, Windows.Forms.Keys.Enter, "MK_TEXTILE_GROUP", "", "", "")
        End If
        If sender.Equals(MK_FORMATION.btnTitle) = True Then
            Call M_L_CODE.OBJ_FCODE_KNIT(MK_FORMATION, Windows.Forms.Keys.Enter, "MK_FORMATION", MK_TEXTILE_GROUP.Code, "", "")
        End If
        If sender.Equals(MK_TEXTILE_FORMATION.btnTitle) = True Then
            Call M_L_CODE.OBJ_FCODE_KNIT(MK_TEXTILE_FORMATION, Windows.Forms.Keys.Enter, "MK_TEXTILE_FORMATION", MK_TEXTILE_GROUP.Code, MK_FORMATION.Code, "")
        End If
        If sender.Equals(MK_TEXTILE_INFO.btnTitle) = True Then
            Call M_L_CODE.OBJ_FCODE_KNIT(MK_TEXTILE_INFO, Windows.Forms.Keys.Enter, "MK_TEXTILE_INFO", MK_TEXTILE_GROUP.Code, MK_FORMATION.Code, MK_TEXTILE_FORMATION.Code)
        End If
    End Sub

    ''' <summary>
    ''' A failed check leaves the function through Exit Function, so it returns the default False.
    ''' MK_TEXTILE_FORMATION is not checked, so it may be blank. An exception is logged and also
    ''' gives False.
    ''' </summary>
    Private Shadows Function DATA_CHECK() As Boolean
        Try
            If M_L_CTRL.OBJ_CHK("기종분류", MK_TEXTILE_GROUP, errMain, True) = False Then Exit Function
            If M_L_CTRL.OBJ_CHK("조직분류", MK_FORMATION, errMain, True) = False Then Exit Function
            If M_L_CTRL.OBJ_CHK("사종분류", MK_TEXTILE_INFO, errMain, True) = False Then Exit Function

            DATA_CHECK = True

        Catch ex As Exception
            Call M_CTR.MsgLogBox(ex)
            DATA_CHECK = False
        End Try
    End Function

End Class
