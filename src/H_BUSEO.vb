''' <summary>
''' Lookup dialog that lists department or code entries in grid vS1 and hands the chosen one back to
''' the caller through the shared C_Pipe. The constructor stores the pipe and the two filters (wGCHK
''' picks which result columns are read, wBu picks the query), and Load runs the first search.
''' Clicking in index grid vS2 gives a start/end word range, and DATA_SEARCH01 refills vS1 from it.
''' Confirming writes the row's display text to Pipe.RetValue and its cell tag to Pipe.RetKey, then
''' closes the form.
''' </summary>
Public Class H_BUSEO

	Private Dsu01 As Integer
	Dim wGCHK As String
    Dim wBu As String
#Region "INITIALIZE..."
	Public Sub New(ByRef Value As C_Pipe, GCHK As String, Optional Bu As String = "")
		MyBase.New()

		'이 호출은 Windows Form 디자이너에 필요합니다.
		InitializeComponent()

		'InitializeComponent() 호출 뒤에 초기화 코드를 추가하세요.
        ttpMain.SetToolTip(vS2, "선택한 문자로 시작하는 항목을 검색합니다")
        wGCHK = GCHK
        wBu = Bu
        Pipe = Value
		' Registers this form as the pipe's responder so the caller can read RetValue and RetKey
		' after the dialog closes.
		Pipe.Response = Me

	End Sub
#End Region

#Region "ACTION & CLICK..."


#Region "ACTION..."
	Private Sub B_HELP2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

		M_SPREAD.SPR_SET(vS1, 0, 0, 1, FarPoint.Win.Spread.OperationMode.RowMode, True, True, False, False)
        M_SPREAD.SPR_SET(vS2, 0, 0, 41, FarPoint.Win.Spread.OperationMode.SingleSelect, True, True, False, False)
        Text = My.rs.Name.rsH_BUSEO + "[H_BUSEO]"
		MenuEnabled = False
		MultiSelect = False

		' Starts with head mode 2 before the first search, since the double-click handlers switch
		' between 1 and 2.
		W1_Head = 2
        DATA_SEARCH01(W1_Head)

	End Sub


#End Region
    Public Overridable Sub btnBR1_Click(sender As Object, e As EventArgs) Handles btnBR1.Click

        Dim i As Integer
        Dim k As Integer
        Dim nRow As Integer

        nRow = vS1.ActiveSheet.ActiveRowIndex
        If MultiSelect = True Then
            Dim wValue As String
            Dim wCode As String

            wValue = ""
            wCode = ""

            ' In multi-select mode every row whose column 0 text is not empty is joined with ";"
            ' separators, values and keys in the same order, so two marked rows give "A;B;" and
            ' "ka;kb;".
            For i = 0 To vS1.ActiveSheet.RowCount - 1

                If getData(vS1, 0, i) <> "" Then

                    wValue = CStr(wValue & getData(vS1, 0, i) & ";")
                    wCode = CStr(wCode & getCell(vS1, 0, i) & ";")
                    k = k + 1

                End If

            Next

            Pipe.RetValue = wValue
            Pipe.RetKey = wCode

            Close()

        Else

            ' The dialog closes only when the active row has text, so confirming on an empty row
            ' leaves it open with nothing returned.
            If getData(vS1, 0, nRow) <> "" Then

                Pipe.RetValue = Trim(getData(vS1, 0, nRow))
                Pipe.RetKey = Trim(getCell(vS1, 0, nRow))

                Close()

            End If

        End If

    End Sub

    Private Sub btnBL1_Click(sender As Object, e As EventArgs) Handles btnBL1.Click

    End Sub
    Private Sub vS_CellDoubleClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles vS1.CellDoubleClick

        If MultiSelect = True Then 'Mutil Select 일 경우

            If sender.Equals(vS1) Then

                ' Row -1 is the column header: column 1 sets head 1, column 2 sets head 2, and any
                ' other column keeps the previous head before the reload.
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

                    ' On a data row, double-clicking flips column 0 between 1 and 0 to mark or
                    ' unmark the row for the multi-select return.
                    If getData(vS1, 0, vS1.ActiveSheet.ActiveRow.Index) = 1 Then

                        setData(vS1, 0, vS1.ActiveSheet.ActiveRow.Index, 0, "", False)

                    Else

                        setData(vS1, 0, vS1.ActiveSheet.ActiveRow.Index, 1, "", False)

                    End If

                    Exit Sub

                End If

            End If

        Else 'Mutil Select Off 일 경우

            If sender.Equals(vS1) Then

                ' Without multi-select, double-clicking a data row confirms it just like the OK
                ' button.
                If e.Row <> -1 Then

                    btnBR1.PerformClick()
                    Exit Sub

                End If

                ' The header mapping is reversed from the multi-select branch: column 2 gives head
                ' 1 and every other column gives head 2.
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

    Private Sub vS_MouseUp(sender As Object, e As MouseEventArgs) Handles vS2.MouseUp

        If sender.Equals(vS2) Then

            DATA_SEARCH01(W1_Head)

        End If

    End Sub

    Private Sub vS_KeyDown(sender As Object, e As KeyEventArgs) Handles vS1.KeyDown

        Select Case e.KeyCode
            Case Keys.Enter

                btnBR1.PerformClick()

        End Select

    End Sub

