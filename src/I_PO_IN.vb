Imports System.Data.SqlClient
Imports FarPoint.Win.Spread

''' <summary>
''' Entry form of one purchase-order intake (T_PO_IN, key IDATE + SEQ) and its lines per process
''' (T_PO_IN_F: yards, kilograms, amount, remark). P_PO_IN opens it for insert, search and update.
''' </summary>
''' <remarks>
''' The fabric is kept in the first grid column of every line and saved once, as T_PO_IN.FCODE:
''' with SelectIndex 1 (fabric name only) I_PO_IN_KNIT builds the name, with SelectIndex 2 the
''' fabric code is picked in H_FABRIC and the process column is shown.
''' </remarks>
Public Class I_PO_IN
    Inherits B_ISUD0

    Private wJOB As _JOB
    Private wSelectIndex As Integer

    Private L_PO_IN As T_PO_IN.T_PO_IN_AREA
    Private A_PO_IN_F() As T_PO_IN_F.T_PO_IN_F_AREA

    ''' <summary>
    ''' Fabric and process cells show the name (setData) and keep the code (setCell).
    ''' </summary>
    Private Enum colVS1 As Integer
        FCODE = 0
        PRCCD = 1
        YD = 2
        KG = 3
        AMT = 4
        REMK = 5
    End Enum

    ''' <summary>
    ''' sIDATE ("yyyyMMdd") and iSEQ are the key of the row to show; both are empty on insert.
    ''' SelectIndex is P_PO_IN's fabric/process choice (1 fabric name, 2 fabric code and process).
    ''' </summary>
    Public Sub New(ByVal w As _JOB, ByRef Value As C_Pipe, ByVal sIDATE As String, ByVal iSEQ As String, ByVal SelectIndex As Integer)
        Call InitializeComponent()
        wJOB = w
        L_PO_IN.IDATE = sIDATE
        L_PO_IN.SEQ = iSEQ
        wSelectIndex = SelectIndex
        Pipe = Value
        Pipe.Response = Me
    End Sub

    Private Sub I_PO_IN_Load(sender As Object, e As EventArgs) Handles Me.Load
        Call FORM_INIT()
        Call DATA_INIT()

        Select Case wJOB
            Case _JOB.insert
            Case _JOB.search
                pnlMain1.Enabled = False
                btnBR1.Visible = False
                Call DATA_SEARCH01()
            Case _JOB.update
                objIDATE.Enabled = False
                btnBL1.Visible = True
                Call DATA_SEARCH01()
            Case _JOB.delete
                pnlMain1.Enabled = False
                Call DATA_SEARCH01()
        End Select
    End Sub

    Private Sub FORM_INIT()
        Call M_L_CTRL.ISUD_SET(Me, wJOB, My.rs.Name.rsl_PO_IN & "[I_PO_IN]")
        btnBL1.Visible = False
        objSEQ.TextEnabled = False
        objDEGREE.TextEnabled = False
        ' The process column is used only when P_PO_IN lists fabric code and process.
        vS1_Sheet1.Columns.Get(colVS1.PRCCD).Visible = (wSelectIndex <> 1)
    End Sub

    Private Sub DATA_INIT()
        Call M_L_APP.JDATE_SET()
        objIDATE.SDATE = M_G_CONV.STR2DATE(M_L_VAR.Pub.DAT, "")
        objPSEL.SelectIndex = 1
    End Sub

