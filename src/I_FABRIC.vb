''' <summary>
''' Maintains one fabric record in T_FABRIC_GARRORIX and the list of yarns attached to it in
''' T_YARNBOM, in insert, search, update or delete mode. The constructor stores the mode and the
''' caller's pipe, then Load branches on that mode. Insert proposes the next free FCODE, and the
''' other modes load the header through DATA_SEARCH01 and the yarn rows into grid vS1 through
''' DATA_SEARCH02. btnBR1 runs DATA_INSERT, DATA_UPDATE or DATA_DELETE, which validate, copy the
''' controls into W_FABRIC_GARRORIX, write the header and then rewrite the yarn rows. The outcome
''' goes back to the caller through Pipe.RetValue, and the composite FABRIC_CODE is rebuilt whenever
''' material or structure is chosen.
''' </summary>
Public Class I_FABRIC

    ''' <summary>
    ''' Mode chosen by the caller; Load, btnBR1_Click and the header-only paths all branch on it.
    ''' </summary>
    Private wJOB As B_ISUD0._JOB

    ''' <summary>
    ''' Working copy of the record: filled from the database by DATA_SEARCH01 or from the controls
    ''' by DATA_MOVE, and passed to the insert, update and delete helpers.
    ''' </summary>
    Private W_FABRIC_GARRORIX As T_FABRIC_GARRORIX.T_FABRIC_GARRORIX_AREA
    ''' <summary>
    ''' Key buffer: FCODE is the key that DATA_SEARCH01 and DATA_SEARCH02 look up, and FABRIC_CODE
    ''' receives the composite code built by KEY_COUNT_FABRIC_CODE.
    ''' </summary>
    Private L_FABRIC_GARRORIX As T_FABRIC_GARRORIX.T_FABRIC_GARRORIX_AREA
    ''' <summary>
    ''' Reused for each yarn row that DATA_MOVE_WRITE inserts; it is reset from D_YARNBOM before
    ''' every row.
    ''' </summary>
    Private W_YARNBOM As T_YARNBOM.T_YARNBOM_AREA
    ''' <summary>
    ''' Number of yarn rows returned by the last DATA_SEARCH02 call.
    ''' </summary>
    Private Dsu01 As Integer

    ''' <summary>
    ''' Column 0 of vS1 shows the yarn name as cell data and carries the yarn code through
    ''' getCell/setCell; column 1 is the companion button column.
    ''' </summary>
    Private Const colvS1_YCODE As Integer = 0
    Private Const colvS1_YCODE_BTN As Integer = 1


    ''' <summary>
    ''' FCODE goes through CInt and is padded to six digits, so "42" becomes "000042". A non-numeric
    ''' value throws here. Setting Pipe.Response to this form lets the caller reach it, and
    ''' Pipe.RetValue later reports which action succeeded.
    ''' </summary>
    Public Sub New(ByVal w As _JOB, ByRef Value As C_Pipe, Optional ByVal FCODE As String = "000000")
        InitializeComponent()
        wJOB = w
        '자료코드 버퍼 채번
        L_FABRIC_GARRORIX.FCODE = Microsoft.VisualBasic.Format(CInt(FCODE), "00000#") '키값 버퍼
        Pipe = Value
        Pipe.Response = Me
    End Sub

    ''' <summary>
    ''' FORM_INIT and DATA_INIT must run before the mode branch, because the branch fills controls
    ''' that those two clear.
    ''' </summary>
    Private Sub I_FABRIC_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FORM_INIT()
        DATA_INIT()                                                       '화면 초기화
        ' Search and delete lock pnlMain1 so the loaded values are read-only. Update leaves it
        ' editable but locks objFCODE, because FCODE is the key that the update and the yarn-row
        ' rewrite match on.
        Select Case wJOB
            Case _JOB.insert
                KEY_COUNT()
            Case _JOB.search
                pnlMain1.Enabled = False
                ' The form closes only when DATA_SEARCH02 fails. A header that is not found is
                ' handed to btnBR2 inside DATA_SEARCH01, and DATA_SEARCH02 is not attempted.
                If DATA_SEARCH01() Then
                    If DATA_SEARCH02() Then
                    Else
                        Me.Close()
                    End If
                End If
            Case _JOB.update
                pnlMain1.Enabled = True
                objFCODE.Enabled = False
                If DATA_SEARCH01() Then
                    If DATA_SEARCH02() Then
                    Else
                        Me.Close()
                    End If
                End If
            Case _JOB.delete
                pnlMain1.Enabled = False
                If DATA_SEARCH01() Then
                    If DATA_SEARCH02() Then
                    Else
                        Me.Close()
                    End If
                End If
        End Select

        ' The name box is connected for lookup only after the data has been loaded, so the lookup
        ' is not set up while DATA_SEARCH01 is writing the stored name.
        objFNAME.Connection = cn
        objFNAME.ClearTitle = True
        objFNAME.SearthTable = ucIntellisenseClient.SelectType.Fabric

    End Sub

    ''' <summary>
    ''' Clears the three panels and the yarn grid and sets the fabric date to the database server's
    ''' date. It is rerun after each successful insert so the form is ready for the next record.
    ''' </summary>
    Private Sub FORM_INIT()

        Dim dt As String = SQLServer_Date()

        Call ISUD_SET(Me, wJOB, My.rs.Name.rsI_Fabric & "[I_FABRIC]")

        objFCODE.TabStop = False

        Call CTR_CLEAR(pnlMain1)
        Call CTR_CLEAR(pnlMain3)
        Call CTR_CLEAR(pnlMain4)

        objFABRICDATE.SDATE = STR2DATE(dt, "")
        objFABRICDATE.SDATE = STR2DATE(dt, "")

        ' Empties the yarn grid before it is configured, so rows from an earlier record never
        ' carry over into DATA_MOVE_WRITE.
        Call SPR_CLEAR(vS1, colvS1_YCODE, colvS1_YCODE_BTN, 1)
        Call SPR_SET(vS1, colvS1_YCODE, 0, 100, FarPoint.Win.Spread.OperationMode.Normal, False, True, False, False)

    End Sub

    ''' <summary>
    ''' Resets the working buffer to the blank record produced by CLEAR_FABRIC_GARRORIX.
    ''' </summary>
    Private Sub DATA_INIT()
        '변수 초기화
        Call CLEAR_FABRIC_GARRORIX()
        W_FABRIC_GARRORIX = D_FABRIC_GARRORIX                          '자료버퍼에 화면에 출력
    End Sub

    ''' <summary>
    ''' Builds a suggested fabric name from the yarn names, the FREMK text and the weight. For yarns
    ''' "A" and "B", FREMK "X" and GRM 120 the result is "A + B X 120G/SQM".
    ''' </summary>
    Private Sub btnFNAME_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFNAME.Click

        Dim i As Integer = 0
        Dim wFNAME As String = ""

        ' Only rows that have both a displayed name and a stored code count, which is the same
        ' test DATA_MOVE_WRITE uses to decide which rows to save.
        For i = 0 To vS1.ActiveSheet.Rows.Count - 1
            If getData(vS1, colvS1_YCODE, i) <> "" And getCell(vS1, colvS1_YCODE, i) <> "" Then
                wFNAME = wFNAME & Trim(getData(vS1, colvS1_YCODE, i)) & " + "
            End If
        Next


        If Trim(wFNAME) <> "" Then
            ' Removes the last two characters, the "+ " of the final separator, so "A + B + "
            ' becomes "A + B " before FREMK is appended.
            wFNAME = Mid(wFNAME, 1, Len(wFNAME) - 2)
            wFNAME = wFNAME & Trim(objFREMK.Data)
            wFNAME = wFNAME & " " & Trim(objGRM.Data) & "G/SQM"

            objFNAME.Text = Trim(wFNAME)

            ' A generated name that already exists is rejected at once by clearing the box.
            ' DATA_INSERT repeats this check on save.
            If M_TEMP.SEARCH_FABRIC_2(Pub.SAJ, objFNAME.Text) Then
                Call MsgBoxEx("해당 [원단명]은 이미 등록되어 있는 데이터입니다.", _MSG_STYLE.Critical, "DATA_INSERT", objFNAME, errMain, "", "", "")
                objFNAME.Text = ""
                wFNAME = ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' Save/confirm button. RetValue is "1" to "4" for insert, search, update and delete. Insert
    ''' keeps the form open and resets it for the next record, while the other modes close it.
    ''' </summary>
    Private Sub btnBR1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBR1.Click
        Select Case wJOB
            Case _JOB.insert 'btnNEW
                ' After a successful insert the form is cleared and a fresh FCODE is proposed, so
                ' several fabrics can be entered in one session.
                If DATA_INSERT() Then
                    Call FORM_INIT()                                      '화면 설정
                    Call DATA_INIT()
                    Call KEY_COUNT()
                    Pipe.RetValue = "1"
                    objFCODE.Focus()
                End If
            Case _JOB.search
                Pipe.RetValue = "2"
                Me.Close()
            Case _JOB.update
                If DATA_UPDATE() Then
                    Pipe.RetValue = "3"
                    Me.Close()
                End If
            Case _JOB.delete
                If DATA_DELETE() Then
                    Pipe.RetValue = "4"
                    Me.Close()
                End If
        End Select
    End Sub

    Private Sub vS1_ButtonClicked(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles vS1.ButtonClicked

    End Sub


    Private Sub vS1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles vS1.KeyDown

    End Sub

    Private Sub obj_btnClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles objFABRICMATERIAL.btnTitleClick, objFABRICSTRUCTURE.btnTitleClick,
                    objCLASSIFY.btnTitleClick, objDIVISION.btnTitleClick, objITEM.btnTitleClick

        ' Title-button clicks open the code picker for each lookup field with Keys.F1.
        If sender.Equals(objFABRICMATERIAL.btnTitle) Then
            Call OBJ_KCODE_GARRORIX(objFABRICMATERIAL, Keys.F1, cFABRICMATERIAL, "", "", "", "") '원단 메인소재 
            ' Material and structure feed both the serial query and the abbreviation part of
            ' FABRIC_CODE, so the code is rebuilt after either is picked. The other three lookups
            ' do not affect it.
            Call KEY_COUNT_FABRIC_CODE()
        End If

        If sender.Equals(objFABRICSTRUCTURE.btnTitle) Then
            Call OBJ_KCODE_GARRORIX(objFABRICSTRUCTURE, Keys.F1, cFABRICSTRUCTURE, "", "", "", "") '원단 조직
            Call KEY_COUNT_FABRIC_CODE()
        End If

        If sender.Equals(objDIVISION.btnTitle) Then
            Call OBJ_KCODE_GARRORIX(objDIVISION, Keys.F1, cFABRICDIVISION, "", "", "", "") '원단 관리 구분
        End If

        If sender.Equals(objITEM.btnTitle) Then
            Call OBJ_KCODE_GARRORIX(objITEM, Keys.F1, cFABRICITEM, "", "", "", "") '원단 관리 품목
        End If

        If sender.Equals(objCLASSIFY.btnTitle) Then
            Call OBJ_KCODE_GARRORIX(objCLASSIFY, Keys.F1, cFABRICCLASSIFY, "", "", "", "") '원단 관리 분류
        End If

    End Sub

    Private Sub obj_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles objFABRICMATERIAL.txtTextKeyDown, objFABRICSTRUCTURE.txtTextKeyDown,
                    objCLASSIFY.txtTextKeyDown, objDIVISION.txtTextKeyDown, objITEM.txtTextKeyDown

        ' Enter confirms the typed text in a lookup box. Material and structure pass Keys.Enter
        ' and rebuild the fabric code, as the title buttons do.
        If e.KeyCode = Keys.Enter Then

            If sender.Equals(objFABRICMATERIAL.txtText) Then
                Call OBJ_KCODE_GARRORIX(objFABRICMATERIAL, Keys.Enter, cFABRICMATERIAL, "", "", "", "") '원단 메인소재 
                Call KEY_COUNT_FABRIC_CODE()
            End If

            If sender.Equals(objFABRICSTRUCTURE.txtText) Then
                Call OBJ_KCODE_GARRORIX(objFABRICSTRUCTURE, Keys.Enter, cFABRICSTRUCTURE, "", "", "", "") '원단 조직
                Call KEY_COUNT_FABRIC_CODE()
            End If

            ' Division, item and classify pass Keys.F1 here even though Enter was pressed.
            If sender.Equals(objDIVISION.txtText) Then
                Call OBJ_KCODE_GARRORIX(objDIVISION, Keys.F1, cFABRICDIVISION, "", "", "", "") '원단 관리 구분
            End If

            If sender.Equals(objITEM.txtText) Then
                Call OBJ_KCODE_GARRORIX(objITEM, Keys.F1, cFABRICITEM, "", "", "", "") '원단 관리 품목
            End If

            If sender.Equals(objCLASSIFY.txtText) Then
                Call OBJ_KCODE_GARRORIX(objCLASSIFY, Keys.F1, cFABRICCLASSIFY, "", "", "", "") '원단 관리 분류
            End If

        End If
    End Sub

    ''' <summary>
    ''' Asks the database function getFABRIC_GARRORIX for the FCODE to propose for this company
    ''' (SJCODE) and shows it in objFCODE. A DBNull result starts the sequence at "000001".
    ''' </summary>
    Private Sub KEY_COUNT()
        Try
            SQL = "SELECT DBO.getFABRIC_GARRORIX(@SJCODE) AS MAX_CODE "
            cmd = New SqlClient.SqlCommand(SQL, cn)
            ' A Nothing company value is sent as an empty string, so the parameter never carries a
            ' null.
            cmd.Parameters.AddWithValue("@SJCODE", If(Pub.SAJ, ""))
            If IsDBNull(cmd.ExecuteScalar) Then
                L_FABRIC_GARRORIX.FCODE = "000001"
            Else
                ' Unlike the fabric-code serial, no 1 is added here. The value of
                ' getFABRIC_GARRORIX is used directly and padded to six digits, e.g. 42 becomes
                ' "000042".
                L_FABRIC_GARRORIX.FCODE = Format(cmd.ExecuteScalar, "00000#")
            End If

            ' FCODE has six digits. A value above 999999 cannot be shown in that width, so the
            ' form reports an error and closes instead of proposing it.
            If CInt(L_FABRIC_GARRORIX.FCODE) > 999999 Then
                Call MsgBoxEx("해당 [데이터]의 [코드값]이 형식에 맞지 않습니다.", _MSG_STYLE.Critical, "KEY COUNT", Nothing, Nothing, "", "", "")
                Me.Close()
            Else
                W_FABRIC_GARRORIX.FCODE = L_FABRIC_GARRORIX.FCODE
                objFCODE.Data = W_FABRIC_GARRORIX.FCODE
            End If
        Catch ex As Exception
            Call MsgLogBox(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the composite FABRIC_CODE from company, two-digit year, structure and material
    ''' abbreviations, and a four-digit serial. The serial restarts for each combination of year,
    ''' material and structure.
    ''' </summary>
    Private Sub KEY_COUNT_FABRIC_CODE()
        Try
            Dim dt As String = SQLServer_Date()
            Dim fcode As String = ""
            Dim wOSTXT As String = ""  '조직약어
            Dim wMMTXT As String = ""  '원단메인소재약어

            objFABRICDATE.SDATE = STR2DATE(dt, "")
            objFABRICDATE.SDATE = STR2DATE(dt, "")


            ' Reads the largest four-character serial at positions 9 to 12 among codes whose
            ' positions 3 to 4 match the year and that have the same material and structure.
            SQL = " SELECT MAX(ISNULL(SUBSTRING(FABRIC_CODE, 9, 4), '0')) AS MAX_CODE FROM T_FABRIC_GARRORIX "
            SQL = SQL & " WHERE SUBSTRING(FABRIC_CODE, 3, 2) = @YY "
            SQL = SQL & "   AND FABRIC_MATERIAL = @FABRIC_MATERIAL "
            SQL = SQL & "   AND FABRIC_STRUCTURE = @FABRIC_STRUCTURE "

            cmd = New SqlClient.SqlCommand(SQL, cn)
            cmd.Parameters.AddWithValue("@YY", Format(STR2DATE(objFABRICDATE.SDATE, ""), "yy"))
            cmd.Parameters.AddWithValue("@FABRIC_MATERIAL", If(objFABRICMATERIAL.Code, ""))
            cmd.Parameters.AddWithValue("@FABRIC_STRUCTURE", If(objFABRICSTRUCTURE.Code, ""))

            ' With no matching rows MAX returns NULL, so the first code of a new year, material
            ' and structure combination gets serial "0001".
            If IsDBNull(cmd.ExecuteScalar) Or IsNothing(cmd.ExecuteScalar) Then
                fcode = "0001"
            Else
                ' The stored maximum is incremented: "0041" becomes 41 + 1 = 42, then "0042".
                fcode = Format(CInt(cmd.ExecuteScalar) + 1, "000#")
            End If


            If CInt(fcode) > 9999 Then
                Call MsgBoxEx("해당 [데이터]의 [코드값]이 형식에 맞지 않습니다.", _MSG_STYLE.Critical, "KEY_COUNT_FABRIC_CODE", Nothing, Nothing, "", "", "")
                Me.Close()
            Else
                '데이터의 코드값이 정상이면 키값생성을 마무리합니다.

                If T_BASIC.SEARCH_BASIC(Pub.SAJ, cFABRICMATERIAL, objFABRICMATERIAL.Code) Then
                    wMMTXT = T_BASIC.D_BASIC.KSNAME
                End If

                If T_BASIC.SEARCH_BASIC(Pub.SAJ, cFABRICSTRUCTURE, objFABRICSTRUCTURE.Code) Then
                    wOSTXT = T_BASIC.D_BASIC.KSNAME
                End If


                ' The layout here matches the Mid offsets in DATA_SEARCH01: company, year at 3 to
                ' 4, structure then material abbreviation at 5 to 8, and serial at 9 to 12. An
                ' abbreviation that is not found is left empty, which shortens the code.
                L_FABRIC_GARRORIX.FABRIC_CODE = Pub.COMPANY & Format(STR2DATE(objFABRICDATE.SDATE, ""), "yy") & wOSTXT & wMMTXT & fcode

                ' Each part is mirrored into Text and Tag. The full code is kept in
                ' objFABRICCODE.Tag, which DATA_MOVE copies into the record.
                txtFCODE2.Text = Format(STR2DATE(objFABRICDATE.SDATE, ""), "yy")
                txtFCODE2.Tag = Format(STR2DATE(objFABRICDATE.SDATE, ""), "yy")
                txtFCODE3.Text = wOSTXT & wMMTXT
                txtFCODE3.Tag = wOSTXT & wMMTXT
                txtFCODE4.Text = fcode
                txtFCODE4.Tag = fcode
                objFABRICCODE.Tag = L_FABRIC_GARRORIX.FABRIC_CODE

            End If
        Catch ex As Exception
            Call MsgLogBox(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the header for L_FABRIC_GARRORIX.FCODE into W_FABRIC_GARRORIX and the controls. It
    ''' returns True only when a row was read, so the yarn grid is loaded only for an existing
    ''' record.
    ''' </summary>
    Private Function DATA_SEARCH01() As Boolean
        Dim dr As SqlClient.SqlDataReader = Nothing
        Try
            dr = PrcDR("SP_ISUD_FABRIC_GARRORIX_SEARCH_1", cn, Pub.SAJ, L_FABRIC_GARRORIX.FCODE)
            ' With no row, the result stays False and btnBR2's click handler is run.
            If dr.HasRows = False Then
                btnBR2.PerformClick()
            Else
                dr.Read()

                ' MOVE_FABRIC_GARRORIX fills the shared D_FABRIC_GARRORIX from the reader, and
                ' that buffer is then copied into the working record.
                Call MOVE_FABRIC_GARRORIX(dr)          'D_FABRIC_GARRORIX
                W_FABRIC_GARRORIX = D_FABRIC_GARRORIX

                objFCODE.Data = W_FABRIC_GARRORIX.FCODE
                objHSCODE.Data = W_FABRIC_GARRORIX.HSCODE
                objFNAME.Search = False
                objFNAME.Text = W_FABRIC_GARRORIX.FNAME
                objFREMK.Data = W_FABRIC_GARRORIX.FREMK
                objGRM.Data = W_FABRIC_GARRORIX.GRM
                ' An empty XCHK leaves the selector at the state FORM_INIT gave it.
                If W_FABRIC_GARRORIX.XCHK <> "" Then objXCHK.SelectIndex = W_FABRIC_GARRORIX.XCHK
                objDSR.Data = W_FABRIC_GARRORIX.DSR
                objREMK.Data = W_FABRIC_GARRORIX.REMK
                objCOMPOSITION.Data = W_FABRIC_GARRORIX.COMPOSITION
                objITEMNAME.Data = W_FABRIC_GARRORIX.ITEMNAME

                If W_FABRIC_GARRORIX.FABRIC_DATE <> "" Then
                    objFABRICDATE.SDATE = STR2DATE(W_FABRIC_GARRORIX.FABRIC_DATE, "")
                End If

                ' Lookup boxes get their display text from the reader's name columns and their
                ' codes from the record. DATA_MOVE later clears any code whose text is blank.
                objFABRICMATERIAL.Data = dr("FABRIC_GARRORIX_MATRIAL_KNAME")
                objFABRICMATERIAL.Code = W_FABRIC_GARRORIX.FABRIC_MATERIAL
                objFABRICSTRUCTURE.Data = dr("FABRIC_GARRORIX_STRUCTURE_KNAME")
                objFABRICSTRUCTURE.Code = W_FABRIC_GARRORIX.FABRIC_STRUCTURE

                txtFCODE1.Text = Pub.COMPANY
                txtFCODE1.Tag = Pub.COMPANY

                ' Splits the stored code with the same offsets that KEY_COUNT_FABRIC_CODE uses to
                ' build it, so the parts shown match the saved value.
                txtFCODE2.Text = Mid(W_FABRIC_GARRORIX.FABRIC_CODE, 3, 2)
                txtFCODE2.Tag = Mid(W_FABRIC_GARRORIX.FABRIC_CODE, 3, 2)
                txtFCODE3.Text = Mid(W_FABRIC_GARRORIX.FABRIC_CODE, 5, 4)
                txtFCODE3.Tag = Mid(W_FABRIC_GARRORIX.FABRIC_CODE, 5, 4)
                txtFCODE4.Text = Mid(W_FABRIC_GARRORIX.FABRIC_CODE, 9, 4)
                txtFCODE4.Tag = Mid(W_FABRIC_GARRORIX.FABRIC_CODE, 9, 4)
                objFABRICCODE.Tag = W_FABRIC_GARRORIX.FABRIC_CODE

                objDIVISION.Data = dr("FABRIC_GARRORIX_DIVISION")
                objDIVISION.Code = W_FABRIC_GARRORIX.DIVISION

                objITEM.Data = dr("FABRIC_GARRORIX_ITEM")
                objITEM.Code = W_FABRIC_GARRORIX.ITEM

                objCLASSIFY.Data = dr("FABRIC_GARRORIX_CLASSIFY")
                objCLASSIFY.Code = W_FABRIC_GARRORIX.CLASSIFY

                DATA_SEARCH01 = True
            End If
        Catch ex As Exception
            Call MsgLogBox(ex)
            DATA_SEARCH01 = False
        Finally
            ' The reader is closed on every path, including after an exception, so the connection
            ' is free for DATA_SEARCH02.
            If dr IsNot Nothing Then dr.Close()
        End Try
    End Function

    ''' <summary>
    ''' Refills vS1 with the yarn list of the current FCODE. It returns True even when the fabric
    ''' has no yarns and False only on an exception, and a False result closes the form in Load.
    ''' </summary>
    Private Function DATA_SEARCH02() As Boolean
        Dim DR As DataRow
        Dim i As Integer = 0
        Try
            Call SPR_CLEAR(vS1, colvS1_YCODE, colvS1_YCODE_BTN, 1)
            Call SPR_CLEAR(vS1, 0, 100, 100)
            vS1.Enabled = False
            '[2] DataSet Fill On SPR
            DS01 = PrcDS("SP_ISUD_YARNBOM_SEARCH_1", cn, Pub.SAJ, L_FABRIC_GARRORIX.FCODE)
            ' With no rows the grid is just finished and left empty.
            If DS01.Tables(0).Rows.Count = 0 Then
                Call SPR_END(vS1)
                vS1.Visible = True
            Else
                Dsu01 = DS01.Tables(0).Rows.Count
                ' The progress bar is set up only for results of more than 10000 rows.
                If Dsu01 > 10000 Then
                    Call PRG_SET(prg, Me, Dsu01)
                End If
                vS1.Enabled = False
                i = 0
                ' Row i shows the yarn name as data and stores the yarn code in the same cell, so
                ' the code and the name both travel with the row.
                For Each DR In DS01.Tables(0).Rows
                    Call PRG_VALUE(prg, i + 1)
                    '[2-1] Data Start
                    Call setData(vS1, colvS1_YCODE, i, DR("YNAME"), "", False)
                    Call setCell(vS1, colvS1_YCODE, i, DR("YCODE"), "")

                    '[2-4] Data Record Increase

                    i += 1
                Next
                Call SPR_END(vS1)
            End If

            Return True
        Catch ex As Exception
            Call MsgLogBox(ex)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Only the fabric code and fabric name are required. The other fields may be saved blank.
    ''' </summary>
    Protected Overrides Function DATA_CHECK() As Boolean
        Try
            If Not OBJ_CHK("원단코드", objFCODE, errMain, True) Then Return False
            If Not OBJ_CHK("원단명", objFNAME, errMain, True) Then Return False

            Return True
        Catch ex As Exception
            Call MsgLogBox(ex)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Rebuilds W_FABRIC_GARRORIX from a blank record plus the current control values, so no value
    ''' from an earlier load survives unless a control still shows it.
    ''' </summary>
    Protected Overrides Function DATA_MOVE() As Boolean
        '변수 초기화
        Call CLEAR_FABRIC_GARRORIX()
        W_FABRIC_GARRORIX = D_FABRIC_GARRORIX                          '자료버퍼에 화면에 출력

        W_FABRIC_GARRORIX.SJCODE = Pub.SAJ


        W_FABRIC_GARRORIX.FCODE = objFCODE.Data
        W_FABRIC_GARRORIX.HSCODE = objHSCODE.Data
        W_FABRIC_GARRORIX.FNAME = objFNAME.Text
        W_FABRIC_GARRORIX.FREMK = objFREMK.Data
        W_FABRIC_GARRORIX.GRM = objGRM.Data
        ' A negative index means nothing is selected, and XCHK keeps the blank record's value.
        If objXCHK.SelectIndex >= 0 Then W_FABRIC_GARRORIX.XCHK = objXCHK.SelectIndex
        W_FABRIC_GARRORIX.DSR = objDSR.Data
        W_FABRIC_GARRORIX.REMK = objREMK.Data
        W_FABRIC_GARRORIX.COMPOSITION = objCOMPOSITION.Data
        W_FABRIC_GARRORIX.ITEMNAME = objITEMNAME.Data

        W_FABRIC_GARRORIX.FABRIC_DATE = DATE2STR(objFABRICDATE.SDATE)

        ' A lookup box with blank text has its code cleared first, so deleting the visible name
        ' also removes the stored code. The same pattern is used for structure, division, item and
        ' classify.
        If Trim(objFABRICMATERIAL.Data) = "" Then
            objFABRICMATERIAL.Code = ""
        End If

        W_FABRIC_GARRORIX.FABRIC_MATERIAL = objFABRICMATERIAL.Code


        If Trim(objFABRICSTRUCTURE.Data) = "" Then
            objFABRICSTRUCTURE.Code = ""
        End If

        W_FABRIC_GARRORIX.FABRIC_STRUCTURE = objFABRICSTRUCTURE.Code

        ' Taken from the Tag that KEY_COUNT_FABRIC_CODE or DATA_SEARCH01 filled. If neither ran,
        ' the blank-record value from FORM_INIT/DATA_MOVE is carried instead.
        W_FABRIC_GARRORIX.FABRIC_CODE = objFABRICCODE.Tag

        If Trim(objDIVISION.Data) = "" Then
            objDIVISION.Code = ""
        End If
        W_FABRIC_GARRORIX.DIVISION = objDIVISION.Code

        If Trim(objITEM.Data) = "" Then
            objITEM.Code = ""
        End If
        W_FABRIC_GARRORIX.ITEM = objITEM.Code

        If Trim(objCLASSIFY.Data) = "" Then
            objCLASSIFY.Code = ""
        End If
        W_FABRIC_GARRORIX.CLASSIFY = objCLASSIFY.Code

    End Function

    ''' <summary>
    ''' Replaces the fabric's yarn list: every existing T_YARNBOM row for this company and FCODE is
    ''' deleted, then one row is inserted for each filled grid line.
    ''' </summary>
    Private Function DATA_MOVE_WRITE() As Boolean
        Try
            Dim lRowTotal As Integer = 0
            Dim lRowBseq As Integer = 0

            ' Deleting first lets yarns removed from the grid disappear and lets insert and update
            ' share this routine.
            SQL = "DELETE FROM T_YARNBOM "
            SQL = SQL & " WHERE SJCODE = @SJCODE "
            SQL = SQL & "   AND FCODE  = @FCODE "
            cmd = New SqlClient.SqlCommand(SQL, cn)
            cmd.Parameters.AddWithValue("@SJCODE", If(Pub.SAJ, ""))
            cmd.Parameters.AddWithValue("@FCODE", If(W_FABRIC_GARRORIX.FCODE, ""))
            cmd.ExecuteNonQuery()

            For lRowTotal = 0 To vS1.ActiveSheet.Rows.Count - 1
                ' A line needs both a visible name and a stored code, so blank lines and lines
                ' without a picked yarn are skipped.
                If getData(vS1, colvS1_YCODE, lRowTotal) <> "" And getCell(vS1, colvS1_YCODE, lRowTotal) <> "" Then
                    lRowBseq = lRowBseq + 1
                    Call CLEAR_YARNBOM()
                    W_YARNBOM = D_YARNBOM
                    W_YARNBOM.SJCODE = Pub.SAJ
                    W_YARNBOM.FCODE = W_FABRIC_GARRORIX.FCODE

                    ' BSEQ counts only saved lines, so the sequence has no gaps. The first saved
                    ' line is "01", and the twelfth is "12".
                    W_YARNBOM.BSEQ = Format(lRowBseq, "0#")

                    W_YARNBOM.YCODE = getCell(vS1, colvS1_YCODE, lRowTotal)

                    Call INSERT_YARNBOM(W_YARNBOM)

                End If
            Next lRowTotal

            Return True

        Catch ex As Exception
            Call MsgLogBox(ex)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Runs validation, builds the record, rejects a duplicate code or a duplicate name, then
    ''' writes the header and the yarn rows. On either duplicate, KEY_COUNT proposes a fresh FCODE.
    ''' </summary>
    Protected Overrides Function DATA_INSERT() As Boolean
        Try
            If Not DATA_CHECK() Then Return False                        '입력검사
            Call DATA_MOVE()

            ' Looked up by company and FCODE.
            If SEARCH_FABRIC_GARRORIX(Pub.SAJ, W_FABRIC_GARRORIX.FCODE) Then
                Call MsgBoxEx("해당 [원단코드]는 이미 등록되어 있는 데이터입니다.", _MSG_STYLE.Critical, "DATA_INSERT", objFCODE, errMain, "", "", "")
                Call KEY_COUNT()
                Return False
            End If

            If M_TEMP.SEARCH_FABRIC_2(Pub.SAJ, W_FABRIC_GARRORIX.FNAME) Then
                Call MsgBoxEx("해당 [원단명]은 이미 등록되어 있는 데이터입니다.", _MSG_STYLE.Critical, "DATA_INSERT", objFNAME, errMain, "", "", "")
                Call KEY_COUNT()
                Return False
            End If

            ' The yarn rows are written only after the header insert reports at least one affected
            ' row.
            If INSERT_FABRIC_GARRORIX(W_FABRIC_GARRORIX) > 0 Then
                Return DATA_MOVE_WRITE()
            End If

        Catch ex As Exception
            Call MsgLogBox(ex)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Saves edits to an existing fabric. The name must stay unique within the company, but the
    ''' record's own current name does not count as a clash.
    ''' </summary>
    Protected Overrides Function DATA_UPDATE() As Boolean
        Try

            If Not DATA_CHECK() Then Return False
            Call DATA_MOVE()

            ' Counts other fabrics with the same trimmed name. FCODE <> @FCODE leaves out the
            ' record being edited, so saving it under an unchanged name passes.
            SQL = " SELECT COUNT(*) FROM T_FABRIC_GARRORIX "
            SQL = SQL & " WHERE SJCODE = @SJCODE "
            SQL = SQL & "   AND FNAME  = @FNAME "
            SQL = SQL & "   AND FCODE <> @FCODE "
            cmd = New SqlClient.SqlCommand(SQL, cn)
            cmd.Parameters.AddWithValue("@SJCODE", If(Pub.SAJ, ""))
            cmd.Parameters.AddWithValue("@FNAME", Trim(W_FABRIC_GARRORIX.FNAME))
            cmd.Parameters.AddWithValue("@FCODE", Trim(W_FABRIC_GARRORIX.FCODE))

            If cmd.ExecuteScalar > 0 Then
                Call MsgBoxEx("해당 [원단명]은 이미 등록되어 있는 데이터입니다.", _MSG_STYLE.Critical, "DATA_UPDATE", objFNAME, errMain, "", "", "")
                Return False
            End If

            ' The yarn rows are rewritten only when the header update reports affected rows;
            ' otherwise the result is False.
            If UPDATE_FABRIC_GARRORIX(W_FABRIC_GARRORIX) > 0 Then
                Return DATA_MOVE_WRITE()
            End If

            Return False

        Catch ex As Exception
            Call MsgLogBox(ex)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Removes the header and then all its yarn rows, using the FCODE that DATA_SEARCH01 loaded
    ''' into W_FABRIC_GARRORIX when the form opened in delete mode.
    ''' </summary>
    Protected Overrides Function DATA_DELETE() As Boolean
        Try
            Call DELETE_FABRIC_GARRORIX(W_FABRIC_GARRORIX)


            SQL = "DELETE FROM T_YARNBOM "
            SQL = SQL & " WHERE SJCODE = @SJCODE "
            SQL = SQL & "   AND FCODE  = @FCODE "
            cmd = New SqlClient.SqlCommand(SQL, cn)
            cmd.Parameters.AddWithValue("@SJCODE", If(Pub.SAJ, ""))
            cmd.Parameters.AddWithValue("@FCODE", If(W_FABRIC_GARRORIX.FCODE, ""))
            cmd.ExecuteNonQuery()

            Return True
        Catch ex As Exception
            Call MsgLogBox(ex)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Pressing Enter in the fabric name box moves focus to objXCHK.
    ''' </summary>
    Private Sub objGNAME_KeyEnter() Handles objFNAME.KeyEnter
        objXCHK.Focus()
    End Sub

End Class
