''' <summary>
''' A dialog that adds, views, edits or deletes one basic code record, with the job passed to the
''' constructor choosing the mode. The constructor formats the KSEL/KCODE key into L_BASIC and
''' checks that it exists. Load then either shows the group name and the next code from KEY_COUNT
''' (insert) or fills the screen from DATA_SEARCH01. The run button calls DATA_INSERT, DATA_UPDATE
''' or DATA_DELETE, each of which first rebuilds W_BASIC from the screen through DATA_MOVE, and
''' reports the outcome through Pipe.RetValue as "1" to "4".
''' </summary>
Public Class I_BASIC
    Inherits Calvenex.B_ISUD0

#Region "변수 선언"
    Dim wJOB As _JOB

    Dim W_BASIC As T_BASIC.T_BASIC_AREA
    Dim L_BASIC As T_BASIC.T_BASIC_AREA

#End Region

#Region "기본 함수"

    Sub New(ByVal w As B_ISUD0._JOB, ByRef Value As C_Pipe,
            Optional ByVal KSEL As String = "000", Optional ByVal KCODE As String = "000")

        '디자이너에서 초기화한 폼 크기값
        MyBase.New()

        '메인폼의 컨트롤, 컴포넌트를 초기화합니다.
        Call InitializeComponent()

        wJOB = w

        ' KSEL is padded to at least three digits, so "5" becomes "005" and "301" stays "301".
        ' CInt throws on a non-numeric argument.
        L_BASIC.KSEL = Format(CInt(KSEL), "00#")
        ' Codes in group 301 get four digits and all other groups three: KSEL "301" with KCODE "7"
        ' gives "0007", and KSEL "12" with KCODE "7" gives "007".
        L_BASIC.KCODE = Format(CInt(KCODE), IIf(Format(CInt(KSEL), "00#") = "301", "000#", "00#"))

        ' Insert mode checks the group's header row, which is stored under KSEL "000" with the
        ' group number as its code. Other modes check the exact record. On a miss the form closes
        ' from inside the constructor.
        Select Case wJOB
            Case _JOB.insert
                If Not T_BASIC.SEARCH_BASIC(Pub.SAJ, "000", L_BASIC.KSEL) Then MsgBoxEx("[인수]가 잘못되었습니다.", , Nothing, Nothing, Nothing, "", "", "") : Me.Close()
            Case Else
                If Not T_BASIC.SEARCH_BASIC(Pub.SAJ, L_BASIC.KSEL, L_BASIC.KCODE) Then MsgBoxEx("[인수]가 잘못되었습니다.", , Nothing, Nothing, Nothing, "", "", "") : Me.Close()
        End Select

        ' The RetValue set by the run button goes back through this same Pipe object.
        Me.Pipe = Value
        Me.Pipe.Response = Me

    End Sub

    Private Sub I_BASIC_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Both clears run before any mode fills the screen, so nothing from an earlier record is
        ' left in the controls or in W_BASIC.
        FORM_INIT()                 '폼 클리어
        DATA_INIT()                 '자료 클리어

        Select Case wJOB
            Case _JOB.insert
                ' The group's header row supplies the group name and its XCHK default. XCHK is a
                ' numeric string used as a list index, and when it is empty the selection is left
                ' as it is.
                If T_BASIC.SEARCH_BASIC(Pub.SAJ, "000", L_BASIC.KSEL) Then
                    If T_BASIC.D_BASIC.XCHK <> "" Then objXCHK.SelectIndex = CInt(T_BASIC.D_BASIC.XCHK)
                    objKSEL.Data = T_BASIC.D_BASIC.KNAME
                    KEY_COUNT()
                End If

            Case _JOB.search
                ' Non-insert modes lock the key panel so the group and code cannot change. If the
                ' record can no longer be read, the form closes.
                pnlMain1.Enabled = False
                If Not DATA_SEARCH01() Then Me.Close()

            Case _JOB.update
                btnBL1.Enabled = False : btnBL1.Enabled = True
                pnlMain1.Enabled = False
                If Not DATA_SEARCH01() Then Me.Close()

            Case _JOB.delete
                btnBL1.Enabled = False : btnBL1.Enabled = True
                pnlMain1.Enabled = False
                If Not DATA_SEARCH01() Then Me.Close()

        End Select

    End Sub

#End Region

#Region "화면 초기화"

    Private Sub FORM_INIT()

        Call ISUD_SET(Me, wJOB, My.rs.Name.rsI_Basic & "[I_BASIC]")

        ' The code is filled by KEY_COUNT, so it is left out of the tab order.
        objKCODE.TabStop = False

        objKCODE.DataClear()    '코드

        CTR_CLEAR(pnlMain2)
        CTR_CLEAR(pnlMain3)
        CTR_CLEAR(pnlMain4)

        ' LCODE and MCODE only display names taken from the search row.
        objLCODE.Enabled = False
        objMCODE.Enabled = False

    End Sub
