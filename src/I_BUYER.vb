' Edits one buyer record and its ordered list of division names, with behaviour set by the job
' mode passed to the constructor: insert, search, update or delete. On load, insert mode gets a
' new code through KEY_COUNT; the other modes read the header with DATA_SEARCH01 and then the grid
' rows with DATA_SEARCH02. The confirm button sends insert, update and delete through DATA_INSERT,
' DATA_UPDATE or DATA_DELETE. Insert and update run DATA_CHECK, then DATA_MOVE to copy the
' controls into W_BUYER, then the header write, then DATA_MOVE_WRITE to replace the division rows.
' Each successful confirm reports a code from 1 to 4 to the caller through Pipe.RetValue.
Option Explicit On

Imports System.Data.SqlClient

Public Class I_BUYER
#Region "정의(DEFINE)"
    ''' <summary>
    ''' Job mode from the constructor; it selects the load path, the confirm-button action and which
    ''' audit fields DATA_MOVE sets.
    ''' </summary>
    Private wJOB As _JOB
    ''' <summary>
    ''' Working copy of the buyer row: filled from the database on load, rebuilt from the controls
    ''' by DATA_MOVE, and used as key and values for every write.
    ''' </summary>
    Private W_BUYER As T_BUYER.T_BUYER_AREA
    ''' <summary>
    ''' Holds the buyer code used by the lookups, taken either from the constructor or from
    ''' KEY_COUNT.
    ''' </summary>
    Private L_BUYER As T_BUYER.T_BUYER_AREA
    '----------
    Private W_BUYERBOM As T_BUYERBOM.T_BUYERBOM_AREA
    ''' <summary>
    ''' Number of division rows read by DATA_SEARCH02; above 10000 a progress bar is set up.
    ''' </summary>
    Private Dsu01 As Integer
#End Region

    ''' <summary>
    ''' The code argument is parsed as an integer and padded to six digits, so "42" becomes
    ''' "000042"; a non-numeric value makes CInt throw here.
    ''' </summary>
    Public Sub New(ByVal w As B_ISUD0._JOB, ByRef Value As C_Pipe, Optional ByVal BUYER As String = "000000")
        InitializeComponent()

        wJOB = w
        L_BUYER.BUYER = Format(CInt(BUYER), "00000#")
        Pipe = Value
        Pipe.Response = Me  '창이바뀌어짐을 알려준다
    End Sub

#Region "메인(MAIN)"
    Private Sub I_BUYER_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call FORM_INIT() '화면에 사용될 명칭을 설정한다
        Call DATA_INIT()

        ' Every mode except insert locks the key panel and loads the stored record; the grid is
        ' loaded only when the header read succeeds, and a failed grid load closes the form.
        Select Case wJOB
            Case _JOB.insert
                Call KEY_COUNT()
            Case _JOB.search
                pnlMain1.Enabled = False

                If DATA_SEARCH01() = True Then
                    If DATA_SEARCH02() = False Then
                        Me.Close()
                        Exit Sub
                    End If
                End If

            Case _JOB.update
                pnlMain1.Enabled = False

                If DATA_SEARCH01() = True Then
                    If DATA_SEARCH02() = False Then
                        Me.Close()
                        Exit Sub
                    End If
                End If

            Case _JOB.delete
                pnlMain1.Enabled = False

                If DATA_SEARCH01() = True Then
                    If DATA_SEARCH02() = False Then
                        Me.Close()
                        Exit Sub
                    End If
                End If

        End Select
    End Sub

    Private Sub FORM_INIT()
        ISUD_SET(Me, wJOB, My.rs.Name.rsI_Buyer & "[I_BUYER]")
        '-----------------------------
        objBUYER.TabStop = False
        CTR_CLEAR(pnlMain1)
        CTR_CLEAR(pnlMain2)
        CTR_CLEAR(pnlMain3)
        SPR_SET(vS1, 0, 0, 100, FarPoint.Win.Spread.OperationMode.Normal, False, True, False, False)
    End Sub

    Private Sub DATA_INIT()
        Call CLEAR_BUYER()
        W_BUYER = D_BUYER
    End Sub

    Private Sub btnBR1_Click(sender As Object, e As EventArgs) Handles btnBR1.Click
        Select Case wJOB
            Case _JOB.insert
                ' After a successful insert the form stays open: the controls are reset and the
                ' next code is fetched so another buyer can be entered at once, with RetValue 1
                ' telling the caller a row was added.
                If DATA_INSERT() = True Then
                    Call FORM_INIT()
                    Call DATA_INIT()
                    Call KEY_COUNT()
                    Pipe.RetValue = "1"
                    Me.objBUYER.Focus()
                End If
            ' Search mode only views data, so confirming just reports 2 and closes.
            Case _JOB.search
                Pipe.RetValue = "2"
                Me.Close()
            Case _JOB.update
                If DATA_UPDATE() = True Then
                    Pipe.RetValue = "3"
                    Me.Close()
                End If
            Case _JOB.delete
                If DATA_DELETE() = True Then
                    Pipe.RetValue = "4"
                    Me.Close()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Insert adds a row at the active row and Delete removes the active row, which is how the
    ''' division list in column 0 is edited.
    ''' </summary>
    Private Sub vS1_KeyDown(sender As Object, e As KeyEventArgs)
        Dim Row01 As Integer = vS1.ActiveSheet.ActiveRowIndex

        Select Case e.KeyCode
            Case Keys.Insert
                vS1.ActiveSheet.Rows(Row01).Add()

            Case Keys.Delete
                vS1.ActiveSheet.Rows(Row01).Remove()
        End Select
    End Sub

    Private Sub KEY_COUNT()
        Try
            ' getBUYER is asked for the next code for Pub.SAJ.
            SQL = "SELECT DBO.getBUYER(@SJCODE) AS MAX_CODE "

            cmd = New SqlCommand(SQL, cn)
            cmd.Parameters.AddWithValue("@SJCODE", Pub.SAJ)

            ' The scalar query runs twice, once for the null test and again for the value; a null
            ' result starts numbering at 000001.
            If IsDBNull(cmd.ExecuteScalar()) = True Then
                L_BUYER.BUYER = "000001"
            Else
                L_BUYER.BUYER = Format(cmd.ExecuteScalar(), "00000#")
            End If

            ' Codes must fit six digits: a returned 1000000 formats as seven digits, fails this
            ' test and closes the form instead of offering the code.
            If CInt(L_BUYER.BUYER) > 999999 Then
                Call MsgBoxEx("해당 [데이터]의 [코드값]이 형식에 맞지 않습니다.", _MSG_STYLE.msgOkOnly, "KEY COUNT", Nothing, Nothing, "", "", "")
                Me.Close()
            Else
                '-----
                W_BUYER.BUYER = L_BUYER.BUYER
                objBUYER.Data = W_BUYER.BUYER
            End If
        Catch ex As Exception
            Call MsgLogBox(ex)
        End Try
    End Sub

#End Region

#Region "검색(SEARCH)"
    Private Function DATA_SEARCH01() As Boolean
        Dim dr As SqlDataReader = Nothing

        Try
            dr = PrcDR("SP_ISUD_BUYER_SEARCH_1", cn, Pub.SAJ, L_BUYER.BUYER)

            ' With no matching row, btnBR2's click handler runs and the function ends without a
            ' Return, so it yields the default False.
            If dr.HasRows = False Then
                btnBR2.PerformClick()
            Else
                dr.Read()
                Call MOVE_BUYER(dr)
                W_BUYER = D_BUYER

                objBUYER.Data = W_BUYER.BUYER
                objBNAME.Data = W_BUYER.BNAME
                ' ORD_CHK codes map to list positions, 001 to 1 and 002 to 2; any other value
                ' leaves the list unchanged. DATA_MOVE applies the reverse mapping.
                If W_BUYER.ORD_CHK = "001" Then
                    objOrdChk.SelectIndex = 1
                ElseIf W_BUYER.ORD_CHK = "002" Then
                    objOrdChk.SelectIndex = 2
                End If
                If W_BUYER.XCHK <> "" Then
                    ' XCHK is held as text and converted implicitly to the list index; an empty
                    ' value leaves the selection untouched.
                    objXCHK.SelectIndex = W_BUYER.XCHK
                End If
                objREMK.Data = W_BUYER.REMK

                Return (True)
            End If
        Catch ex As Exception
            Call MsgLogBox(ex)
            Return (False)
        Finally
            dr.Close()
        End Try
    End Function

    Private Function DATA_SEARCH02() As Boolean
        Try
            Dim Row01 As Integer = 0

            Call SPR_CLEAR(vS1, 0, 1, 1)
            Call SPR_CLEAR(vS1, 0, 100, 100)
            ' The grid stays hidden while it is cleared and refilled.
            vS1.Visible = False

            DS01 = PrcDS("SP_ISUD_BUYERBOM_SEARCH_1", cn, Pub.SAJ, L_BUYER.BUYER)

            If DS01.Tables(0).Rows.Count = 0 Then
                vS1.Visible = True
            Else
                Dsu01 = DS01.Tables(0).Rows.Count

                ' Only results above 10000 rows get a progress bar, while PRG_VALUE is still
                ' called for every row.
                If Dsu01 > 10000 Then
                    Call PRG_SET(prg, Me, Dsu01)
                End If

                vS1.Visible = False
                Row01 = 0
                For Each DR01 As DataRow In DS01.Tables(0).Rows
                    Call PRG_VALUE(prg, Row01 + 1)
                    ' Each DIVNAME goes into column 0 of the next row in the order the procedure
                    ' returns them, and that row order becomes the BSEQ order when saved.
                    Call setData(vS1, 0, Row01, DR01.Item("DIVNAME"), "", False)
                    Row01 += 1
                Next
                Call SPR_END(vS1)
            End If
            Return (True)
        Catch ex As Exception
            Call MsgLogBox(ex)
            Return (False)
        End Try
    End Function
#End Region

#Region "CHECK"
    Protected Overrides Function DATA_CHECK() As Boolean
        Try
            Dim Row01 As Integer = 0
            Dim TEXT_APOSTROPHE01 As String = "[Division]에 잘못된 인용부호 '가 입력되었습니다."

            ' Buyer code and buyer name are both required before the grid is checked.
            If OBJ_CHK("바이어코드", objBUYER, errMain, True) = False Then
                Return (False)
            End If
            '-----------------------------
            If OBJ_CHK("바이어명", objBNAME, errMain, True) = False Then
                Return (False)
            End If
            '-----------------------------
            errMain.Dispose()
            '-----------------------------
            For Row01 = 0 To vS1.ActiveSheet.RowCount - 1
                ' Apostrophes are refused in division names. False is returned only when the grid
                ' is enabled and visible; otherwise the message is shown, scanning continues, and
                ' the method can still return True.
                If InStr(getData(vS1, 0, Row01), "'") > 0 Then
                    Call MsgBoxEx(TEXT_APOSTROPHE01, _MSG_STYLE.msgOkOnly, "DATA_CHECK", vS1, errMain, "", "", "")

                    If vS1.Enabled = True And vS1.Visible = True Then
                        vS1.ActiveSheet.SetActiveCell(Row01, 0)
                        vS1.Focus()
                        Return (False)
                    End If
                End If
            Next
            '-----------------------------
            Return (True)
        Catch ex As Exception
            Call MsgLogBox(ex)
            Return (False)
        End Try
    End Function
#End Region

#Region "이동(MOVE)"
    ''' <summary>
    ''' W_BUYER is rebuilt entirely from the controls, so any field not set below takes its value
    ''' from D_BUYER after CLEAR_BUYER rather than from the row loaded earlier.
    ''' </summary>
    Protected Overrides Function DATA_MOVE() As Boolean
        Call CLEAR_BUYER()

        W_BUYER = D_BUYER

        W_BUYER.SJCODE = Pub.SAJ
        W_BUYER.BUYER = objBUYER.Data
        W_BUYER.BNAME = objBNAME.Data

        ' An index of -1 means nothing is chosen, and XCHK keeps its reset value.
        If objXCHK.SelectIndex >= 0 Then
            W_BUYER.XCHK = objXCHK.SelectIndex
        End If

        ' With no order type selected only a warning appears; saving goes on with ORD_CHK left at
        ' its reset value.
        If objOrdChk.SelectIndex = 1 Then
            W_BUYER.ORD_CHK = "001"
        ElseIf objOrdChk.SelectIndex = 2 Then
            W_BUYER.ORD_CHK = "002"
        Else
            MsgBox("[구분]을 체크하여 주십시오")
        End If
        W_BUYER.REMK = objREMK.Data

        ' Delete mode sets no audit field.
        Select Case wJOB
            Case _JOB.insert
                W_BUYER.INS_SANO = Pub.SAN
            Case _JOB.update
                W_BUYER.UP_DATE = Pub.DAT
                W_BUYER.UP_SANO = Pub.SAN
            Case _JOB.delete
        End Select
    End Function

    ''' <summary>
    ''' Replaces the buyer's division list: all stored rows for the buyer are deleted first, then
    ''' each non-blank grid row is inserted, so the saved list always matches the grid.
    ''' </summary>
    Private Function DATA_MOVE_WRITE() As Boolean
        Try
            Dim Row01 As Integer = 0
            Dim Dsu02 As Integer = 0

            SQL = "DELETE FROM T_BUYERBOM "
            SQL = SQL & " WHERE SJCODE = @SJCODE "
            SQL = SQL & "   AND BUYER  = @BUYER "
            cmd = New SqlCommand(SQL, cn)
            cmd.Parameters.AddWithValue("@SJCODE", Pub.SAJ)
            cmd.Parameters.AddWithValue("@BUYER", W_BUYER.BUYER)
            cmd.ExecuteNonQuery()

            For Row01 = 0 To vS1.ActiveSheet.Rows.Count - 1
                ' Blank rows are skipped without using a number, so grid rows A, blank, B are
                ' saved as BSEQ 01 and 02; the 0# format pads to two digits but leaves 100 and up
                ' as three digits.
                If getData(vS1, 0, Row01) <> "" Then
                    Dsu02 = Dsu02 + 1
                    Call CLEAR_BUYERBOM()
                    W_BUYERBOM = D_BUYERBOM
                    W_BUYERBOM.SJCODE = Pub.SAJ
                    W_BUYERBOM.BUYER = W_BUYER.BUYER
                    W_BUYERBOM.BSEQ = Format(Dsu02, "0#")
                    W_BUYERBOM.DIVNAME = getData(vS1, 0, Row01)
                    ' A negative insert result stops at once with False, and the rows deleted and
                    ' inserted earlier in this call stay as they are.
                    If INSERT_BUYERBOM(W_BUYERBOM) < 0 Then Return (False)
                End If
            Next
            Return (True)
        Catch ex As Exception
            Call MsgLogBox(ex)
            Return (False)
        End Try
    End Function
#End Region

#Region "쓰기(WRITE)"
    Protected Overrides Function DATA_INSERT() As Boolean
        Try
            ' Order matters: validation, then DATA_MOVE to fill W_BUYER, then duplicate checks on
            ' code and name, then the header insert; the division list is written only when that
            ' insert reports affected rows, and its result becomes this method's result.
            If DATA_CHECK() = False Then
                Return (False)
            End If
            '-----------------------------
            Call DATA_MOVE()
            If SEARCH_BUYER(Pub.SAJ, W_BUYER.BUYER) = True Then
                ' On a duplicate code or name, KEY_COUNT puts a fresh code into the key control
                ' for the next attempt.
                Call MsgBoxEx("해당 [바이어코드]는 이미 등록되어 있는 데이터입니다.", _MSG_STYLE.msgOkOnly, "DATA_INSERT", objBUYER, errMain, "", "", "")
                Call KEY_COUNT()
                Return (False)
            End If
            '-----------------------------
            If SEARCH_BUYER_2(Pub.SAJ, W_BUYER.BNAME) = True Then
                Call MsgBoxEx("해당 [바이어명]은 이미 등록되어 있는 데이터입니다.", _MSG_STYLE.msgOkOnly, "DATA_INSERT", objBNAME, errMain, "", "", "")
                Call KEY_COUNT()
                Return (False)
            End If
            '-----------------------------
            If INSERT_BUYER(W_BUYER) > 0 Then
                '-----
                Return DATA_MOVE_WRITE()
            End If
            '-----------------------------
            Return (False)
        Catch ex As Exception
            Call MsgLogBox(ex)
            Return (False)
        End Try
    End Function

    Protected Overrides Function DATA_UPDATE() As Boolean
        Try
            If DATA_CHECK() = False Then
                Return (False)
            End If
            '-----------------------------
            Call DATA_MOVE()
            '-----------------------------
            SQL = " SELECT COUNT(*) FROM T_BUYER "
            ' The name must be unique among the other buyers of the same Pub.SAJ, and the buyer's
            ' own code is excluded so keeping the current name passes. For example, renaming
            ' 000005 to a name used by 000003 counts 1 and is refused.
            SQL = SQL & " WHERE SJCODE = @SJCODE "
            SQL = SQL & "   AND BNAME  = @BNAME "
            SQL = SQL & "   AND BUYER <> @BUYER "
            '-----------------------------
            cmd = New SqlCommand(SQL, cn)
            cmd.Parameters.AddWithValue("@SJCODE", Pub.SAJ)
            cmd.Parameters.AddWithValue("@BNAME", Trim(W_BUYER.BNAME))
            cmd.Parameters.AddWithValue("@BUYER", Trim(W_BUYER.BUYER))
            If cmd.ExecuteScalar() > 0 Then
                Call MsgBoxEx("해당 [바이어명]은 이미 등록되어 있는 데이터입니다.", _MSG_STYLE.msgOkOnly, "DATA_UPDATE", objBNAME, errMain, "", "", "")
                Return (False)
            Else
                '-----------------------------

                If UPDATE_BUYER(W_BUYER) > 0 Then
                    ' The division list is rewritten only after UPDATE_BUYER reports affected
                    ' rows.
                    Return DATA_MOVE_WRITE()
                End If
                Return (False)
            End If

        Catch ex As Exception
            Call MsgLogBox(ex)
            Return (False)
        End Try
    End Function

    Protected Overrides Function DATA_DELETE() As Boolean
        Try
            ' Delete uses W_BUYER as loaded by DATA_SEARCH01, with no check or DATA_MOVE step;
            ' DELETE_BUYER's result is not examined, so only an exception makes this return False.
            Call DELETE_BUYER(W_BUYER)

            ' The division rows are removed with the same statement DATA_MOVE_WRITE uses, keyed on
            ' Pub.SAJ and the buyer code.
            SQL = "DELETE FROM T_BUYERBOM "
            SQL = SQL & " WHERE SJCODE = @SJCODE "
            SQL = SQL & "   AND BUYER  = @BUYER "
            cmd = New SqlCommand(SQL, cn)
            cmd.Parameters.AddWithValue("@SJCODE", Pub.SAJ)
            cmd.Parameters.AddWithValue("@BUYER", W_BUYER.BUYER)
            cmd.ExecuteNonQuery()

            Return (True)
        Catch ex As Exception
            Call MsgLogBox(ex)
            Return (False)
        End Try
    End Function
#End Region

End Class
