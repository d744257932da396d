' Customer lookup form: it runs a stored procedure for customers and hands the chosen ones back to
' the caller through the shared C_Pipe. The key list in vS2 gives a start and end bound through
' vS2_Check. DATA_SEARCH01 passes those bounds, the search text and the header mode W1_Head to the
' procedure and fills vS1. In multi-select mode, a double-click or Space on vS1 toggles a check
' mark and keeps CustomerList in step, up to 10 entries. btnBR1, or Enter on vS1, writes the
' selection into Pipe.RetValue and closes the form.
#Region "Imports"
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
#End Region


#Region "고객마스터 조회[H_CUSTOMER_M]"
Public Class H_CUSTOMER_M
#Region "FORM정의"

    ''' <summary>
    ''' Sets the form as Pipe.Response so the caller can reach it. GCHK = "KNITTING" switches the
    ''' procedure, the row mapper and the code format used in DATA_SEARCH01.
    ''' </summary>
    Public Sub New(ByRef Value As C_Pipe, Optional GCHK As String = "0")
        MyBase.New()

        '이 호출은 디자이너에 필요합니다.
        InitializeComponent()
        ttpMain.SetToolTip(vS2, "선택한 문자로 시작하는 항목을 검색합니다")
        wGCHK = GCHK
        Pipe = Value
        Pipe.Response = Me
    End Sub
#End Region
#Region "변수 정의"
    Private Dsu01 As Integer
    ''' <summary>
    ''' Rows of the last search, resized on every search so that slot n matches vS1 row n.
    ''' </summary>
    Private a_CUSTOMER() As T_CUSTOMER.T_CUSTOMER_AREA
    Private W_CUSTOMER As T_CUSTOMER.T_CUSTOMER_AREA

#End Region


#Region "  Form Load 시 내부 처리 사항 "
    Private wGCHK As String
    Structure CUSTOMER
        Dim CHK As Integer
        Dim GCODE As String
        Dim GNAME As String
    End Structure

    ''' <summary>
    ''' CUST is scratch space with 11 slots. Slot CUST_COUNT is filled and then added to
    ''' CustomerList, which receives a copy because CUSTOMER is a structure. CUST_COUNT goes up and
    ''' down with each add and remove.
    ''' </summary>
    Dim CUST(10) As CUSTOMER, CUST_COUNT As Int32 = 0
    ''' <summary>
    ''' Checked customers in the order they were checked. The return string and the re-checking
    ''' after each search both come from this list.
    ''' </summary>
    Private CustomerList As New List(Of CUSTOMER)(capacity:=10)
    Private Sub B_Customer_M_Load(sender As Object, e As EventArgs) Handles Me.Load
        SPR_SET(vS1, 0, 0, 1, OperationMode.SingleSelect, False, True, False, False)
        SPR_SET(vS2, 0, 0, 41, OperationMode.SingleSelect, True, True, False, False)

        Text = My.rs.Name.rsH_Customer & "[H_CUSTOMER_M]"     '와꾸 Text 변환
        MenuEnabled = False ' 조회화면에서 MENU 버튼이 죽인다

        ' Load sets multi-select and head mode 2 before the first search, so the form opens
        ' already filled.
        MultiSelect = True
        W1_Head = 2
        objGCHK.AllChecked = True
        DATA_SEARCH01(W1_Head)
    End Sub
#End Region