#End Region

#Region "자료 초기화"

    Private Sub DATA_INIT()

        T_BASIC.CLEAR_BASIC()       '자료 클리어
        '전역변수를 클리어한뒤 로컬의 전역변수를 다시 설정
        W_BASIC = T_BASIC.D_BASIC
    End Sub
#End Region

#Region "[ 실행 : 실행 버튼 클릭 ]"

    Private Sub btnBR1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                Handles btnBR1.Click

        Select Case wJOB

            ' After a successful insert the form stays open and is reset with the next code, so
            ' another record can be entered. RetValue stays "1".
            Case _JOB.insert
                If DATA_INSERT() Then
                    Call FORM_INIT()            '화면 클리어
                    Call DATA_INIT()            '자료 클리어
                    Call KEY_COUNT()            '코드값 키값

                    '자료 추가성공 [String]에 "1"으로 리턴
                    Pipe.RetValue = "1"

                    objKCODE.Focus()

                End If

            ' Search mode saves nothing, so the button only confirms and closes.
            Case _JOB.search

                '자료 조회성공 [String]에 "2"으로 리턴
                Pipe.RetValue = "2"
                Me.Close()

            Case _JOB.update

                ' Update and delete close only on success. On failure the data routine has already
                ' shown its message and the form stays open.
                If DATA_UPDATE() Then

                    '수정 성공 [String]에 "3"으로 리턴
                    Pipe.RetValue = "3"
                    Me.Close()

                End If

            Case _JOB.delete

                If DATA_DELETE() Then

                    '자료 삭제 성공 [String]에 "4"으로 리턴
                    Pipe.RetValue = "4"
                    Me.Close()

                End If

        End Select

    End Sub

    Private Sub obj_btnClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles objSCODE.btnTitleClick


    End Sub

    Private Sub obj_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles objSCODE.txtTextKeyDown

        If e.KeyCode = Windows.Forms.Keys.Enter Then


        End If

    End Sub

#End Region

#Region "KEY COUNT"

    ''' <summary>
    ''' The value returned by getBASIC for this SJCODE and group becomes the new code shown on
    ''' screen and held in W_BASIC.
    ''' </summary>
    Private Sub KEY_COUNT()     'KSEL 별 MAX 코드번호 조회

        Try
            'SQL문 정의
            SQL = "SELECT DBO.getBASIC(@SJCODE, @KSEL) AS MAX_CODE "

            'SQL문 실행
            cmd = New SqlClient.SqlCommand(SQL, cn)
            cmd.Parameters.AddWithValue("@SJCODE", Pub.SAJ)
            cmd.Parameters.AddWithValue("@KSEL", L_BASIC.KSEL)
            ' A NULL result starts numbering at "001".
            If IsDBNull(cmd.ExecuteScalar) Then
                L_BASIC.KCODE = "001"
            Else
                ' The result is formatted with the same padding rule as the constructor, so 42
                ' gives "042", or "0042" for group 301.
                L_BASIC.KCODE = Format(cmd.ExecuteScalar, IIf(L_BASIC.KSEL = "301", "000#", "00#"))
            End If

            ' Codes above 999999 close the form. A non-numeric result makes CInt throw, and the
            ' exception is logged by the Catch.
            If CInt(L_BASIC.KCODE) > 999999 Then
                MsgBoxEx("해당 [데이터]의 [코드값]이 형식에 맞지 않습니다.", , "KEY COUNT", Nothing, Nothing, "", "", "")
                Me.Close()
            Else
                W_BASIC.KCODE = L_BASIC.KCODE
                '화면에 출력
                objKCODE.Data = W_BASIC.KCODE
            End If


        Catch ex As Exception
            Call MsgLogBox(ex)
        End Try

    End Sub
#End Region

