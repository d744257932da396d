' A lookup dialog that fetches TG names and codes from a stored procedure and returns the chosen
' entry through the C_Pipe object given to the constructor. vS2 is a grid of starting-text
' filters, and vS1 shows the results. Releasing the mouse on vS2 reruns DATA_SEARCH01, which uses
' vS2_Check to turn vS2's active row into a start/end word range and then refills vS1. Confirming
' by button, by Enter or by a row double-click writes the name to Pipe.RetValue and the code to
' Pipe.RetKey, then closes the form.
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread
Imports FarPoint.Win

Public Class H_TG
    ''' <summary>
    ''' Row count of the most recent non-empty search result.
    ''' </summary>
    Private Dsu01 As Integer
    Private wGCHK As String

    Public Sub New(ByRef Value As C_Pipe, ByVal GCHK As String)
        ' 이 호출은 Windows Form 디자이너에 필요합니다.
        InitializeComponent()
        ttpMain.SetToolTip(vS2, "선택한 문자로 시작하는 항목을 검색합니다")
        wGCHK = GCHK
        Pipe = Value
        ' Links the pipe back to this form; the results are later written into this same pipe
        ' object.
        Pipe.Response = Me
    End Sub

    Private Sub B_HELP2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SPR_SET(vS1, 0, 0, 1, OperationMode.RowMode, True, True, False, False)
        SPR_SET(vS2, 0, 0, 41, OperationMode.SingleSelect, True, True, False, False)

        Me.Text = My.rs.Name.rsH_TG & "[H_TG]"
        Me.MenuEnabled = False
        Me.MultiSelect = False
        ' Head 2 is the head number for the first search; double-clicking a header later switches
        ' it between 1 and 2.
        W1_Head = 2
        DATA_SEARCH01(W1_Head)
    End Sub

    Public Overridable Sub btnBR1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBR1.Click
        Dim I, II As Integer
        Dim W_RTN As String
        Dim W_KEY As String
        Dim RU As Integer

        ' In single-select mode, only this active row can be returned.
        II = vS1.ActiveSheet.ActiveRowIndex
        ' 전체 선택 및 선택 취소 
        If MultiSelect = True Then
            W_RTN = ""
            W_KEY = ""
            For I = 0 To vS1.ActiveSheet.RowCount - 1
                If getData(vS1, 0, I) <> "" Then
                    ' Each row with a non-empty value is appended with a trailing semicolon, so
                    ' rows A and B give "A;B;". Keys are joined in the same order, so their
                    ' positions line up with the values.
                    W_RTN = W_RTN & getData(vS1, 0, I) & ";"
                    W_KEY = W_KEY & getCell(vS1, 0, I) & ";"
                    RU = RU + 1
                End If
            Next

            Pipe.RetValue = W_RTN
            Pipe.RetKey = W_KEY

            Me.Close()

            Return
        End If

        ' An empty active row leaves the pipe untouched and keeps the form open.
        If getData(vS1, 0, II) <> "" Then
            Pipe.RetValue = Trim(getData(vS1, 0, II))
            Pipe.RetKey = Trim(getCell(vS1, 0, II))
            Me.Close()
        End If
    End Sub
    Private Sub btnBL1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBL1.Click

    End Sub

    Private Sub vS_CellDoubleClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles vS1.CellDoubleClick
        ' 전체 선택 및 선택 취소 
        If MultiSelect = True Then
            If sender.Equals(vS1) = True Then
                ' Row -1 is the column header, and double-clicking it reruns the search with a
                ' head number chosen from the column.
                If e.Row = -1 Then
                    If e.Column = 1 Then
                        W1_Head = 1
                    End If
                    If e.Column = 2 Then
                        W1_Head = 2
                    End If
                    DATA_SEARCH01(W1_Head)
                    vS1.Focus()
                    Return
                Else
                    ' On a data row, double-clicking flips column 0 between 1 and 0.
                    If getData(vS1, 0, vS1.ActiveSheet.ActiveRow.Index) = 1 Then
                        setData(vS1, 0, vS1.ActiveSheet.ActiveRow.Index, 0)
                    Else
                        setData(vS1, 0, vS1.ActiveSheet.ActiveRow.Index, 1)
                    End If
                End If
            End If
        Else
            If sender.Equals(vS1) = True Then
                ' In single-select mode, double-clicking a data row works like pressing the
                ' confirm button.
                If e.Row <> -1 Then
                    btnBR1.PerformClick()
                    Return
                End If
                ' Here column 2 gives head 1 and any other header column gives head 2, which is
                ' the reverse of the multi-select mapping for column 2.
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

    Private Sub vS_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles vS2.MouseUp
        If sender.Equals(vS2) = True Then
            ' Any mouse release on the filter grid reruns the search using its active row.
            Call DATA_SEARCH01(W1_Head)
        End If
    End Sub

    Private Sub vS_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles vS1.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                btnBR1.PerformClick()
        End Select
    End Sub

    Public Overrides Function DATA_SEARCH01(ByVal Head_No As Integer) As Boolean
        Try
            Dim WSWORD As String
            Dim WEWORD As String

            WSWORD = ""
            WEWORD = ""

            '행열
            Dim ROW1 As Integer
            Dim ROW2 As Integer

            ROW1 = vS1.ActiveSheet.ActiveRowIndex
            ROW2 = vS2.ActiveSheet.ActiveRowIndex

            Dim DR01 As DataRow
            Dim DX01 As Integer = 0

            SPR_CLEAR(vS1)
            ' The button is re-enabled only after rows load, and PerformClick does nothing while
            ' it is disabled, so Enter and double-click cannot confirm an empty or failed search.
            btnBR1.Enabled = False

            ' Both words start empty, and vS2_Check leaves them empty for the ALL, .. and NUM
            ' rows.
            Call vS2_Check(WSWORD, WEWORD)

            DS01 = PrcDS("MELNEVAN_VIET.DBO.SP_RPT_TG_SEARCH01", cn,
            objSearch.Data,
            getData(vS2, 0, ROW2),
            WSWORD,
            WEWORD)

            If DS01.Tables(0).Rows.Count = 0 Then
                vS1.Visible = True
                MsgBoxEx("[조건]을 만족하는 [자료]가 없습니다.")
                Return False
            Else
                Dsu01 = DS01.Tables(0).Rows.Count
                ' The progress bar is set up only for results above 10,000 rows.
                If Dsu01 > 10000 Then PRG_SET(prg, Me, Dsu01)
                SPR_CLEAR(vS1, , Dsu01, Dsu01)

                vS1.Visible = False

                DX01 = 0
                For Each DR01 In DS01.Tables(0).Rows
                    PRG_VALUE(prg, DX01 + 1)

                    ' The name is stored as the cell data and the code through setCell;
                    ' btnBR1_Click reads them back with getData and getCell.
                    setData(vS1, 0, DX01, DR01("TG_NAME"))
                    setCell(vS1, 0, DX01, DR01("TG_CODE"))
                    DX01 = DX01 + 1
                Next

                SPR_END(vS1)

                btnBR1.Enabled = True

                Return True
            End If
        Catch ex As Exception
            ' Any failure is logged and reported as False, and the confirm button stays disabled.
            MsgLogBox(ex)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The active row's text becomes the start word and the text of the row below it becomes the
    ''' end word, both returned by reference.
    ''' </summary>
    Public Function vS2_Check(ByRef SWORD As String, ByRef EWORD As String) As Boolean
        Dim ROW2 As Integer
        Dim STR As String

        ROW2 = vS2.ActiveSheet.ActiveRowIndex

        STR = Trim(getData(vS2, 0, ROW2))

        If STR = "ALL" Then Exit Function

        If STR = ".." Then Exit Function
        If STR = "NUM" Then Exit Function

        SWORD = Trim(getData(vS2, 0, ROW2))


        ' Row 14 (14 - 2 = 12) ends at "A", and row 40 ends with an empty word. Any other row
        ' reads the next row, so row 5 holding X and row 6 holding Y give the range X to Y.
        If ROW2 - 2 = 12 Then
            EWORD = "A"
        Else
            If ROW2 - 2 = 38 Then
                EWORD = ""

            Else
                EWORD = Trim(getData(vS2, 0, ROW2 + 1))
            End If
        End If

    End Function
End Class