#End Region

    Public Overrides Function DATA_SEARCH01(Head_No As Integer) As Boolean

        Try

            Dim Sword As String = ""
            Dim Eword As String = ""

            Dim AP_NO As Integer
            Dim AP_NO2 As Integer

            AP_NO = vS1.ActiveSheet.ActiveRowIndex
            AP_NO2 = vS2.ActiveSheet.ActiveRowIndex

            Dim i As Integer = 0

            ' The OK button stays disabled until the grid is filled, so an empty result or an
            ' exception leaves nothing to confirm.
            SPR_CLEAR(vS1, 0, 1, 1)
            btnBR1.Enabled = False

            Call vS2_Check(Sword, Eword)
            If wBu = "PO" Then
                SQL = " SELECT DISTINCT PART_CODE KCODE, PART_NAME KNAME from DEPT_SUB_VIEW WHERE CUST_CODE = '0015'  " & vbCrLf
                DS01 = SqlDS(SQL, cn)
            Else

                DS01 = PrcDS("MELNEVAN_VIET.DBO.SP_RPT_BUSEO_ver2", cn, wBu, objSearch.Data, getData(vS2, 0, AP_NO2), Sword, Eword)

            End If
            If DS01.Tables(0).Rows.Count = 0 Then

                vS1.Visible = True
                MsgBoxEx("[조건]을 만족하는 [자료]가 없습니다.", 0, Nothing, Nothing, Nothing, "", "", "")
                ' Exit Function here returns the default False after the no-data message.
                Exit Function

            End If

            Dsu01 = DS01.Tables(0).Rows.Count
            ' The progress bar is set up only for results larger than 10000 rows.
            If Dsu01 > 10000 Then PRG_SET(prg, Me, Dsu01)

            SPR_CLEAR(vS1, 0, Dsu01, Dsu01)

            vS1.Visible = False
            i = 0

            For Each Row As DataRow In DS01.Tables(0).Rows

                PRG_VALUE(prg, i + 1)

                ' With "APP" the row reads KCODE and KNAME; otherwise it reads DEPT2_NAME as text
                ' and joins DEPT1 and DEPT2 with "^" as the key, so the query must return those
                ' columns.
                If wGCHK = "APP" Then

                    setCell(vS1, 0, i, Row("KCODE"), "")
                    setData(vS1, 0, i, Row("KNAME"), "", False)

                Else

                    setData(vS1, 0, i, Row("DEPT2_NAME"), "", False)
                    setCell(vS1, 0, i, Row("DEPT1") + "^" + Row("DEPT2"), "")

                End If

                i = i + 1

            Next

            SPR_END(vS1)
            btnBR1.Enabled = True

            Return True

        Catch ex As Exception

            MsgLogBox(ex)
            Return False

        End Try

    End Function

    Function vS2_Check(ByRef SWORD As String, ByRef EWORD As String) As Boolean

        Dim i As Integer


        i = vS2.ActiveSheet.ActiveRowIndex

        Dim Data As String = Trim(getData(vS2, 0, i))

        ' "ALL", ".." and "NUM" leave both words empty, so the search is not limited to a range.
        If Data <> "ALL" AndAlso Data <> ".." AndAlso Data <> "NUM" Then
            SWORD = Trim(getData(vS2, 0, i))

            ' The end word is normally the text of the next index row; at row 14 (i - 2 = 12) it
            ' is "A", and at row 40 it is empty, leaving the range open at the end.
            If i - 2 = 12 Then
                EWORD = "A"
            ElseIf i - 2 = 38 Then
                EWORD = ""
            Else
                EWORD = Trim(getData(vS2, 0, i + 1))
            End If

        End If

    End Function
End Class
