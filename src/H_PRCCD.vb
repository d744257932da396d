''' <summary>
''' A lookup dialog that lists process codes with their process names joined by hyphens, filtered by
''' the text in objSearch, and hands the chosen code back to the caller through the shared C_Pipe.
''' The constructor stores the pipe and registers the form as its Response, and Load decides whether
''' a search runs at once. Double-clicking a data row, pressing Enter or clicking btnBR1 confirms:
''' the selection is written to Pipe.RetValue and Pipe.RetKey and the form closes. Double-clicking a
''' column header re-runs DATA_SEARCH01.
''' </summary>
Public Class H_PRCCD

#Region " 폼 Load 및 종료문 "
    ''' <summary>
    ''' Dsu01 holds the row count of the most recent non-empty search.
    ''' </summary>
    Private Dsu01 As Integer, a_FABRIC() As T_FABRIC.T_FABRIC_AREA

    Dim wGCHK As String
    Dim OPEN As String
    Dim CODE As String


    ''' <summary>
    ''' When OPENCHK is left empty, Load does not search, so the grid opens blank until the user
    ''' searches.
    ''' </summary>
    Public Sub New(ByRef Value As C_Pipe, ByVal GCHK As String, Optional ByVal OPENCHK As String = "")
        MyBase.New()

        ''This call is required by the Windows Form Designer.
        InitializeComponent()
        ''Add any initialization after the InitializeComponent() call.

        wGCHK = GCHK
        OPEN = OPENCHK
        Pipe = Value
        Pipe.Response = Me


    End Sub

    Private Sub B_HELP2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        M_SPREAD.SPR_SET(vS1, 0, 0, 1, FarPoint.Win.Spread.OperationMode.RowMode, True, True, False, False)

        Me.Text = My.rs.Name.rsH_Fabric & "[H_PRCCD]"
        MenuEnabled = False
        MultiSelect = False
        W1_Head = 2
        ' An empty OPEN is replaced by "1" and no query runs; any passed value triggers an
        ' immediate search with header number 2.
        If OPEN = "" Then
            OPEN = "1"
        Else
            Call DATA_SEARCH01(W1_Head)
        End If


        vS1.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never

    End Sub


    ''' <summary>
    ''' In single-select mode the active row's column 0 (code) and column 1 (name) are trimmed, so
    ''' code "A01" and name "CUT-SEW" give RetValue "[A01] CUT-SEW" and RetKey "A01".
    ''' </summary>
    Public Overridable Sub btnBR1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBR1.Click

        Dim N As Integer = vS1.ActiveSheet.ActiveRowIndex, i As Integer, W1_Long As Integer, DataVal As String = "", DataKey As String = ""

        ' Collects every row whose column 0 is "1" and column 1 is non-empty, appending
        ' "[col1]col2;" to the value and "col0;" to the key.
        If MultiSelect Then
            DataVal = ""
            DataKey = ""
            For i = 0 To vS1.ActiveSheet.RowCount - 1
                If M_SPREAD.getData(vS1, 0, i) = "1" And M_SPREAD.getData(vS1, 1, i) <> "" Then
                    DataVal += "[" & M_SPREAD.getData(vS1, 1, i) & "]" & M_SPREAD.getData(vS1, 2, i) & ";"
                    DataKey += M_SPREAD.getData(vS1, 0, i) & ";"
                    W1_Long += 1
                End If
            Next
            Pipe.RetValue = DataVal
            Pipe.RetKey = DataKey
            Me.Close()
            Exit Sub
        End If


        ' If the active row has no code, nothing is returned and the form stays open.
        If M_SPREAD.getData(vS1, 0, N) <> "" Then
            Pipe.RetValue = "[" & Trim(M_SPREAD.getData(vS1, 0, N)) & "] " & Trim(M_SPREAD.getData(vS1, 1, N))
            Pipe.RetKey = Trim(M_SPREAD.getData(vS1, 0, N))
            Me.Close()
        End If

    End Sub

#End Region

#Region " Method "
    Private Sub vS_CellDoubleClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles vS1.CellDoubleClick

        If MultiSelect Then
            If sender.Equals(vS1) Then
                ' Row -1 is the column header, so this branch re-searches instead of touching
                ' data.
                If e.Row = -1 Then
                    If e.Column = 1 Then
                        W1_Head = 1
                    End If
                    If e.Column = 2 Then
                        W1_Head = 2
                    End If
                    DATA_SEARCH01(W1_Head)
                    vS1.Focus()
                Else
                    ' Flips the column 0 check value between 1 and 0 for the active row.
                    If M_SPREAD.getData(vS1, 0, vS1.ActiveSheet.ActiveRow.Index) = 1 Then
                        M_SPREAD.setData(vS1, 0, vS1.ActiveSheet.ActiveRow.Index, 0, "", False)
                    Else
                        M_SPREAD.setData(vS1, 0, vS1.ActiveSheet.ActiveRow.Index, 1, "", False)
                    End If

                End If
            Else
                Exit Sub
            End If
            Exit Sub
        End If

        If sender.Equals(vS1) Then
            ' A data-row double-click confirms through the same path as the button.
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
        Else
            Exit Sub
        End If


    End Sub

    Private Sub vS_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles vS1.KeyDown, objSearch.KeyDown

        Select Case e.KeyCode

            ' Enter in either the grid or the search box confirms the current row; it does not
            ' start a search.
            Case Keys.Enter
                btnBR1.PerformClick()

        End Select

    End Sub

    Public Overrides Function DATA_SEARCH01(ByVal Head_No As Integer) As Boolean
        Try
            Dim dRow As DataRow

            Dim vSc As Integer = vS1.ActiveSheet.ActiveRowIndex, j As Integer

            ' The grid is cleared and btnBR1 disabled first, so after an empty or failed search
            ' nothing can be confirmed.
            M_SPREAD.SPR_CLEAR(vS1, 0, 1, 1)

            btnBR1.Enabled = False

            ' One result row per process code, with the names of its joined rows concatenated with
            ' '-'.
            SQL = "SELECT K7181_GJCD PRCCD_CODE, STRING_AGG(B.K7171_PROCESS,'-') PRCCD_NAME" & vbCrLf
            SQL += "FROM CALDANOR7181 A" & vbCrLf
            SQL += "LEFT OUTER JOIN CALDANOR7171 B ON A.K7181_DGCD = B.K7171_KCODE AND B.K7171_KSEL = '009'" & vbCrLf
            SQL += "LEFT OUTER JOIN CALDANOR7180 C ON A.K7181_GJCD = C.K7180_GJCD" & vbCrLf
            ' This condition on C drops every code without a CALDANOR7180 row marked '1', despite the
            ' outer join.
            SQL += "WHERE K7180_XCHK = '1' " & vbCrLf
            SQL += "GROUP BY K7181_GJCD" & vbCrLf
            ' Quotes in the search text are doubled, so O'NEIL becomes O''NEIL and stays literal.
            ' An empty search matches every code, and ISNULL lets a code with no names match as
            ' ''.
            SQL += "HAVING ISNULL(STRING_AGG(B.K7171_PROCESS,'-'), '') LIKE '%" & Replace(objSearch.Data, "'", "''") & "%'" & vbCrLf

            DS01 = SqlDS(SQL, cn)


            Select Case DS01.Tables(0).Rows.Count
                ' With zero rows a message is shown and execution falls out of the Try, so the
                ' function returns the Boolean default False.
                Case Is = 0
                    vS1.Visible = True
                    MsgBoxEx("[조건]을 만족하는 [자료]가 없습니다.")
                Case Else
                    Dsu01 = DS01.Tables(0).Rows.Count
                    ' The progress bar is set up only for more than 10000 rows.
                    If Dsu01 > 10000 Then
                        Call PRG_SET(prg, Me, Dsu01)
                    End If

                    M_SPREAD.SPR_CLEAR(vS1, 0, Dsu01, Dsu01)

                    vS1.Visible = False


                    j = 0
                    For Each dRow In DS01.Tables(0).Rows
                        Call PRG_VALUE(prg, j + 1)
                        M_SPREAD.setData(vS1, 0, j, dRow("PRCCD_CODE"), "", False)
                        M_SPREAD.setData(vS1, 1, j, dRow("PRCCD_NAME"), "", False)
                        j += 1
                    Next

                    M_SPREAD.SPR_END(vS1)


                    btnBR1.Enabled = True
                    Return True
            End Select
        Catch ex As Exception
            Call MsgLogBox(ex)
            Return False
        End Try
    End Function


#End Region

#Region " Control Event Blok"


#End Region

End Class
