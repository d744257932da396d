''' <summary>
''' A fabric lookup dialog: it fills list vS1 from a stored-procedure search and hands the chosen
''' code and label back to the caller through the C_Pipe it received. The search text, a starting
''' letter chosen in vS2, the head number and the wGCHK mode set the search arguments. Picking a row
''' by double-click, Enter or btnBR1 writes Pipe.RetValue and Pipe.RetKey, then closes the form. In
''' multi-select mode, column 0 of vS1 holds a 1/0 tick that double-clicks toggle and btnBR1
''' collects.
''' </summary>
Public Class H_FABRIC
    Private Dsu01 As Integer
    ''' <summary>
    ''' Holds one entry per result row, indexed the same as the vS1 rows, but only for searches
    ''' outside "KNITTING" mode.
    ''' </summary>
    Private a_FABRIC() As T_FABRIC.T_FABRIC_AREA
    Private W_FABRIC As T_FABRIC.T_FABRIC_AREA
    Private wGCHK As String
    Private OPEN As String

    Public Sub New(ByRef Value As C_Pipe, ByVal GCHK As String, Optional ByVal OPENCHK As String = "")
        InitializeComponent()

        ttpMain.SetToolTip(vS2, "선택한 문자로 시작하는 항목을 검색합니다")

        ' wGCHK picks the stored procedure and its fourth argument in DATA_SEARCH01. An empty
        ' OPENCHK makes Load skip the first search.
        wGCHK = GCHK
        OPEN = OPENCHK

        Pipe = Value
        ' Registering the form as the pipe's responder is how the caller reads RetValue and RetKey
        ' after the dialog closes.
        Pipe.Response = Me
    End Sub

    Private Sub B_HELP2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '-----------------------------------------------------------------------------------
        '   그리드 초기화
        '-----------------------------------------------------------------------------------
        M_SPREAD.SPR_SET(vS1, 0, 0, 1, FarPoint.Win.Spread.OperationMode.RowMode, True, True, False, False)
        M_SPREAD.SPR_SET(vS2, 0, 0, 41, FarPoint.Win.Spread.OperationMode.SingleSelect, True, True, False, False)

        '-----------------------------------------------------------------------------------
        '   Loading Message 
        '-----------------------------------------------------------------------------------
        Me.Text = (My.rs.Name.rsH_Fabric + "[H_FABRIC]")
        MenuEnabled = False
        Me.MultiSelect = False
        ' Head 2 is the default search head until a header double-click changes it.
        W1_Head = 2
        ' With no OPENCHK the form opens empty and waits for a search. Otherwise it runs the
        ' search at once with head 2.
        If OPEN = "" Then
            OPEN = "1"
        Else
            DATA_SEARCH01(W1_Head)
        End If
    End Sub

    '-----------------------------------------------------------------------------------
    '   btnBR1_Click : btnBR1 Click 
    '-----------------------------------------------------------------------------------
    Overridable Sub btnBR1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBR1.Click
        Dim I, IROW As Integer

        IROW = vS1.ActiveSheet.ActiveRowIndex

        ' The two modes read different columns. In multi-select mode, column 0 is the tick and
        ' columns 1 and 2 are code and name. In single mode, columns 0 and 1 are code and name.
        If Me.MultiSelect = True Then
            Dim J As Integer
            Dim Data01, Data02 As String
            Data01 = ""
            Data02 = ""
            For I = 0 To vS1.ActiveSheet.RowCount - 1
                If getData(vS1, 0, I) = "1" And getData(vS1, 1, I) <> "" Then
                    ' For example, ticked rows ("100", "Cotton") and ("200", "Jersey") give
                    ' RetValue "[100]Cotton;[200]Jersey;" and RetKey "100;200;".
                    Data01 = Data01 & "[" & getData(vS1, 1, I) & "]" & getData(vS1, 2, I) & ";"
                    Data02 = Data02 & getData(vS1, 1, I) & ";"
                    J = J + 1
                End If
            Next
            Pipe.RetValue = Data01
            Pipe.RetKey = Data02
            Me.Close()
        Else
            ' An empty code cell leaves the dialog open. For code 12 shown as "000012" and name
            ' "Jersey", RetValue is "[000012] Jersey" and RetKey is "000012".
            If getData(vS1, 0, IROW) <> "" Then
                Pipe.RetValue = "[" + Trim(getData(vS1, 0, IROW)) + "] " + Trim(getData(vS1, 1, IROW))
                Pipe.RetKey = Trim(getData(vS1, 0, IROW))
                Me.Close()
            End If
        End If
    End Sub

    '-----------------------------------------------------------------------------------
    '   btnBL1_Click : btnBL1 Click 
    '-----------------------------------------------------------------------------------
    Private Sub btnBL1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click, objSearch.KeyDown
    End Sub

    '-----------------------------------------------------------------------------------
    '   vS_CellDoubleClick : vS CellDoubleClick 
    '-----------------------------------------------------------------------------------
    Private Sub vS_CellDoubleClick(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles vS1.CellDoubleClick
        If Me.MultiSelect = True Then
            If sender.Equals(vS1) Then
                ' On a header double-click, column 1 selects head 1 and column 2 selects head 2.
                ' Any other column keeps the current head, and the search then reruns.
                If e.Row = -1 Then
                    If e.Column = 1 Then W1_Head = 1
                    If e.Column = 2 Then W1_Head = 2
                    DATA_SEARCH01(W1_Head)
                    vS1.Focus()
                Else
                    ' A data-row double-click flips the tick between 1 and 0. btnBR1 collects only
                    ' rows whose tick reads "1".
                    If getData(vS1, 0, vS1.ActiveSheet.ActiveRow.Index) = 1 Then
                        setData(vS1, 0, vS1.ActiveSheet.ActiveRow.Index, 0)
                    Else
                        setData(vS1, 0, vS1.ActiveSheet.ActiveRow.Index, 1)
                    End If
                End If
            End If
        Else
            If sender.Equals(vS1) Then
                ' A data row is picked. A header double-click searches again, using column 1 (the
                ' name) for head 1 and any other column for head 2.
                If e.Row <> -1 Then
                    btnBR1.PerformClick()
                    Exit Sub
                End If
                If e.Column = 1 Then W1_Head = 1 Else W1_Head = 2
                DATA_SEARCH01(W1_Head)
                vS1.Focus()
            End If
        End If
    End Sub

    Private Sub vS_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles vS2.MouseUp
        ' Releasing the mouse on vS2 reruns the search, so choosing a starting letter filters the
        ' list straight away.
        If sender.Equals(vS2) Then DATA_SEARCH01(W1_Head)
    End Sub

    '-----------------------------------------------------------------------------------
    '   vS_KeyDown : vS KeyDown 
    '-----------------------------------------------------------------------------------
    Private Sub vS_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles vS1.KeyDown, objSearch.KeyDown
        Select Case e.KeyCode
            ' Enter in the list or in the search box confirms the selection the same way btnBR1
            ' does.
            Case Keys.Enter : btnBR1.PerformClick()
        End Select
    End Sub

    '-----------------------------------------------------------------------------------
    '   DATA_SEARCH01 : Data Search
    '-----------------------------------------------------------------------------------
    Overrides Function DATA_SEARCH01(ByVal Head_No As Integer) As Boolean
        Try
            Dim Mrow, SROW, I As Integer
            Dim drdata1 As DataRow
            Dim SWORD, EWORD As String

            SWORD = ""
            EWORD = ""
            SROW = vS1.ActiveSheet.ActiveRowIndex
            Mrow = vS2.ActiveSheet.ActiveRowIndex

            I = 0
            M_SPREAD.SPR_CLEAR(vS1, 0, 1, 1)         'Data Clear(Area, R1, C1, R2, C2)
            ' The button stays disabled until rows load. If no rows are found or an exception
            ' occurs, it is left disabled.
            btnBR1.Enabled = False

            ' Fills SWORD and EWORD from the vS2 row. Both stay empty when the row is "ALL", "..",
            ' or "NUM".
            vS2_Check(SWORD, EWORD)
            '-----------------------------------------------------------------------------------
            '   Data 취득 
            '-----------------------------------------------------------------------------------
            If wGCHK = "KNITTING" Then
                ' "KNITTING" mode uses its own procedure. "COVER" mode passes "COVER" as the
                ' fourth argument, and every other mode passes an empty string.
                DS01 = M_G_DB.PrcDS("SP_HLP7111Z_SEARCH_1_KNITTING", cn, objSearch.Data, "", SWORD, EWORD, Head_No)
            ElseIf wGCHK = "COVER" Then
                DS01 = M_G_DB.PrcDS("SP_HLP7111Z_SEARCH_1", cn, objSearch.Data, "COVER", SWORD, EWORD, Head_No)
            Else
                DS01 = M_G_DB.PrcDS("SP_HLP7111Z_SEARCH_1", cn, objSearch.Data, "", SWORD, EWORD, Head_No)
            End If

            If DS01.Tables(0).Rows.Count = 0 Then
                vS1.Visible = True
                MsgBoxEx("[조건]을 만족하는 [자료]가 없습니다.")
                Exit Function
            End If
            Dsu01 = DS01.Tables(0).Rows.Count
            ' A progress bar is set up only for results over 10000 rows. PRG_VALUE is still called
            ' for every row.
            If Dsu01 > 10000 Then PRG_SET(prg, Me, Dsu01)

            M_SPREAD.SPR_CLEAR(vS1, 0, Dsu01, Dsu01)  '변수에 담기 전에 미리 알아야한다.
            ReDim a_FABRIC(Dsu01 - 1)                 '변수에 담기 전에 미리 알아야한다.
            Me.vS1.Visible = False

            I = 0
            For Each drdata1 In DS01.Tables(0).Rows
                PRG_VALUE(prg, I + 1)
                If wGCHK = "KNITTING" Then
                    ' The format "00000#" pads codes to at least six digits, so 12 is shown as
                    ' "000012".
                    setData(vS1, 0, I, drdata1("FCODE"), "00000#")
                    setData(vS1, 1, I, drdata1("FNAME"))
                Else
                    ' MOVE_FABRIC fills D_FABRIC from the data row, and that value is kept in
                    ' a_FABRIC at the same index as the grid row.
                    Call MOVE_FABRIC(drdata1)
                    a_FABRIC(I) = D_FABRIC
                    setData(vS1, 0, I, a_FABRIC(I).FCODE, "00000#")
                    setData(vS1, 1, I, a_FABRIC(I).FNAME)
                End If
                I = I + 1
            Next
            M_SPREAD.SPR_END(vS1)

            btnBR1.Enabled = True
            Return True
        Catch ex As Exception
            MsgLogBox(ex) : Return False
        End Try
    End Function

    ''' <summary>
    ''' Builds a search range from the vS2 row: SWORD is its text, and EWORD is normally the text of
    ''' the next row.
    ''' </summary>
    Function vS2_Check(ByRef SWORD As String, ByRef EWORD As String) As Boolean
        Dim IROW As Integer

        IROW = vS2.ActiveSheet.ActiveRowIndex
        Select Case Trim(getData(vS2, 0, IROW))
            Case "ALL", "..", "NUM"
            Case Else
                SWORD = Trim(getData(vS2, 0, IROW))
                ' There are two exceptions. Row 14 (14 − 2 = 12) uses "A" as its end word, and row
                ' 40 (40 − 2 = 38) has no end word at all.
                Select Case IROW - 2
                    Case 12 : EWORD = "A"
                    Case 38 : EWORD = ""
                    Case Else : EWORD = Trim(getData(vS2, 0, IROW + 1))
                End Select
        End Select
    End Function

    Private Sub vS1_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles vS1.CellClick

    End Sub
End Class