#Region " Button Click 처리사항 "
    Public Overridable Sub btnBR1_Click(sender As Object, e As EventArgs) Handles btnBR1.Click
        ' Multi-select returns "[code]name;" for each list entry, for example "[A1]X;[B2]Y;" for
        ' two entries, or "" when nothing is checked. Single-select returns "[col0] col1" from the
        ' active row and closes only when column 0 is not empty.
        Dim pos As Integer = vS1.ActiveSheet.ActiveRowIndex
        Dim i As Int32
        Dim CNT As Int32
        If MultiSelect = True Then   'resintercode 만약 멀티셀렉트를 유지한다면 리소스에 추가해야 한다.
            Dim wdata As String = ""
            For i = 0 To CustomerList.Count - 1
                wdata = wdata & "[" & CustomerList(i).GCODE & "]" & CustomerList(i).GNAME & ";"
                CNT = CNT + 1
            Next i
            Pipe.RetValue = wdata
            Me.Close()
        Else
            If getData(vS1, 0, pos) <> "" Then
                Pipe.RetValue = "[" & Trim(getData(vS1, 0, pos)) & "] " & Trim(getData(vS1, 1, pos))
                Me.Close()
            End If
        End If
    End Sub
#End Region

#Region "Spread 관련처리 "
    Private Sub vS_CellDoubleClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) _
                Handles vS1.CellDoubleClick, vS2.CellDoubleClick
        Dim i As Int32 = 0
        Dim I2 As Int32 = 0
        If MultiSelect = True Then
            If sender Is vS1 Then
                ' Row -1 is the column header. Column 1 selects mode 1, column 2 selects mode 2,
                ' and any other column keeps the current mode. The grid is then searched again.
                If e.Row = -1 Then
                    If e.Column = 1 Then
                        W1_Head = 1
                    End If
                    If e.Column = 2 Then
                        W1_Head = 2
                    End If
                    DATA_SEARCH01(W1_Head)
                    vS1.Focus()
                ElseIf getData(vS1, 0, vS1.ActiveSheet.ActiveRow.Index) = 1 Then
                    setData(vS1, 0, vS1.ActiveSheet.ActiveRow.Index, 0)
                    For i = 0 To CustomerList.Count - 1
                        If CustomerList(i).GCODE = getData(vS1, 1, vS1.ActiveSheet.ActiveRow.Index) Then
                            I2 = i
                            Exit For
                        End If
                    Next i
                    CustomerList.RemoveAt(I2)
                    CUST_COUNT -= 1
                Else
                    ' The cap of 10 is tested before the cell is marked, so a rejected click
                    ' leaves the row unchecked and the list unchanged.
                    If CustomerList.Count > 9 Then
                        MsgBox("출고처는 10개 까지 선택 가능합니다.")
                        Exit Sub
                    End If
                    setData(vS1, 0, vS1.ActiveSheet.ActiveRow.Index, 1)
                    CUST(CUST_COUNT).CHK = 1
                    CUST(CUST_COUNT).GCODE = getData(vS1, 1, vS1.ActiveSheet.ActiveRow.Index)
                    CUST(CUST_COUNT).GNAME = getData(vS1, 2, vS1.ActiveSheet.ActiveRow.Index)
                    CustomerList.Add(CUST(CUST_COUNT))
                    CUST_COUNT += 1
                End If

            End If
            If sender Is vS2 Then
                DATA_SEARCH01(W1_Head)
            End If
        Else

            ' Single-select: double-clicking a data row confirms, like the button. In the header,
            ' column 2 selects mode 1 and every other column selects mode 2, which is the reverse
            ' of the multi-select mapping.
            If sender Is vS1 Then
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
            If sender Is vS2 Then DATA_SEARCH01(W1_Head)
        End If
    End Sub
    '2. keydown
    Private Sub vS_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
                Handles vS1.KeyDown, vS2.KeyDown
        ' Row indexes are read once, before the key is handled.
        Dim pos As Integer = vS1.ActiveSheet.ActiveRowIndex
        Dim pos2 As Integer = vS2.ActiveSheet.ActiveRowIndex
        If MultiSelect = True Then
            If sender Is vS1 Then
                Select Case e.KeyCode
                    Case System.Windows.Forms.Keys.Enter
                        btnBR1.PerformClick()
                    ' Left and Right switch focus between the two grids.
                    Case System.Windows.Forms.Keys.Left, System.Windows.Forms.Keys.Right
                        vS2.Focus()
                    Case System.Windows.Forms.Keys.Space
                        ' Space toggles the same way as a double-click. Here an entry is removed
                        ' from the list only when a matching code is found.
                        If getData(vS1, 0, pos) <> 0 Then
                            setData(vS1, 0, pos, 0)
                            For i As Int32 = 0 To CustomerList.Count - 1
                                If CustomerList(i).GCODE = getData(vS1, 1, pos) Then
                                    CustomerList.RemoveAt(i)
                                    CUST_COUNT -= 1
                                    Exit For
                                End If
                            Next i
                        Else
                            If CustomerList.Count > 9 Then
                                MsgBox("출고처는 10개 까지 선택 가능합니다.")
                                Exit Sub
                            End If
                            setData(vS1, 0, pos, 1)
                            CUST(CUST_COUNT).CHK = 1
                            CUST(CUST_COUNT).GCODE = getData(vS1, 1, pos)
                            CUST(CUST_COUNT).GNAME = getData(vS1, 2, pos)
                            CustomerList.Add(CUST(CUST_COUNT))
                            CUST_COUNT += 1
                        End If
                End Select
            End If
            If sender Is vS2 Then
                Select Case e.KeyCode
                    ' Enter on the key grid runs the search again with the current key and mode.
                    Case System.Windows.Forms.Keys.Enter : DATA_SEARCH01(W1_Head)
                    Case System.Windows.Forms.Keys.Left, System.Windows.Forms.Keys.Right
                        vS1.Focus()
                End Select
            End If
        Else
            If sender Is vS1 Then
                Select Case e.KeyCode
                    Case System.Windows.Forms.Keys.Enter : btnBR1.PerformClick()
                    Case System.Windows.Forms.Keys.Left, System.Windows.Forms.Keys.Right
                        vS2.Focus()
                End Select
            End If
            If sender Is vS2 Then
                Select Case e.KeyCode
                    Case System.Windows.Forms.Keys.Enter : DATA_SEARCH01(W1_Head)
                    Case System.Windows.Forms.Keys.Left, System.Windows.Forms.Keys.Right
                        vS1.Focus()
                End Select
            End If
        End If
    End Sub
