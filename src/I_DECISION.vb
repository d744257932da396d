' Provides a form for creating, viewing, editing and deleting one T_DECISION header record
' together with up to seven ordered person rows in T_DECISIONBOM, stored as DSEQ "01" to "07". The
' job mode passed to the constructor decides what Load does. Insert proposes the next code through
' KEY_COUNT, while the other modes read the header with DATA_SEARCH01 and then the person rows
' with DATA_SEARCH02. btnBR1 commits the work according to that same mode and reports a result
' code through Pipe.RetValue. Every save runs DATA_CHECK, then DATA_MOVE, then writes the header,
' deletes the existing child rows and inserts the filled slots again.
Imports System.Data.SqlClient

Public Class I_DECISION
    ''' <summary>
    ''' Mode fixed at construction; both Load and btnBR1 branch on it, so it must not change while
    ''' the form is open.
    ''' </summary>
    Private wJOB As _JOB

    ''' <summary>
    ''' L_DECISION holds the key the form was opened with and is used by the searches and by
    ''' DATA_DELETE. W_DECISION is the working copy, filled either from the database or from the
    ''' controls.
    ''' </summary>
    Private W_DECISION, L_DECISION As T_DECISION.T_DECISION_AREA
    Private W_DECISIONBOM As T_DECISIONBOM.T_DECISIONBOM_AREA
    ''' <summary>
    ''' Holds the seven person slots built by DATA_MOVE; index k becomes DSEQ k+1 written with two
    ''' digits, so index 0 is "01" and index 6 is "07".
    ''' </summary>
    Private A_DECISIONBOM() As T_DECISIONBOM.T_DECISIONBOM_AREA

    ''' <summary>
    ''' The default DCODE "000000" is used when opening in insert mode, where KEY_COUNT replaces it.
    ''' Setting Pipe.Response gives the caller a reference back to this form.
    ''' </summary>
    Public Sub New(ByVal w As _JOB, ByRef Value As C_Pipe, Optional ByVal DCODE As String = "000000")

        ' 이 호출은 디자이너에 필요합니다.
        InitializeComponent()

        ' InitializeComponent() 호출 뒤에 초기화 코드를 추가하세요.
        wJOB = w
        ' The company code and SANO come from the session values in M_L_VAR.Pub, not from the
        ' caller.
        L_DECISION.SJCODE = M_L_VAR.Pub.SAJ
        L_DECISION.SANO = M_L_VAR.Pub.SAN
        L_DECISION.DCODE = DCODE
        Pipe = Value
        Pipe.Response = Me
    End Sub

    Private Sub I_DECISION_Load(sender As Object, e As EventArgs) Handles Me.Load
        FORM_INIT()
        DATA_INIT()

        ' Insert only needs a fresh code. The other modes load the stored record, disabling the
        ' header panel first so its key fields cannot be edited.
        Select Case wJOB
            Case _JOB.insert
                ' 일차 데이터 조회
                KEY_COUNT()
            Case _JOB.search, _JOB.update, _JOB.delete
                ' 기본데이터 조회
                pnlMain1.Enabled = False
                ' DATA_SEARCH01 returns False when no header row exists or the read fails, and
                ' Close is requested in that case. DATA_SEARCH02 then fills the person slots in
                ' DSEQ order.
                If DATA_SEARCH01() = False Then Me.Close()
                DATA_SEARCH02()
        End Select
    End Sub

    ''' <summary>
    ''' Form 기초값 설정
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub FORM_INIT()
        ' Applies the mode-specific control setup and the window caption before the panels are
        ' cleared.
        M_L_CTRL.ISUD_SET(Me, wJOB, My.rs.Name.rsI_Decision & "[I_DECISION]")

        objDCODE.TabStop = False
        M_L_CTRL.CTR_CLEAR(pnlMain1)
        M_L_CTRL.CTR_CLEAR(pnlMain2)
        M_L_CTRL.CTR_CLEAR(pnlMain3)
    End Sub

    ''' <summary>
    ''' Data 기초값 설정
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DATA_INIT()
        ' Resets the shared default record and copies it into W_DECISION, so no values remain from
        ' an earlier record.
        T_DECISION.CLEAR_DECISION()
        W_DECISION = T_DECISION.D_DECISION
    End Sub

    Private Sub btnBR1_Click(sender As Object, e As EventArgs) Handles btnBR1.Click
        Select Case wJOB
            Case _JOB.insert
                ' After a successful insert the form resets and proposes the next code, so the
                ' user can enter another record without reopening. RetValue "1" tells the caller
                ' that something was added.
                If DATA_INSERT() = True Then
                    ' 기초값 설정
                    FORM_INIT()
                    DATA_INIT()
                    ' 일차 데이터 조회
                    KEY_COUNT()
                    ' 작업결과 전달
                    Pipe.RetValue = "1"
                    objDCODE.Focus()
                End If
            ' Search mode writes nothing to the database; it only returns "2" and closes.
            Case _JOB.search
                Pipe.RetValue = "2"
                Me.Close()
            Case _JOB.update
                If DATA_UPDATE() = True Then
                    ' 작업결과 전달
                    Pipe.RetValue = "3"
                    Me.Close()
                End If
            Case _JOB.delete
                If DATA_DELETE() = True Then
                    ' 작업결과 전달
                    Pipe.RetValue = "4"
                    Me.Close()
                End If
        End Select
    End Sub

    Private Sub obj_btnTitleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles objSANO1.btnTitleClick, objSANO2.btnTitleClick, objSANO3.btnTitleClick, _
    objSANO4.btnTitleClick, objSANO5.btnTitleClick, objSANO6.btnTitleClick, objSANO7.btnTitleClick

        ' Each title button opens the lookup for its own slot. The sender is matched against all
        ' seven buttons, and only the one that was clicked takes effect.
        If sender.Equals(objSANO1.btnTitle) = True Then M_L_CODE.OBJ_SANO(objSANO1, Keys.F1, "", "")
        If sender.Equals(objSANO2.btnTitle) = True Then M_L_CODE.OBJ_SANO(objSANO2, Keys.F1, "", "")
        If sender.Equals(objSANO3.btnTitle) = True Then M_L_CODE.OBJ_SANO(objSANO3, Keys.F1, "", "")
        If sender.Equals(objSANO4.btnTitle) = True Then M_L_CODE.OBJ_SANO(objSANO4, Keys.F1, "", "")
        If sender.Equals(objSANO5.btnTitle) = True Then M_L_CODE.OBJ_SANO(objSANO5, Keys.F1, "", "")
        If sender.Equals(objSANO6.btnTitle) = True Then M_L_CODE.OBJ_SANO(objSANO6, Keys.F1, "", "")
        If sender.Equals(objSANO7.btnTitle) = True Then M_L_CODE.OBJ_SANO(objSANO7, Keys.F1, "", "")
    End Sub

    ''' <summary>
    ''' 일련번호 자동증가(숫자형)
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub KEY_COUNT()
        Try
            ' Asks the database function getDECISION for the next code for this company and SANO,
            ' with single quotes doubled inside the literals. ExecuteScalar runs once for the null
            ' test and again for the value. A null result gives "000001", and a result of 42
            ' formats as "000042".
            M_L_VAR.SQL = "SELECT DBO.getDECISION('" & Replace(M_L_VAR.Pub.SAJ, "'", "''") & "' ,'" & Replace(M_L_VAR.Pub.SAN, "'", "''") & "' ) AS MAX_CODE "
            M_L_VAR.cmd = New SqlCommand(M_L_VAR.SQL, M_L_VAR.cn)

            If IsDBNull(M_L_VAR.cmd.ExecuteScalar) = True Then
                L_DECISION.DCODE = "000001"
            Else
                L_DECISION.DCODE = Format(M_L_VAR.cmd.ExecuteScalar, "00000#")
            End If

            ' A result of 1000000 formats to seven digits and fails this test, so a message is
            ' shown and the form closes instead of accepting the code.
            If CInt(L_DECISION.DCODE) > 999999 Then
                M_CTR.MsgBoxEx("해당 [데이터]의 [코드값]이 형식에 맞지 않습니다.", _MSG_STYLE.OKOnly, "KEY COUNT", Nothing, Nothing, "", "", "")
                Me.Close()
            Else
                W_DECISION.DCODE = L_DECISION.DCODE
                objDCODE.Data = W_DECISION.DCODE
            End If
        Catch Ex As Exception
            M_CTR.MsgLogBox(Ex)
        End Try
    End Sub

    ''' <summary>
    ''' sub data search
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function DATA_SEARCH01() As Boolean
        Try
            ' The header is looked up by SJCODE and DCODE only, and only the first matching row is
            ' used. With no row, btnBR2 is clicked and the function ends without a Return, so it
            ' yields False.
            M_L_VAR.SQL = " SELECT * FROM T_DECISION A "
            M_L_VAR.SQL &= " WHERE A.SJCODE = '" & Replace(L_DECISION.SJCODE, "'", "''") & "' "
            M_L_VAR.SQL &= "   AND A.DCODE  = '" & Replace(L_DECISION.DCODE, "'", "''") & "' "
            M_L_VAR.DS01 = M_G_DB.SqlDS(M_L_VAR.SQL, M_L_VAR.cn)

            If M_L_VAR.DS01.Tables(0).Rows.Count = 0 Then
                btnBR2.PerformClick()
            Else
                For Each DROW As DataRow In M_L_VAR.DS01.Tables(0).Rows
                    T_DECISION.MOVE_DECISION(DROW)
                    W_DECISION = T_DECISION.D_DECISION

                    objDCODE.Data = W_DECISION.DCODE
                    objDCODE.Code = W_DECISION.DCODE
                    objDNAME.Data = W_DECISION.DNAME
                    ' An empty XCHK leaves the selector as CTR_CLEAR set it; any other value is
                    ' used as the selected index.
                    If W_DECISION.XCHK <> "" Then objXCHK.SelectIndex = W_DECISION.XCHK
                    objREMK.Data = W_DECISION.REMK
                    Return True
                Next
            End If
        Catch Ex As Exception
            M_CTR.MsgLogBox(Ex)
            Return False
        End Try
    End Function

    Private Function DATA_SEARCH02() As Boolean
        Try
            Dim RW As DataRow = Nothing
            ' Because this is an inner join to T_PERSON, rows whose PERSON has no matching SANO
            ' are not returned. APPROVALCHK is non-empty as soon as any T_APPROVALBOM row uses
            ' this DCODE, so it has the same value on every row.
            M_L_VAR.SQL = " SELECT A.*, ISNULL(Z1.SNAME, '') AS SNAME "
            M_L_VAR.SQL &= " , isnull((select top 1 dcode from t_approvalbom where dcode = a.dcode) ,'') AS APPROVALCHK "
            M_L_VAR.SQL &= "  FROM T_DECISIONBOM A, T_PERSON Z1 "
            M_L_VAR.SQL &= " WHERE A.SJCODE = '" & Replace(L_DECISION.SJCODE, "'", "''") & "' "
            M_L_VAR.SQL &= "   AND A.DCODE  = '" & Replace(L_DECISION.DCODE, "'", "''") & "' "
            M_L_VAR.SQL &= "   AND A.PERSON = Z1.SANO "
            M_L_VAR.SQL &= " ORDER BY A.DSEQ "
            M_L_VAR.DS01 = M_G_DB.SqlDS(M_L_VAR.SQL, M_L_VAR.cn)

            If M_L_VAR.DS01.Tables(0).Rows.Count = 0 Then
                Return False
            Else
                For Each RW In M_L_VAR.DS01.Tables(0).Rows
                    T_DECISIONBOM.MOVE_DECISIONBOM(RW)
                    W_DECISIONBOM = T_DECISIONBOM.D_DECISIONBOM

                    ' Once the code appears in T_APPROVALBOM, btnBL1 is disabled and each slot
                    ' loaded from a row is locked, while any empty slots stay editable.
                    If Trim(RW("APPROVALCHK")) <> "" Then btnBL1.Enabled = False
                    ' Rows whose DSEQ falls outside "01" to "07" match no case and are ignored. An
                    ' empty result set returns False, but the caller in Load does not check it.
                    Select Case W_DECISIONBOM.DSEQ
                        Case "01"
                            objSANO1.Data = RW("SNAME")
                            objSANO1.Code = W_DECISIONBOM.PERSON
                            If Trim(RW("APPROVALCHK")) <> "" Then
                                objSANO1.Enabled = False
                            End If

                        Case "02"
                            objSANO2.Data = RW("SNAME")
                            objSANO2.Code = W_DECISIONBOM.PERSON
                            If Trim(RW("APPROVALCHK")) <> "" Then
                                objSANO2.Enabled = False
                            End If
                        Case "03"
                            objSANO3.Data = RW("SNAME")
                            objSANO3.Code = W_DECISIONBOM.PERSON
                            If Trim(RW("APPROVALCHK")) <> "" Then
                                objSANO3.Enabled = False
                            End If
                        Case "04"
                            objSANO4.Data = RW("SNAME")
                            objSANO4.Code = W_DECISIONBOM.PERSON
                            If Trim(RW("APPROVALCHK")) <> "" Then
                                objSANO4.Enabled = False
                            End If
                        Case "05"
                            objSANO5.Data = RW("SNAME")
                            objSANO5.Code = W_DECISIONBOM.PERSON
                            If Trim(RW("APPROVALCHK")) <> "" Then
                                objSANO5.Enabled = False
                            End If
                        Case "06"
                            objSANO6.Data = RW("SNAME")
                            objSANO6.Code = W_DECISIONBOM.PERSON
                            If Trim(RW("APPROVALCHK")) <> "" Then
                                objSANO6.Enabled = False
                            End If
                        Case "07"
                            objSANO7.Data = RW("SNAME")
                            objSANO7.Code = W_DECISIONBOM.PERSON
                            If Trim(RW("APPROVALCHK")) <> "" Then
                                objSANO7.Enabled = False
                            End If
                    End Select
                Next
            End If
            Return True
        Catch Ex As Exception
            M_CTR.MsgLogBox(Ex)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Both the code and the name are required, and checking stops at the first control that fails;
    ''' the person slots are not validated.
    ''' </summary>
    Protected Overrides Function DATA_CHECK() As Boolean
        Try
            If M_L_CTRL.OBJ_CHK("결재코드", objDCODE, errMain, True) = False Then Return False
            If M_L_CTRL.OBJ_CHK("결재라인명", objDNAME, errMain, True) = False Then Return False

            Return True
        Catch Ex As Exception
            M_CTR.MsgLogBox(Ex)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Rebuilds W_DECISION from a cleared default plus the session company and SANO, so no field
    ''' from a previously loaded record is carried over.
    ''' </summary>
    Protected Overrides Function DATA_MOVE() As Boolean
        Dim k As Integer = 0

        T_DECISION.CLEAR_DECISION()
        W_DECISION = T_DECISION.D_DECISION
        W_DECISION.SJCODE = M_L_VAR.Pub.SAJ
        W_DECISION.SANO = M_L_VAR.Pub.SAN
        W_DECISION.DCODE = objDCODE.Data
        W_DECISION.DNAME = objDNAME.Data
        If objXCHK.SelectIndex >= 0 Then W_DECISION.XCHK = objXCHK.SelectIndex
        W_DECISION.REMK = objREMK.Data

        T_DECISIONBOM.CLEAR_DECISIONBOM()
        W_DECISIONBOM = T_DECISIONBOM.D_DECISIONBOM
        ' ReDim with upper bound 6 creates seven fresh elements. Every slot gets the key, but
        ' PERSON and DSEQ are set only when both Code and Data are non-empty. If slots 1 and 3 are
        ' filled and slot 2 is blank, rows "01" and "03" are saved and "02" is left out.
        ReDim A_DECISIONBOM(6)

        For k = 0 To 6
            A_DECISIONBOM(k).SJCODE = M_L_VAR.Pub.SAJ
            A_DECISIONBOM(k).SANO = M_L_VAR.Pub.SAN
            A_DECISIONBOM(k).DCODE = objDCODE.Data
        Next

        If objSANO1.Code <> "" AndAlso objSANO1.Data <> "" Then
            A_DECISIONBOM(0).PERSON = objSANO1.Code
            A_DECISIONBOM(0).DSEQ = "01"
        End If
        If objSANO2.Code <> "" AndAlso objSANO2.Data <> "" Then
            A_DECISIONBOM(1).PERSON = objSANO2.Code
            A_DECISIONBOM(1).DSEQ = "02"
        End If
        If objSANO3.Code <> "" AndAlso objSANO3.Data <> "" Then
            A_DECISIONBOM(2).PERSON = objSANO3.Code
            A_DECISIONBOM(2).DSEQ = "03"
        End If
        If objSANO4.Code <> "" AndAlso objSANO4.Data <> "" Then
            A_DECISIONBOM(3).PERSON = objSANO4.Code
            A_DECISIONBOM(3).DSEQ = "04"
        End If
        If objSANO5.Code <> "" AndAlso objSANO5.Data <> "" Then
            A_DECISIONBOM(4).PERSON = objSANO5.Code
            A_DECISIONBOM(4).DSEQ = "05"
        End If
        If objSANO6.Code <> "" AndAlso objSANO6.Data <> "" Then
            A_DECISIONBOM(5).PERSON = objSANO6.Code
            A_DECISIONBOM(5).DSEQ = "06"
        End If
        If objSANO7.Code <> "" AndAlso objSANO7.Data <> "" Then
            A_DECISIONBOM(6).PERSON = objSANO7.Code
            A_DECISIONBOM(6).DSEQ = "07"
        End If

    End Function

    ''' <summary>
    ''' Validation runs first, then a lookup for an existing code. On a duplicate, a message is
    ''' shown and a new code is proposed, and False keeps the form open for another try.
    ''' </summary>
    Protected Overrides Function DATA_INSERT() As Boolean
        Try
            Dim k As Integer = 0
            If DATA_CHECK() = False Then Return False

            DATA_MOVE()

            If T_DECISION.SEARCH_DECISION(M_L_VAR.Pub.SAJ, M_L_VAR.Pub.SAN, W_DECISION.DCODE) = True Then
                M_CTR.MsgBoxEx(String.Format(My.rs.Msg.rsM_0006, "결재코드"), _MSG_STYLE.OKOnly, "DATA_INSERT", objDCODE, errMain, "", "", "")
                KEY_COUNT()
                Return False
            End If

            T_DECISION.INSERT_DECISION(W_DECISION)

            ' Removes any child rows already stored under this company, SANO and code before the
            ' new set is inserted, so rows left from earlier writes are cleared.
            T_DECISIONBOM.DELETE_DECISIONBOM(True, " WHERE SJCODE = '" & Replace(W_DECISION.SJCODE, "'", "''") & "' " & _
                                                   " AND SANO   = '" & Replace(W_DECISION.SANO, "'", "''") & "' " & _
                                                   " AND DCODE  = '" & Replace(W_DECISION.DCODE, "'", "''") & "' ")
            ' Only slots with a non-empty PERSON become rows; blank slots produce nothing.
            If Not IsNothing(A_DECISIONBOM) Then
                For k = 0 To UBound(A_DECISIONBOM)
                    If A_DECISIONBOM(k).PERSON <> "" Then T_DECISIONBOM.INSERT_DECISIONBOM(A_DECISIONBOM(k))
                Next
            End If

            Return True
        Catch Ex As Exception
            M_CTR.MsgLogBox(Ex)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Update skips the duplicate-code check. Its child delete filters on SJCODE and DCODE only, so
    ''' it removes rows for this code under any SANO before the filled slots are inserted again.
    ''' </summary>
    Protected Overrides Function DATA_UPDATE() As Boolean
        Try
            Dim k As Integer = 0
            If DATA_CHECK() = False Then Return False

            DATA_MOVE()

            T_DECISION.UPDATE_DECISION(W_DECISION)

            T_DECISIONBOM.DELETE_DECISIONBOM(True, " WHERE SJCODE = '" & Replace(W_DECISION.SJCODE, "'", "''") & "' " & _
                                                   " AND DCODE  = '" & Replace(W_DECISION.DCODE, "'", "''") & "' ")
            If Not IsNothing(A_DECISIONBOM) Then
                For k = 0 To UBound(A_DECISIONBOM)
                    If A_DECISIONBOM(k).PERSON <> "" Then T_DECISIONBOM.INSERT_DECISIONBOM(A_DECISIONBOM(k))
                Next
            End If

            Return True
        Catch Ex As Exception
            M_CTR.MsgLogBox(Ex)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Deletes by the key the form was opened with, not by the current control values, and runs no
    ''' DATA_CHECK. The child delete also filters on SANO.
    ''' </summary>
    Protected Overrides Function DATA_DELETE() As Boolean
        Try
            T_DECISION.DELETE_DECISION(L_DECISION)
            T_DECISIONBOM.DELETE_DECISIONBOM(True, " WHERE SJCODE = '" & Replace(L_DECISION.SJCODE, "'", "''") & "' " & _
                                             " AND SANO   = '" & Replace(L_DECISION.SANO, "'", "''") & "' " & _
                                             " AND DCODE  = '" & Replace(L_DECISION.DCODE, "'", "''") & "' ")
            Return True
        Catch Ex As Exception
            M_CTR.MsgLogBox(Ex)
            Return False
        End Try
    End Function

End Class
