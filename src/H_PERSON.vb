' A person lookup dialog. It runs a stored procedure for people who match the search text and the
' word picked in vS2, and fills vS1 with number, name and two code names. The chosen row goes back
' to the caller through the shared C_Pipe as RetValue, and then the form closes. A search runs on
' load (unless Pub.POS is "2"), on a vS2 mouse-up, on a header double-click that changes Head_No,
' and after a successful insert dialog. vS2_Check turns the chosen vS2 row into a start and end
' word range that DATA_SEARCH01 passes to the procedure.
Imports FarPoint.Win.Spread
Imports FarPoint.Win

Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports FarPoint.Win.Spread.CellType
Public Class H_PERSON : Inherits B_HELP2
#Region "공유변수 선언부"
    ''' <summary>
    ''' Row count of the latest search that found rows; above 10000 it also turns on the progress
    ''' bar.
    ''' </summary>
    Dim Dsu01 As Integer

    ''' <summary>
    ''' One record per result row, resized on each search so that index IRow matches vS1 row IRow.
    ''' </summary>
    Dim a_PERSON() As T_PERSON_GARRORIX.T_PERSON_GARRORIX_AREA

    ''' <summary>
    ''' Only its DCHK member is used here; it chooses which stored procedure DATA_SEARCH01 calls.
    ''' </summary>
    Dim W_PERSON As T_PERSON_GARRORIX.T_PERSON_GARRORIX_AREA
    ''' <summary>
    ''' Passed only to the SP_HELP_PERSON_SEARCH_2 procedure.
    ''' </summary>
    Dim POTCD As String
#End Region
    ''' <summary>
    ''' Setting Pipe.Response to this form, and later Pipe.RetValue, is how the caller receives the
    ''' choice; DCHK defaults to "0", which selects the _1 procedure.
    ''' </summary>
    Public Sub New(ByRef Value As C_Pipe, Optional ByVal DCHK As String = "0", Optional ByVal POTCD As String = "")

        ' 디자이너에서 이 호출이 필요합니다.
        InitializeComponent()

        ' InitializeComponent() 호출 뒤에 초기화 코드를 추가하세요.

        ttpMain.SetToolTip(vS2, "선택한 문자로 시작하는 항목을 검색합니다")
        W_PERSON.DCHK = DCHK
        Me.POTCD = POTCD
        Me.Pipe = Value
        Me.Pipe.Response = Me


    End Sub

#Region "기본 procedure 선언부"

#Region "기본골격"
    Private Sub B_HELP2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        M_SPREAD.SPR_SET(vS1, 0, 0, 1, OperationMode.RowMode, True, True, False, False)
        M_SPREAD.SPR_SET(vS2, 0, 0, 41, OperationMode.SingleSelect, True, True, False, False)

        Me.Text = My.rs.Name.rsH_Person & "[H_PERSON]"
        Me.MenuEnabled = False
        Me.MultiSelect = False
        ' Head_No 2 is the default passed to the procedures; a header double-click on column 1
        ' switches it to 1.
        W1_Head = 2



        If M_L_VAR.Pub.POS <> "2" Then
            DATA_SEARCH01(W1_Head)
        End If
    End Sub

#End Region

#Region "조회클릭"

#End Region

#Region "자료선택 클릭시"
    Overridable Sub btnBR1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnBR1.Click

        Dim IRow As Integer = 0
        Dim JRow As Integer = 0
        Dim SelCnt As Integer
        Dim RetString As String

        IRow = vS1.ActiveSheet.ActiveRowIndex

        ' In multi-select mode column 0 acts as a check mark ("1"), and each checked row with a
        ' name adds "[col1]col2;", so two rows give "[A]x;[B]y;". The single path returns
        ' "[number] name" from the active row and closes only when column 0 is filled.
        If MultiSelect = True Then

            RetString = ""

            For JRow = 0 To vS1.ActiveSheet.RowCount - 1
                If getData(vS1, 0, JRow) = "1" And getData(vS1, 1, JRow) <> "" Then
                    RetString = RetString & "[" & getData(vS1, 1, JRow) & "]" & getData(vS1, 2, JRow) & ";"
                    SelCnt += 1
                End If
            Next
            Me.Pipe.RetValue = RetString
            Me.Close()
        Else

            If getData(vS1, 0, IRow) <> "" Then
                Me.Pipe.RetValue = "[" & Trim(CStr(getData(vS1, 0, IRow))) & "] " & Trim(CStr(getData(vS1, 1, IRow)))
                Me.Close()
            End If

        End If

    End Sub
#End Region

#Region "등록클릭"
    Private Sub btnBL1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnBL1.Click
        Dim P1 As New C_Pipe(P_MA.WRK.PERSON)
        Dim NewForm As New I_DECISION(B_ISUD0._JOB.insert, P1, "000000")

        NewForm.ShowDialog(Me)
        NewForm.Dispose()
        ' DATA_SEARCH01 returns False both when nothing matches and when the query throws, so
        ' focus moves back to the search box in either case.
        If P1.RetValue = "1" Then        '만약 저장이 제대로 되었다면.. 
            If DATA_SEARCH01(W1_Head) = False Then   '조건을 만족하는 자료가 있는경우 (실패시 True)
                objSearch.Focus()
            End If
        End If
    End Sub
#End Region
#End Region

#Region "스프레드 클릭"
    Private Sub vS_CellDoubleClick(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles vS1.CellDoubleClick
        If MultiSelect = True Then
            If sender.Equals(vS1) Then
                ' Row -1 is the column header, and double-clicking it reruns the search with a new
                ' Head_No. In multi-select mode a header other than column 1 or 2 keeps the
                ' current value; in single mode any header but column 1 gives 2.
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
                    ' Toggles the check value in column 0 between 1 and 0.
                    If getData(vS1, 0, vS1.ActiveSheet.ActiveRow.Index) = 1 Then
                        setData(vS1, 0, vS1.ActiveSheet.ActiveRow.Index, 0, "", False)

                    Else
                        setData(vS1, 0, vS1.ActiveSheet.ActiveRow.Index, 1, "", False)
                    End If
                End If

            End If
        Else
            If sender.Equals(vS1) Then
                If e.Row = -1 Then
                    If e.Column = 1 Then
                        W1_Head = 1
                    Else
                        W1_Head = 2
                    End If

                    DATA_SEARCH01(W1_Head)
                    vS1.Focus()
                Else
                    btnBR1.PerformClick()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Any mouse-up on vS2 reruns the search, so picking a word there filters the list at once.
    ''' </summary>
    Private Sub vS_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles vS2.MouseUp
        If sender.Equals(vS2) Then
            DATA_SEARCH01(W1_Head)
        End If
    End Sub
