''' <summary>
''' Shows a lookup dialog that lists code and name pairs from one of four textile tables, picked by
''' the GCHK argument and filtered by the text in objSearch and by the parent codes passed in. The
''' constructor stores the selector and parent codes and registers the form on the pipe.
''' DATA_SEARCH01 fills vS1 with CODE in column 0 and NAME in column 1. Clicking btnBR1 returns the
''' chosen row through Pipe.RetValue and Pipe.RetKey, and pressing Enter or double-clicking a data
''' row does the same.
''' </summary>
Public Class H_FABRIC_KNIT
#Region "변수변환"
    Private Dsu01 As Integer
    Private a_FABRIC() As Calvenex.T_FABRIC.T_FABRIC_AREA

    Private wGCHK As String
    Private OPEN As String

    Private wMK_TEXTILE_GROUP As String
    Private wMK_FORMATION As String
    Private wMK_TEXTILE_FORMATION As String
#End Region


#Region "PROPERTY"

#End Region
#Region "FUNCTION/PROCEDURE"
    Public Sub New(ByRef Value As C_Pipe, ByVal GCHK As String, _
                  Optional ByVal OPENCHK As String = "", _
                  Optional ByVal MK_TEXTILE_GROUP As String = "", _
                  Optional ByVal MK_FORMATION As String = "", _
                  Optional ByVal MK_TEXTILE_FORMATION As String = "")

        InitializeComponent()

        ' Parent codes are stored only when non-empty. Otherwise the fields stay Nothing, which
        ' SqlText turns into an empty string in the WHERE clause.
        If MK_TEXTILE_GROUP <> "" Then wMK_TEXTILE_GROUP = MK_TEXTILE_GROUP
        If MK_FORMATION <> "" Then wMK_FORMATION = MK_FORMATION
        If MK_TEXTILE_FORMATION <> "" Then wMK_TEXTILE_FORMATION = MK_TEXTILE_FORMATION

        wGCHK = GCHK
        OPEN = OPENCHK
        Pipe = Value
        ' Registers this form as the pipe's response so the result fields set in btnBR1_Click
        ' belong to this dialog.
        Pipe.Response = Me
    End Sub
    Private Sub B_HELP2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        M_SPREAD.SPR_SET(vS1, 0, 0, 1, FarPoint.Win.Spread.OperationMode.RowMode, True, True, False, False)
        Me.Text = My.rs.Name.rsH_Fabric & "[H_FABRIC_KNIT]"
        MenuEnabled = False
        Me.MultiSelect = False

        W1_Head = 2
        ' The first search runs on load only when the caller passed a non-empty OPENCHK. Otherwise
        ' OPEN becomes "1" and the grid stays empty.
        If OPEN = "" Then
            OPEN = "1"
            Exit Sub
        End If

        DATA_SEARCH01(W1_Head)

    End Sub
    Public Overridable Sub btnBR1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBR1.Click
        Dim IpRow As Integer = vS1.ActiveSheet.ActiveRowIndex
        Dim K As Integer
        Dim X As Integer

        If Me.MultiSelect = True Then
            Dim sNo As String = ""
            Dim sNo2 As String = ""

            ' In multi-select mode, each row whose column 0 is "1" and whose column 1 is non-empty
            ' adds "[col1]col2;" to the value. For example, "A01" and "Cotton" give
            ' "[A01]Cotton;".
            For K = 0 To vS1.ActiveSheet.RowCount - 1
                If getData(vS1, 0, K) = "1" And getData(vS1, 1, K) <> "" Then
                    sNo = sNo & "[" & getData(vS1, 1, K) & "]" & getData(vS1, 2, K) & ";"
                    sNo2 = sNo2 & getData(vS1, 0, K) & ";"
                    X += 1
                End If
            Next

            Pipe.RetValue = sNo
            Pipe.RetKey = sNo2
            Me.Close()
        Else
            ' With a single selection, CODE "T01" and NAME "Jersey" give RetValue "[T01] Jersey"
            ' and RetKey "T01". The form closes only if the code cell is non-empty.
            If getData(vS1, 0, IpRow) <> "" Then
                Pipe.RetValue = "[" & Trim(getData(vS1, 0, IpRow)) & "] " & Trim(getData(vS1, 1, IpRow))
                Pipe.RetKey = Trim(getData(vS1, 0, IpRow))
                Me.Close()
            End If
        End If
    End Sub
    Private Sub vS_CellDoubleClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles vS1.CellDoubleClick

        If MultiSelect = True Then

            If sender.Equals(vS1) Then
                ' Row -1 is the column header, so a header double-click re-runs the search instead
                ' of picking a row.
                If e.Row = -1 Then
                    If e.Column = 1 Then W1_Head = 1
                    If e.Column = 2 Then W1_Head = 2
                    DATA_SEARCH01(W1_Head)
                    vS1.Focus()
                    Exit Sub
                End If
                ' Toggles the check value in column 0 between 1 and 0 for the active row.
                If getData(vS1, 0, vS1.ActiveSheet.ActiveRow.Index) = 1 Then
                    setData(vS1, 0, vS1.ActiveSheet.ActiveRow.Index, 0, "", False)
                Else
                    setData(vS1, 0, vS1.ActiveSheet.ActiveRow.Index, 1, "", False)
                End If
            End If
        Else

            If sender.Equals(vS1) Then
                ' A double-click on a data row confirms it the same way as the button.
                If e.Row <> -1 Then
                    btnBR1.PerformClick()
                    Exit Sub
                End If
                If e.Column = 2 Then
                    W1_Head = 1
                Else
                    W1_Head = 2
                End If
                DATA_SEARCH01(W1_Head)
                vS1.Focus()
            End If
        End If
    End Sub
    Private Sub vS_KeyDown(sender As Object, e As KeyEventArgs) Handles objSearch.KeyDown, vS1.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                btnBR1.PerformClick()
        End Select
    End Sub
    ''' <summary>
    ''' Doubles single quotes so the value stays inside its SQL string literal, turning O'Neil into
    ''' O''Neil. Nothing becomes an empty string.
    ''' </summary>
    Private Function SqlText(ByVal Value As String) As String
        If Value Is Nothing Then Return ""
        Return Value.Replace("'", "''")
    End Function
    Public Overrides Function DATA_SEARCH01(ByVal Head_No As Integer) As Boolean
        Try
            Dim K, mRow As Integer
            Dim DR1 As DataRow

            mRow = vS1.ActiveSheet.ActiveRowIndex

            K = 0
            ' The grid is cleared and the confirm button disabled. The button is enabled again
            ' only after a non-empty result is loaded.
            SPR_CLEAR(vS1, 0, 1, 1)
            btnBR1.Enabled = False
            ' Each deeper level is filtered by the codes of the levels above it, from textile
            ' group to formation to textile formation to info.
            If wGCHK = "MK_TEXTILE_GROUP" Then
                SQL = "SELECT A.TG_CODE CODE, A.TG_NAME NAME FROM JWDB_VIET.DBO.MK_TEXTILE_GROUP A" & vbCrLf
                SQL &= "WHERE TG_NAME LIKE '%" & SqlText(objSearch.Data) & "%'"
            ElseIf wGCHK = "MK_FORMATION" Then
                SQL = "SELECT A.TF_CODE CODE, A.TF_NAME NAME FROM JWDB_VIET.DBO.MK_FORMATION A" & vbCrLf
                SQL &= "WHERE TG_CODE = '" & SqlText(wMK_TEXTILE_GROUP) & "' AND TF_NAME LIKE '%" & SqlText(objSearch.Data) & "%'"
            ElseIf wGCHK = "MK_TEXTILE_FORMATION" Then
                SQL = "SELECT A.TFS_CODE CODE, A.TFS_NAME NAME FROM JWDB_VIET.DBO.MK_TEXTILE_FORMATION A" & vbCrLf
                SQL &= "WHERE TG_CODE = '" & SqlText(wMK_TEXTILE_GROUP) & "' AND TF_CODE = '" & SqlText(wMK_FORMATION) & "' AND TFS_NAME LIKE '%" & SqlText(objSearch.Data) & "%'"
            ElseIf wGCHK = "MK_TEXTILE_INFO" Then
                ' Every info row gets the fixed code '000000', with YARN_GUBUN used as its name.
                SQL = "SELECT '000000' CODE, A.YARN_GUBUN NAME FROM JWDB_VIET.DBO.MK_TEXTILE_INFO A" & vbCrLf
                SQL &= "WHERE TG_CODE ='" & SqlText(wMK_TEXTILE_GROUP) & "' AND TF_CODE ='" & SqlText(wMK_FORMATION) & "' AND TFS_CODE ='" & SqlText(wMK_TEXTILE_FORMATION) & "' AND YARN_GUBUN LIKE '%" & SqlText(objSearch.Data) & "%'"
            End If
            DS01 = M_G_DB.SqlDS(SQL, cn)
            ' When nothing matches, a message is shown and the function returns its default False
            ' without reaching the fill.
            If 0 = DS01.Tables(0).Rows.Count Then
                vS1.Visible = True
                MsgBoxEx("[조건]을 만족하는 [자료]가 없습니다.", 0, Nothing, Nothing, Nothing, "", "", "")
            Else
                Dsu01 = DS01.Tables(0).Rows.Count
                ' A progress bar is set up only for more than 10000 rows.
                If Dsu01 > 10000 Then
                    PRG_SET(prg, Me, Dsu01)
                End If
                ' The grid is sized to the row count and hidden while it is filled row by row.
                SPR_CLEAR(vS1, 0, Dsu01, Dsu01)
                vS1.Visible = False
                K = 0
                For Each DR1 In DS01.Tables(0).Rows
                    PRG_VALUE(prg, K + 1)
                    setData(vS1, 0, K, DR1("CODE"), "", False)
                    setData(vS1, 1, K, DR1("NAME"), "", False)
                    K = K + 1
                Next
                SPR_END(vS1)
                btnBR1.Enabled = True
                Return True
            End If
        Catch ex As Exception
            ' Any exception is logged and reported as False.
            MsgLogBox(ex)
            Return False
        End Try

    End Function
#End Region

End Class