#End Region

#Region "코드 관련 함수정의 "
    '조회 후 데이터 처리
    '{2)[SPINF] 검색조건 정의
    Public Overrides Function DATA_SEARCH01(Head_No As Integer) As Boolean
        'SearchHelp Application  => SearchValue Return
        Dim Drow_cnt As Integer
        Dim i As Integer
        Dim DROW01 As DataRow
        Dim pos As Integer
        Dim pos2 As Integer
        Dim pos3 As Integer
        ' Clears vS1 and fills it from a fresh query. It returns True only after a successful
        ' fill. An exception returns False, and an empty result falls through to the default
        ' False.
        Try
            Dim swhere As String = "", eWhere As String = ""
            pos = vS1.ActiveSheet.ActiveRowIndex
            pos2 = vS2.ActiveSheet.ActiveRowIndex
            Drow_cnt = 0
            i = 0
            pos3 = 0
            ' The confirm button stays disabled until a fill succeeds, so an empty or failed
            ' search cannot return old rows.
            SPR_CLEAR(vS1, 0, 1, 1)
            btnBR1.Enabled = False
            vS2_Check(swhere, eWhere)

            ' The KNITTING procedure takes a trailing "1". The other procedure takes two empty
            ' trailing arguments.
            If wGCHK = "KNITTING" Then
                DS01 = PrcDS("JWDB_VIET.DBO.SP_HLPTSL15_SEARCH_1", cn, objSearch.Data, "", swhere, eWhere, Head_No, "1")
            Else
                DS01 = PrcDS("SP_HLP7101Z_SEARCH_1", cn, objSearch.Data, "", swhere, eWhere, Head_No, "", "")
            End If
            ' vS1 is made visible again before the message, because an earlier fill may have
            ' hidden it.
            If (DS01.Tables(0).Rows.Count = 0) Then
                vS1.Visible = True
                MsgBoxEx("[조건]을 만족하는 [자료]가 없습니다.")
            Else
                Dsu01 = DS01.Tables(0).Rows.Count
                ' The progress bar is set up only above 10000 rows. PRG_VALUE is still called for
                ' every row.
                If Dsu01 > 10000 Then
                    PRG_SET(prg, Me, Dsu01)
                End If

                SPR_CLEAR(vS1, 0, Dsu01, Dsu01)
                ' One slot per result row, indexed by Drow_cnt.
                ReDim a_CUSTOMER(Dsu01 - 1)
                vS1.Visible = False
                Drow_cnt = 0
                For Each DROW01 In DS01.Tables(0).Rows
                    PRG_VALUE(prg, Drow_cnt + 1)
                    ' The shared T_CUSTOMER.D_CUSTOMER is copied into the slot, and the slot is
                    ' then overwritten by the mapper for the current mode, so its final value
                    ' comes from that mapper.
                    T_CUSTOMER.MOVE_CUSTOMER(DROW01)
                    a_CUSTOMER(Drow_cnt) = T_CUSTOMER.D_CUSTOMER
                    If wGCHK = "KNITTING" Then
                        T_CUSTOMER.MOVE_CUSTOMER_KNITTING(DROW01)
                        a_CUSTOMER(Drow_cnt) = T_CUSTOMER.D_CUSTOMER
                    Else
                        T_CUSTOMER.MOVE_CUSTOMER(DROW01)
                        a_CUSTOMER(Drow_cnt) = T_CUSTOMER.D_CUSTOMER
                    End If
                    ' Re-checks any row whose code is already in CustomerList, so checks survive a
                    ' change of key or mode.
                    For i = 0 To CustomerList.Count - 1
                        If CustomerList(i).GCODE = a_CUSTOMER(Drow_cnt).GCODE Then
                            setData(vS1, 0, Drow_cnt, 1)
                        End If
                    Next i
                    If wGCHK = "KNITTING" Then
                        ' Codes are written with pattern "000#" in KNITTING mode and "00000#"
                        ' otherwise. The name goes to column 2.
                        Call setData(vS1, 1, Drow_cnt, a_CUSTOMER(Drow_cnt).GCODE, "000#")
                        Call setData(vS1, 2, Drow_cnt, a_CUSTOMER(Drow_cnt).GNAME)
                    Else
                        Call setData(vS1, 1, Drow_cnt, a_CUSTOMER(Drow_cnt).GCODE, "00000#")
                        Call setData(vS1, 2, Drow_cnt, a_CUSTOMER(Drow_cnt).GNAME)
                    End If
                    Drow_cnt += 1
                Next
                SPR_END(vS1)

                btnBR1.Enabled = True
                Return True
            End If
        Catch ex As Exception
            MsgLogBox(ex)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Turns the active key in vS2 into the start and end bounds used by DATA_SEARCH01. The Boolean
    ''' result is never assigned, so it is always False, and the caller ignores it.
    ''' </summary>
    Public Function vS2_Check(ByRef SWORD As String, ByRef EWORD As String) As Boolean
        Dim i As Int32
        i = vS2.ActiveSheet.ActiveRowIndex
        Select Case Trim(getData(vS2, 0, i))
            ' These keys leave both bounds as passed in, which are the empty strings set up by
            ' DATA_SEARCH01.
            Case "ALL", "..", "NUM"
            Case Else
                SWORD = Trim(getData(vS2, 0, i))  'WBGCODE
                ' The end bound is normally the key on the next row, so active row 5 takes EWORD
                ' from row 6. Row 14 gives "A" and row 40 gives "" instead.
                If i - 2 = 12 Then
                    EWORD = "A"
                ElseIf i - 2 = 38 Then ' Z
                    EWORD = ""
                Else
                    EWORD = Trim(getData(vS2, 0, i + 1))
                End If
        End Select
    End Function
#End Region


End Class
#End Region