#End Region

#Region "스프레드 키다운..."
    Private Sub vS_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles vS1.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                btnBR1.PerformClick()
        End Select
    End Sub
#End Region

#Region "데이터 검색"

    Public Overrides Function DATA_SEARCH01(ByVal Head_No As Integer) As Boolean
        Try
            Dim YERNO As String = ""
            Dim DOC_NO As String = ""
            Dim WROW As Integer

            Dim DR As DataRow

            Dim IRow As Integer = 0


            WROW = vS1.ActiveSheet.ActiveRowIndex

            Dim ColumnIndex As Integer = vS2.ActiveSheet.ActiveRowIndex

            ' vS1 is cleared and the select button disabled before querying; only the path that
            ' loads rows enables the button again.
            M_SPREAD.SPR_CLEAR(vS1, 0, 1, 1)
            btnBR1.Enabled = False


            ' YERNO and DOC_NO start empty and stay empty when vS2_Check sees ALL, .. or NUM.
            vS2_Check(YERNO, DOC_NO)
            If W_PERSON.DCHK = "부서" Then
                ' Both procedures take the company code, search text, vS2 value, range and
                ' Head_No; _2 also gets POTCD, while _1 gets a fixed "1" in its place.
                M_L_VAR.DS01 = M_G_DB.PrcDS("LANDENIX.JWTD.DBO.SP_HELP_PERSON_SEARCH_2", M_L_VAR.cn, {M_L_VAR.Pub.SAJ, objSearch.Data, M_SPREAD.getData(vS2, 0, ColumnIndex), YERNO, DOC_NO, POTCD, Head_No})
            Else
                M_L_VAR.DS01 = M_G_DB.PrcDS("LANDENIX.JWTD.DBO.SP_HELP_PERSON_SEARCH_1", M_L_VAR.cn, {M_L_VAR.Pub.SAJ, objSearch.Data, M_SPREAD.getData(vS2, 0, ColumnIndex), YERNO, DOC_NO, Head_No, "1"})
            End If


            ' When no rows come back, a message is shown and control leaves the Try without a
            ' Return, so the function yields False.
            If M_L_VAR.DS01.Tables(0).Rows.Count = 0 Then
                vS1.Visible = True
                M_CTR.MsgBoxEx("[조건]을 만족하는 [자료]가 없습니다.", 0, Nothing, Nothing, Nothing, "", "", "")
            Else
                Dsu01 = M_L_VAR.DS01.Tables(0).Rows.Count
                If Dsu01 > 10000 Then
                    M_L_CTRL.PRG_SET(prg, Me, Dsu01)
                End If

                M_SPREAD.SPR_CLEAR(vS1, 0, Dsu01, Dsu01)

                ReDim a_PERSON(Dsu01 - 1)

                vS1.Visible = False

                IRow = 0

                For Each DR In M_L_VAR.DS01.Tables(0).Rows()
                    M_L_CTRL.PRG_VALUE(prg, IRow + 1)
                    ' MOVE_PERSON_GARRORIX fills the shared D_PERSON_GARRORIX, which is copied
                    ' into the array before the next row overwrites it.
                    T_PERSON_GARRORIX.MOVE_PERSON_GARRORIX(DR)
                    a_PERSON(IRow) = T_PERSON_GARRORIX.D_PERSON_GARRORIX

                    ' The "00000#" pattern shows the number zero-padded to six digits, so 42 shows
                    ' as 000042.
                    M_SPREAD.setData(vS1, 0, IRow, a_PERSON(IRow).SANO, "00000#", False)
                    M_SPREAD.setData(vS1, 1, IRow, a_PERSON(IRow).SNAME, "", False)
                    M_SPREAD.setData(vS1, 2, IRow, DR.Item("POTCD_NAME"), "", False)
                    M_SPREAD.setData(vS1, 3, IRow, DR.Item("CLSCD_NAME"), "", False)

                    IRow += 1
                Next
                M_SPREAD.SPR_END(vS1)
                btnBR1.Enabled = True
                Return True
            End If

        Catch ex As Exception
            M_CTR.MsgLogBox(ex)
            Return False
        End Try
    End Function


#End Region

#Region "vS2_대분류,소분류 조회"

    ''' <summary>
    ''' Sets SWORD to the active vS2 word and EWORD to the word in the next row, giving a start and
    ''' end range; active row 5 takes its end from row 6. Row 14 ends at "A", and row 40 has no end
    ''' word.
    ''' </summary>
    Public Function vS2_Check(ByRef SWORD As String, ByRef EWORD As String) As Boolean
        Dim I As Integer
        I = vS2.ActiveSheet.ActiveRowIndex

        Dim WORD As String = Trim(CStr(getData(vS2, 0, I)))
        If WORD <> "ALL" AndAlso WORD <> ".." AndAlso WORD <> "NUM" Then
            SWORD = Trim(CStr(getData(vS2, 0, I)))

            If (I - 2) = 12 Then
                EWORD = "A"
            ElseIf (I - 2) = 38 Then
                EWORD = ""
            Else
                EWORD = Trim(CStr(getData(vS2, 0, I + 1)))
            End If
        End If
    End Function

#End Region
End Class