#Region "SEARCH"

    ''' <summary>
    ''' Returns True once a record has been shown. Returns False when no row comes back or when an
    ''' exception is logged, and the caller then closes the form.
    ''' </summary>
    Private Function DATA_SEARCH01() As Boolean

        Try
            'SP_ISUD_BASIC_SEARCH_1 실행
            DS01 = PrcDS("SP_ISUD_BASIC_SEARCH_1", cn, {Pub.SAJ, L_BASIC.KSEL, L_BASIC.KCODE})

            If DS01.Tables(0).Rows.Count = 0 Then

                ' With no rows it clicks btnBR2 and falls through to return False.
                btnBR2.PerformClick()

            Else

                ' Only the first row is used, because the loop returns True on its first pass.
                For Each dtRow As DataRow In DS01.Tables(0).Rows

                    '읽어온값 전역변수에 Move
                    Call T_BASIC.MOVE_BASIC(dtRow)
                    '화면에 출력
                    W_BASIC = T_BASIC.D_BASIC

                    ' The group name comes from the header row, looked up after W_BASIC has been
                    ' taken from the moved row.
                    If T_BASIC.SEARCH_BASIC(Pub.SAJ, "000", L_BASIC.KSEL) Then
                        objKSEL.Data = Trim(T_BASIC.D_BASIC.KNAME)
                    End If
                    objKCODE.Data = Trim(W_BASIC.KCODE)

                    objKNAME.Data = Trim(W_BASIC.KNAME)
                    objENAME1.Data = Trim(W_BASIC.ENAME1)
                    objENAME2.Data = Trim(W_BASIC.ENAME2)
                    objKSNAME.Data = Trim(W_BASIC.KSNAME)


                    ' The M, L and S names come straight from the procedure's columns. Only the S
                    ' code comes from the record itself.
                    objMCODE.Data = dtRow("MNAME")
                    objLCODE.Data = dtRow("LNAME")
                    objSCODE.Data = dtRow("SNAME")
                    objSCODE.Code = Trim(W_BASIC.SCODE)

                    objKCHK1.Data = W_BASIC.KCHK1
                    objKCHK2.Data = W_BASIC.KCHK2
                    objKCHK3.Data = W_BASIC.KCHK3
                    objKCHK4.Data = W_BASIC.KCHK4
                    objKCHK5.Data = W_BASIC.KCHK5

                    If W_BASIC.XCHK <> "" Then
                        objXCHK.SelectIndex = CInt(W_BASIC.XCHK)
                    End If

                    objREMK.Data = W_BASIC.REMK

                    Return True

                Next

            End If

            Return False

        Catch ex As Exception
            Call MsgLogBox(ex)
            Return False
        End Try

    End Function
#End Region

#Region "자료 점검"

    Protected Overrides Function DATA_CHECK() As Boolean

        Try

            ' Code and name are both required. The first OBJ_CHK that fails ends the check with
            ' False.
            If Not OBJ_CHK("기초코드", objKCODE, errMain, True) Then
                Return False
            End If

            If Not OBJ_CHK("기초명", objKNAME, errMain, True) Then
                Return False
            End If

            Return True

        Catch ex As Exception
            Call MsgLogBox(ex)
            Return False
        End Try

    End Function
#End Region

#Region "자료 이동"

    ''' <summary>
    ''' W_BASIC is rebuilt from a cleared record, so any field not set below keeps its cleared
    ''' value.
    ''' </summary>
    Protected Overrides Function DATA_MOVE() As Boolean    '전역변수로 자료입력
        '전역변수를 클리어한뒤 로컬의 전역변수를 다시 설정
        T_BASIC.CLEAR_BASIC()
        W_BASIC = T_BASIC.D_BASIC

        W_BASIC.SJCODE = Pub.SAJ
        W_BASIC.KSEL = L_BASIC.KSEL
        ' The typed code is reformatted with the constructor's padding rule, so typing "7" in
        ' group 301 stores "0007".
        W_BASIC.KCODE = Format(CInt(objKCODE.Data), IIf(L_BASIC.KSEL = "301", "000#", "00#"))

        W_BASIC.KNAME = Trim(objKNAME.Data)
        W_BASIC.ENAME1 = Trim(objENAME1.Data)
        W_BASIC.ENAME2 = Trim(objENAME2.Data)
        W_BASIC.KSNAME = Trim(objKSNAME.Data)
        W_BASIC.KCHK1 = Trim(objKCHK1.Data)
        W_BASIC.KCHK2 = Trim(objKCHK2.Data)
        W_BASIC.KCHK3 = Trim(objKCHK3.Data)
        W_BASIC.KCHK4 = Trim(objKCHK4.Data)
        W_BASIC.KCHK5 = Trim(objKCHK5.Data)
        W_BASIC.SCODE = Trim(objSCODE.Code)

        ' A SelectIndex of -1, meaning nothing is selected, leaves XCHK at its cleared value.
        If objXCHK.SelectIndex >= 0 Then
            W_BASIC.XCHK = objXCHK.SelectIndex
        End If

        W_BASIC.REMK = objREMK.Data

        ' Single quotes are removed from the name fields and remarks. KCHK1 to KCHK5 and SCODE are
        ' stored as trimmed.
        W_BASIC.KNAME = Replace(W_BASIC.KNAME, "'", "")
        W_BASIC.ENAME1 = Replace(W_BASIC.ENAME1, "'", "")
        W_BASIC.ENAME2 = Replace(W_BASIC.ENAME2, "'", "")
        W_BASIC.KSNAME = Replace(W_BASIC.KSNAME, "'", "")

        W_BASIC.REMK = Replace(W_BASIC.REMK, "'", "")

    End Function