#Region "EVENT"
    ''' <summary>
    ''' Returns "1" or "3" to the caller for insert and update and closes when that step succeeds.
    ''' </summary>
    Private Sub btnBR1_Click(sender As Object, e As EventArgs) Handles btnBR1.Click
        Select Case wJOB
            Case _JOB.insert
                If DATA_INSERT() = True Then
                    Pipe.RetValue = "1"
                    Me.Close()
                End If
            Case _JOB.update
                If DATA_UPDATE() = True Then
                    Pipe.RetValue = "3"
                    Me.Close()
                End If
        End Select
    End Sub

    Private Sub OBJbtn_btnTitleClick(sender As Object, e As EventArgs) Handles objGCODE_SALES.btnTitleClick, _
                                                                               objGCODE.btnTitleClick, _
                                                                               objSALESDIVISION.btnTitleClick, _
                                                                               objPERSON.btnTitleClick, _
                                                                               objSTYLE.btnTitleClick, _
                                                                               objJSEL.btnTitleClick, _
                                                                               objBUYER.btnTitleClick
        ' A new ordering company reloads its division list; part and team follow the division.
        If sender.Equals(objGCODE_SALES.btnTitle) Then
            If M_L_CODE.OBJ_GCODE(objGCODE_SALES, Keys.F1, "A", "") = True Then
                objDEPT.cboText.DataSource = Nothing
                objPART.cboText.DataSource = Nothing
                objTEAM.cboText.DataSource = Nothing
                KEY_COUNT_DEPT()
            End If
        End If
        If sender.Equals(objGCODE.btnTitle) Then M_L_CODE.OBJ_GCODE(objGCODE, Keys.F1, "A", "")
        If sender.Equals(objSALESDIVISION.btnTitle) Then M_L_CODE.OBJ_KCODE(objSALESDIVISION, Keys.F1, M_L_VAR.cSALESDIVISION, "", "")
        If sender.Equals(objPERSON.btnTitle) Then M_L_CODE.OBJ_SANO(objPERSON, Keys.Enter, "1", "")
        If sender.Equals(objSTYLE.btnTitle) Then M_L_CODE.OBJ_STYLE(objSTYLE, "")
        If sender.Equals(objJSEL.btnTitle) Then M_L_CODE.OBJ_KCODE(objJSEL, Keys.F1, "022", "", "")
        If sender.Equals(objBUYER.btnTitle) Then M_L_CODE.OBJ_BUYER(objBUYER, "KNITTING")
    End Sub

    ' Index 0 is the empty row added in KEY_COUNT_DEPT/PART, selected as the list is bound.
    Private Sub objDEPT_cboTextSelectedIndexChanged(sender As Object, e As EventArgs) Handles objDEPT.cboTextSelectedIndexChanged
        If objDEPT.cboText.SelectedIndex = 0 Then
            objPART.cboText.DataSource = Nothing
            objTEAM.cboText.DataSource = Nothing
        Else
            KEY_COUNT_PART()
        End If
    End Sub

    Private Sub objPART_cboTextSelectedIndexChanged(sender As Object, e As EventArgs) Handles objPART.cboTextSelectedIndexChanged
        If objPART.cboText.SelectedIndex = 0 Then
            objTEAM.cboText.DataSource = Nothing
        Else
            KEY_COUNT_TEAM()
        End If
    End Sub

    ''' <summary>
    ''' Double-clicking the fabric cell builds (SelectIndex 1) or picks (SelectIndex 2) the fabric of
    ''' the order, which every line then shows; the process cell picks the process in H_PRCCD.
    ''' </summary>
    Private Sub vS1_CellDoubleClick(sender As Object, e As CellClickEventArgs) Handles vS1.CellDoubleClick
        If e.Row < 0 Or pnlMain1.Enabled = False Then Exit Sub

        If e.Column = colVS1.FCODE Then
            If wSelectIndex = 1 Then
                Dim f As New I_PO_IN_KNIT(vS1, colVS1.FCODE, e.Row)
                f.ShowDialog(Me)
                f.Dispose()
                Call SET_FABRIC(CStr(M_SPREAD.getData(vS1, colVS1.FCODE, e.Row)), "")
            Else
                Dim p As New C_Pipe(1)
                Dim f As New H_FABRIC(p, "ELSE")
                f.ShowDialog(Me)
                f.Dispose()
                If p.RetValue <> "" Then Call SET_FABRIC(p.RetValue, p.RetKey)
            End If
        End If

        If e.Column = colVS1.PRCCD Then
            Dim p As New C_Pipe(1)
            Dim f As New H_PRCCD(p, "", "1")
            f.ShowDialog(Me)
            f.Dispose()
            If p.RetValue <> "" Then
                M_SPREAD.setData(vS1, colVS1.PRCCD, e.Row, p.RetValue, "", False)
                M_SPREAD.setCell(vS1, colVS1.PRCCD, e.Row, p.RetKey, "")
            End If
        End If
    End Sub
#End Region

#Region "DATA"
    ''' <summary>
    ''' Shows the fabric name (and code, when picked by code) in the fabric cell of every line.
    ''' </summary>
    Private Sub SET_FABRIC(ByVal FNAME As String, ByVal FCODE As String)
        Dim i As Integer
        If FNAME = "" Then Exit Sub
        For i = 0 To vS1.ActiveSheet.RowCount - 1
            M_SPREAD.setData(vS1, colVS1.FCODE, i, FNAME, "", False)
            M_SPREAD.setCell(vS1, colVS1.FCODE, i, FCODE, "")
        Next
    End Sub

    ''' <summary>
    ''' Loads the order by its key: the header fields from T_PO_IN and one grid row per T_PO_IN_F
    ''' line.
    ''' </summary>
    Private Function DATA_SEARCH01() As Boolean
        Try
            Dim dr1 As DataRow
            Dim i As Integer = 0
            Dim Ds As New DataSet

            If T_PO_IN.SEARCH_PO_IN(L_PO_IN.IDATE, L_PO_IN.SEQ) = False Then Return False
            Dim D As T_PO_IN.T_PO_IN_AREA = T_PO_IN.D_PO_IN

            objIDATE.SDATE = M_G_CONV.STR2DATE(D.IDATE, "")
            objSEQ.Data = D.SEQ
            objDEGREE.Data = D.DEGREE
            objPSEL.SelectIndex = IIf(D.PSEL = "2", 2, 1)
            objSTYLE.Data = D.STNO
            objPERSON.Data = D.PERSON : objPERSON.Code = D.PERSON
            objBUYER.Data = D.BUYER : objBUYER.Code = D.BUYER

            ' Customers and basic codes are shown by name where the code is found.
            objGCODE_SALES.Data = IIf(T_CUSTOMER.SEARCH_CUSTOMER(M_L_VAR.Pub.SAJ, D.GCODE_SALES), Trim(T_CUSTOMER.D_CUSTOMER.GNAME), D.GCODE_SALES)
            objGCODE_SALES.Code = D.GCODE_SALES
            objGCODE.Data = IIf(T_CUSTOMER.SEARCH_CUSTOMER(M_L_VAR.Pub.SAJ, D.GCODE), Trim(T_CUSTOMER.D_CUSTOMER.GNAME), D.GCODE)
            objGCODE.Code = D.GCODE
            objSALESDIVISION.Data = IIf(T_BASIC.SEARCH_BASIC(M_L_VAR.Pub.SAJ, M_L_VAR.cSALESDIVISION, D.SALESDIVISION), Trim(T_BASIC.D_BASIC.KNAME), D.SALESDIVISION)
            objSALESDIVISION.Code = D.SALESDIVISION
            objJSEL.Data = IIf(T_BASIC.SEARCH_BASIC(M_L_VAR.Pub.SAJ, "022", D.JSEL), Trim(T_BASIC.D_BASIC.KNAME), D.JSEL)
            objJSEL.Code = D.JSEL

            ' Division, part and team lists load in turn as each value is selected.
            KEY_COUNT_DEPT()
            objDEPT.cboText.SelectedValue = D.AREA
            objPART.cboText.SelectedValue = D.POTCD
            objTEAM.cboText.SelectedValue = D.TEAM

            M_L_VAR.SQL = "SELECT A.PRCCD, A.YD, A.KG, A.AMT, A.REMK " & vbNewLine
            M_L_VAR.SQL += "  FROM T_PO_IN_F A " & vbNewLine
            M_L_VAR.SQL += " WHERE A.IDATE = @IDATE " & vbNewLine
            M_L_VAR.SQL += "   AND A.SEQ = @SEQ " & vbNewLine
            M_L_VAR.SQL += " ORDER BY A.PRCCD "
            Dim Cmd As New SqlCommand(M_L_VAR.SQL, M_L_VAR.cn)
            Cmd.Parameters.AddWithValue("@IDATE", If(D.IDATE, ""))
            Cmd.Parameters.AddWithValue("@SEQ", If(D.SEQ, ""))
            Dim Da As New SqlDataAdapter(Cmd)
            Da.Fill(Ds)

            M_SPREAD.SPR_CLEAR(vS1, 0, 10, 10)
            If Ds.Tables(0).Rows.Count > 10 Then vS1.ActiveSheet.RowCount = Ds.Tables(0).Rows.Count
            For Each dr1 In Ds.Tables(0).Rows
                M_SPREAD.setData(vS1, colVS1.PRCCD, i, dr1("PRCCD"), "", False)
                M_SPREAD.setCell(vS1, colVS1.PRCCD, i, dr1("PRCCD"), "")
                M_SPREAD.setData(vS1, colVS1.YD, i, dr1("YD"), "", False)
                M_SPREAD.setData(vS1, colVS1.KG, i, dr1("KG"), "", False)
                M_SPREAD.setData(vS1, colVS1.AMT, i, dr1("AMT"), "", False)
                M_SPREAD.setData(vS1, colVS1.REMK, i, dr1("REMK"), "", False)
                i += 1
            Next

            ' The fabric is shown by name where FCODE is a fabric code, else as stored (a built
            ' name).
            If T_FABRIC.SEARCH_FABRIC("", D.FCODE) = True Then
                Call SET_FABRIC(Trim(T_FABRIC.D_FABRIC.FNAME), D.FCODE)
            Else
                Call SET_FABRIC(D.FCODE, "")
            End If

            Return True
        Catch ex As Exception
            MsgLogBox(ex)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The ordering company, style, fabric and at least one line are required.
    ''' </summary>
    Protected Overrides Function DATA_CHECK() As Boolean
        Try
            If M_L_CTRL.OBJ_CHK("작지업체", objGCODE_SALES, errMain, True) = False Then Return False
            If M_L_CTRL.OBJ_CHK("S/#", objSTYLE, errMain, True) = False Then Return False
            If CStr(M_SPREAD.getData(vS1, colVS1.FCODE, 0)) = "" Then
                MsgBoxEx("[원단명]을 입력하십시오.")
                Return False
            End If
            Return True
        Catch ex As Exception
            MsgLogBox(ex)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Fills L_PO_IN from the header and A_PO_IN_F from the grid rows that hold a quantity or
    ''' amount, each line with its process code.
    ''' </summary>
    Protected Overrides Function DATA_MOVE() As Boolean
        Try
            Dim i As Integer
            Dim j As Integer = 0

            L_PO_IN.IDATE = M_G_CONV.DATE2STR(objIDATE.SDATE)
            L_PO_IN.PSEL = CStr(objPSEL.SelectIndex)
            L_PO_IN.AREA = CStr(IIf(objDEPT.cboText.SelectedValue Is Nothing, "", objDEPT.cboText.SelectedValue))
            L_PO_IN.POTCD = CStr(IIf(objPART.cboText.SelectedValue Is Nothing, "", objPART.cboText.SelectedValue))
            L_PO_IN.TEAM = CStr(IIf(objTEAM.cboText.SelectedValue Is Nothing, "", objTEAM.cboText.SelectedValue))
            L_PO_IN.SALESDIVISION = objSALESDIVISION.Code
            L_PO_IN.PERSON = objPERSON.Code
            L_PO_IN.STNO = objSTYLE.Data
            L_PO_IN.JSEL = objJSEL.Code
            L_PO_IN.GCODE_SALES = objGCODE_SALES.Code
            L_PO_IN.GCODE = objGCODE.Code
            L_PO_IN.BUYER = objBUYER.Code
            L_PO_IN.SJCODE = M_L_VAR.Pub.SAJ
            ' A fabric picked by code keeps the code; a built fabric name is kept as the name.
            L_PO_IN.FCODE = CStr(M_SPREAD.getCell(vS1, colVS1.FCODE, 0))
            If L_PO_IN.FCODE = "" Then L_PO_IN.FCODE = CStr(M_SPREAD.getData(vS1, colVS1.FCODE, 0))
            L_PO_IN.GJCD = CStr(M_SPREAD.getCell(vS1, colVS1.PRCCD, 0))

            A_PO_IN_F = Nothing
            For i = 0 To vS1.ActiveSheet.RowCount - 1
                If IsNumeric(M_SPREAD.getData(vS1, colVS1.YD, i)) Or IsNumeric(M_SPREAD.getData(vS1, colVS1.KG, i)) Or IsNumeric(M_SPREAD.getData(vS1, colVS1.AMT, i)) Then
                    ReDim Preserve A_PO_IN_F(j)
                    A_PO_IN_F(j).PRCCD = CStr(M_SPREAD.getCell(vS1, colVS1.PRCCD, i))
                    If IsNumeric(M_SPREAD.getData(vS1, colVS1.YD, i)) Then A_PO_IN_F(j).YD = CDbl(M_SPREAD.getData(vS1, colVS1.YD, i))
                    If IsNumeric(M_SPREAD.getData(vS1, colVS1.KG, i)) Then A_PO_IN_F(j).KG = CDbl(M_SPREAD.getData(vS1, colVS1.KG, i))
                    If IsNumeric(M_SPREAD.getData(vS1, colVS1.AMT, i)) Then A_PO_IN_F(j).AMT = CDbl(M_SPREAD.getData(vS1, colVS1.AMT, i))
                    A_PO_IN_F(j).REMK = CStr(M_SPREAD.getData(vS1, colVS1.REMK, i))
                    j += 1
                End If
            Next
            Return True
        Catch ex As Exception
            MsgLogBox(ex)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Writes the lines of the order: the old lines are removed and the grid's lines inserted.
    ''' False when a line is not inserted.
    ''' </summary>
    Private Function SAVE_LINES() As Boolean
        Dim i As Integer
        Dim F As T_PO_IN_F.T_PO_IN_F_AREA
        Dim Cmd As New SqlCommand("DELETE FROM T_PO_IN_F WHERE IDATE = @IDATE AND SEQ = @SEQ ", M_L_VAR.cn)
        Cmd.Parameters.AddWithValue("@IDATE", L_PO_IN.IDATE)
        Cmd.Parameters.AddWithValue("@SEQ", L_PO_IN.SEQ)
        Cmd.ExecuteNonQuery()
        If IsNothing(A_PO_IN_F) Then Return True
        For i = 0 To UBound(A_PO_IN_F)
            F = A_PO_IN_F(i)
            F.IDATE = L_PO_IN.IDATE
            F.SEQ = L_PO_IN.SEQ
            If T_PO_IN_F.INSERT_PO_IN_F(F) < 0 Then Return False
        Next
        Return True
    End Function

    ''' <summary>
    ''' A new order takes the next SEQ of its date and the DEGREE of its style, company and date.
    ''' </summary>
    Protected Overrides Function DATA_INSERT() As Boolean
        Try
            If DATA_CHECK() = False Then Return False
            If DATA_MOVE() = False Then Return False
            L_PO_IN.SEQ = T_PO_IN.KEY_COUNT_PO_IN_SEQ(L_PO_IN.IDATE)
            If L_PO_IN.SEQ Is Nothing Then Return False
            L_PO_IN.DEGREE = CStr(T_PO_IN.KEY_COUNT_PO_IN_DEGREE(L_PO_IN.SJCODE, L_PO_IN.STNO, L_PO_IN.GCODE_SALES, L_PO_IN.FCODE, L_PO_IN.IDATE))
            If L_PO_IN.DEGREE = "0" Then Return False
            If T_PO_IN.INSERT_PO_IN(L_PO_IN) < 0 Then Return False
            If SAVE_LINES() = False Then Return False
            MsgBoxEx("등록되었습니다.", , Nothing, Nothing, Nothing, "", "", "")
            Return True
        Catch ex As Exception
            MsgLogBox(ex)
            Return False
        End Try
    End Function

    Protected Overrides Function DATA_UPDATE() As Boolean
        Try
            If DATA_CHECK() = False Then Return False
            If DATA_MOVE() = False Then Return False
            L_PO_IN.DEGREE = objDEGREE.Data
            If T_PO_IN.UPDATE_PO_IN(L_PO_IN) < 0 Then Return False
            If SAVE_LINES() = False Then Return False
            Return True
        Catch ex As Exception
            MsgLogBox(ex)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Deletes the order and its lines.
    ''' </summary>
    Protected Overrides Function DATA_DELETE() As Boolean
        Try
            If DATA_MOVE() = False Then Return False
            A_PO_IN_F = Nothing
            Call SAVE_LINES()
            If T_PO_IN.DELETE_PO_IN(L_PO_IN) < 0 Then Return False
            MsgBoxEx("데이타가 삭제되었습니다.", , "DATA_DELETE", Nothing, errMain, "", "", "")
            Return True
        Catch ex As Exception
            MsgLogBox(ex)
            Return False
        End Try
    End Function
#End Region

#Region "부서콤보관련"
    Private Sub KEY_COUNT_DEPT()
        Try
            Dim Ds As DataSet = M_G_DB.PrcDS("[SP_HLPTSL154A_SEARCH_1_NEW]", M_L_VAR.cn, objGCODE_SALES.Code, "", "", "", "", "")
            If Ds.Tables(0).Rows.Count > 0 Then
                Ds.Tables(0).Rows.Add("", "")
                Ds.Tables(0).DefaultView.Sort = "DEPT_CODE ASC"
                objDEPT.cboText.DataSource = Ds.Tables(0)
                objDEPT.cboText.DisplayMember = "DEPT_NAME"
                objDEPT.cboText.ValueMember = "DEPT_CODE"
                objDEPT.cboText.SelectedIndex = 0
            End If
        Catch ex As Exception
            Call MsgLogBox(ex)
        End Try
    End Sub

    Private Sub KEY_COUNT_PART()
        Try
            Dim Ds As DataSet = M_G_DB.PrcDS("[SP_HLPTSL155A_SEARCH_1_NEW]", M_L_VAR.cn, objGCODE_SALES.Code, objDEPT.cboText.SelectedValue, "", "", "", "", "")
            If Ds.Tables(0).Rows.Count > 0 Then
                Ds.Tables(0).Rows.Add("", "")
                Ds.Tables(0).DefaultView.Sort = "PART_CODE ASC"
                objPART.cboText.DataSource = Ds.Tables(0)
                objPART.cboText.DisplayMember = "PART_NAME"
                objPART.cboText.ValueMember = "PART_CODE"
                objPART.cboText.SelectedIndex = 0
            End If
        Catch ex As Exception
            Call MsgLogBox(ex)
        End Try
    End Sub

    Private Sub KEY_COUNT_TEAM()
        Try
            Dim Ds As DataSet = M_G_DB.PrcDS("[SP_HLPTSL157A_SEARCH_1_NEW]", M_L_VAR.cn, objGCODE_SALES.Code, objDEPT.cboText.SelectedValue, objPART.cboText.SelectedValue, "", "", "", "", "")
            If Ds.Tables(0).Rows.Count > 0 Then
                Ds.Tables(0).Rows.Add("", "")
                Ds.Tables(0).DefaultView.Sort = "TEAM_CODE ASC"
                objTEAM.cboText.DataSource = Ds.Tables(0)
                objTEAM.cboText.DisplayMember = "TEAM_NAME"
                objTEAM.cboText.ValueMember = "TEAM_CODE"
                objTEAM.cboText.SelectedIndex = 0
            End If
        Catch ex As Exception
            Call MsgLogBox(ex)
        End Try
    End Sub
#End Region

End Class