#End Region

#Region "INSERT DATA"

    ''' <summary>
    ''' The order is check, move, duplicate-code test, duplicate-name test, then insert. Either
    ''' duplicate shows a message, refreshes the code through KEY_COUNT and returns False.
    ''' </summary>
    Protected Overrides Function DATA_INSERT() As Boolean

        Try
            'DATA 점검
            If Not DATA_CHECK() Then
                Return False
            End If

            '전역변수로 자료입력
            DATA_MOVE()

            '데이터가 있는지 확인하여 없으면 INSERT
            If T_BASIC.SEARCH_BASIC(Pub.SAJ, W_BASIC.KSEL, W_BASIC.KCODE) Then
                ' The code may have been taken since the form opened, so KEY_COUNT offers a fresh
                ' one.
                MsgBoxEx("해당 [기초코드]는 이미 등록되어 있는 데이터입니다.", , "DATA_INSERT", objKCODE, errMain, "", "", "")
                KEY_COUNT()
                Return False
            End If

            '데이터가 있는지 확인하여 없으면 INSERT
            If M_TEMP.SEARCH_BASIC_2(Pub.SAJ, W_BASIC.KSEL, W_BASIC.KNAME) Then
                MsgBoxEx("해당 [기초명]은 이미 등록되어 있는 데이터입니다.", , "DATA_INSERT", objKNAME, errMain, "", "", "")
                KEY_COUNT()
                Return False
            End If

            '기초코드자료 입력
            T_BASIC.INSERT_BASIC(W_BASIC)

            Return True

        Catch ex As Exception
            Call MsgLogBox(ex)
            Return False
        End Try

    End Function

#End Region

#Region "UPDATE DATA"

    Protected Overrides Function DATA_UPDATE() As Boolean

        Try

            'DATA 점검
            If Not DATA_CHECK() Then
                Return False
            End If

            '전역변수로 자료입력
            DATA_MOVE()

            'SQL문 정의
            SQL = " SELECT COUNT(*) FROM T_BASIC "
            ' The query counts other records in the same group that have the same name. Excluding
            ' this record's own code lets an unchanged name pass.
            SQL = SQL & " WHERE SJCODE = @SJCODE "
            SQL = SQL & "   AND KSEL   = @KSEL "
            SQL = SQL & "   AND KNAME  = @KNAME "
            SQL = SQL & "   AND KCODE <> @KCODE "

            'SQL문 실행
            cmd = New SqlClient.SqlCommand(SQL, cn)
            cmd.Parameters.AddWithValue("@SJCODE", Pub.SAJ)
            cmd.Parameters.AddWithValue("@KSEL", Trim(W_BASIC.KSEL))
            cmd.Parameters.AddWithValue("@KNAME", Trim(W_BASIC.KNAME))
            cmd.Parameters.AddWithValue("@KCODE", Trim(W_BASIC.KCODE))

            ' Any count above zero means another code already uses the name, so the update is
            ' refused.
            If cmd.ExecuteScalar > 0 Then
                MsgBoxEx("해당 [기초명]은 이미 등록되어 있는 데이터입니다.", , "DATA_UPDATE", objKNAME, errMain, "", "", "")
                Return False
            End If

            '기초코드자료 수정
            T_BASIC.UPDATE_BASIC(W_BASIC)

            Return True

        Catch ex As Exception
            Call MsgLogBox(ex)
            Return False
        End Try

    End Function
#End Region

#Region "DELETE DATA"

    Protected Overrides Function DATA_DELETE() As Boolean

        Try

            ' A header row (KSEL "000") has its group number as KCODE. Deleting it first removes
            ' every record of that group, and then DELETE_BASIC removes the header itself.
            If W_BASIC.KSEL = "000" Then

                'SQL문 정의
                SQL = " DELETE FROM T_BASIC "
                SQL = SQL & " WHERE SJCODE = @SJCODE "
                SQL = SQL & "   AND KSEL   = @KSEL "

                'SQL문 실행
                cmd = New SqlClient.SqlCommand(SQL, cn)
                cmd.Parameters.AddWithValue("@SJCODE", Pub.SAJ)
                cmd.Parameters.AddWithValue("@KSEL", W_BASIC.KCODE)
                ' For any other group only the single record is deleted, by DELETE_BASIC below.
                cmd.ExecuteNonQuery()
            End If

            '기초코드자료 삭제
            T_BASIC.DELETE_BASIC(W_BASIC)

            Return True

        Catch ex As Exception
            Call MsgLogBox(ex)
            Return False
        End Try

    End Function

#End Region

End Class
