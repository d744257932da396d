' Shows a lookup dialog that searches orders through a stored procedure and lists them in the vS1
' grid. The user picks one row, and its raw FILENO is handed back through the shared C_Pipe. The
' constructor stores the mode (m_CHK), the optional YCODE, FILENO and AREA filters, and the pipe.
' Search runs DATA_SEARCH01. Double-click, Enter and btnbr1 all end in btnBR1_Click, which writes
' Pipe.Item(0) and closes the form.
Imports System.Data.SqlClient
Imports FarPoint.Win.Spread
Public Class H_ORDER

    ''' <summary>
    ''' Row count of the last search result. It sizes the grid and decides whether the progress bar
    ''' is set up.
    ''' </summary>
    Dim Dsu01 As Integer
    ''' <summary>
    ''' Search mode from the constructor. The values 2, 3 and 4 each pick their own procedure call
    ''' and arguments, and any other value uses the default call.
    ''' </summary>
    Dim m_CHK As Integer
    Dim w_ORDER As T_ORDER.T_ORDER_AREA
    Public YCODE As String
    Public FILENO As String
    Public sAREA As String
    Private Enum colvS1
        FILENO
        JDATE
        NDATE
        GNAME
        BNAME
        YNAME
        STNO
        PONO
        SNAME
        POTCDNAME
        WCHK
    End Enum

    ''' <summary>
    ''' The pipe is kept and its Response points at this form, so the caller reads the chosen value
    ''' from Pipe.Item(0) after the form closes.
    ''' </summary>
    Public Sub New(ByRef Value As C_Pipe, CHK As Integer, Optional ByVal YCODE As String = "", Optional ByVal FILENO As String = "", Optional ByVal AREA As String = "")
        MyBase.New
        InitializeComponent()

        m_CHK = CHK
        Me.YCODE = YCODE
        Me.FILENO = FILENO
        Me.sAREA = AREA
        Pipe = Value
        Pipe.Response = Me
    End Sub

    Private Sub B_HELP2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = My.rs.Name.rsH_Order & "[H_ORDER]"
        Call M_SPREAD.SPR_SET(vS1, 0, 0, 1, FarPoint.Win.Spread.OperationMode.RowMode, True, True, False, False)
        btnbL1.Visible = False
        ' Both objFCHK entries start True and are passed as-is into every search call.
        objFCHK(0) = True
        objFCHK(1) = True

    End Sub

    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnsearch.Click
        ' Blank person text clears the person code, so the search does not filter on a code left
        ' over from an earlier pick.
        If Trim(objPERSON.Data) = "" Then objPERSON.Code = ""
        Call DATA_SEARCH01()
    End Sub

    ''' <summary>
    ''' One handler serves four lookup controls. Each If compares the sender with one control's
    ''' inner button and opens that control's own code lookup.
    ''' </summary>
    Private Sub obj_btnSelectClick(sender As Object, e As EventArgs) Handles objGCODE.btnSelectClick, objBUYER.btnSelectClick, objPERSON.btnTitleClick, objPOTCD.btnTitleClick
        If sender.Equals(objGCODE.btnSelect) Then
            Call M_L_CODE.OBJ_GCODE_GARRORIX(objGCODE, "GCODE", "A.", "A")
        End If
        If sender.Equals(objBUYER.btnSelect) Then
            Call M_L_CODE.OBJ_BUYER_GARRORIX(objBUYER, "APP", "")
        End If
        If sender.Equals(objPERSON.btnTitle) Then
            Call M_L_CODE.OBJ_SANO_GARRORIX(objPERSON, Keys.F1, "3", "")
        End If
        If sender.Equals(objPOTCD.btnTitle) Then
            Call M_L_CODE.OBJ_KCODE_GARRORIX(objPOTCD, Keys.F1, M_L_VAR.cPOTCD, "", "RPT", "", "")
        End If
    End Sub


    Public Overridable Sub btnBR1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnbr1.Click
        Dim X As Integer
        Dim y As Integer


        y = vS1.ActiveSheet.ActiveRowIndex
        X = vS1.ActiveSheet.ActiveColumnIndex

        ' An empty column-0 cell, for example on an empty grid, returns nothing and leaves the
        ' form open.
        If getCell(vS1, 0, y) = "" Then Exit Sub
        ' The value comes from the column-0 cell that DATA_SEARCH01 filled with setCell using the
        ' raw FILENO, not from the MAKE_FILENO text written by setData.
        Pipe.Item(0).RetKey = "FILENO"
        Pipe.Item(0).RetValue = CStr(getCell(vS1, 0, y))
        Close()
    End Sub
    Private Sub vS1_CellDoubleClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles vS1.CellDoubleClick
        ' Double-click and Enter both go through btnbr1, so the return logic lives only in
        ' btnBR1_Click.
        Call Me.btnbr1.PerformClick()

    End Sub
    Private Sub vS1_KeyDown(sender As Object, e As KeyEventArgs) Handles vS1.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                Call Me.btnbr1.PerformClick()
            Case Else

        End Select

    End Sub
    ''' <summary>
    ''' Clears the grid, runs the procedure picked by m_CHK, and fills one grid row per accepted
    ''' record. It returns True on success. An empty result or an exception leaves it False, and
    ''' btnSearch_Click ignores the return value.
    ''' </summary>
    Private Function DATA_SEARCH01() As Boolean
        Try
            Dim RI As DataRow
            Dim Cnt As Integer
            Dim nvRet As Integer

            Cnt = 0
            Call M_SPREAD.SPR_CLEAR(vS1, 0, 1, 1)

            vS1.Enabled = False
            ' In mode 2 an empty FILENO box falls back to the FILENO given to the constructor. For
            ' example, if the box is blank and the constructor got "A12", then "A12" is sent.
            If m_CHK = 2 Then

                DS01 = PrcDS("LANDENIX.GALVORIA.DBO.USP_HELP_ORDER_SEARCH_1_VER03", cn,
                                                     objGCODE.SQL,
                                                     objBUYER.SQL,
                                                     objSTYLE.Data & "",
                                                     objPONO.Data,
                                                     IIf(objFILENO.Data = "", FILENO, objFILENO.Data),
                                                     objPOTCD.Code,
                                                     objPERSON.Code,
                                                     objFCHK.Item(0), objFCHK.Item(1),
                                                        Pub.SAJ)
            ElseIf m_CHK = 3 Then

                ' Mode 3 is the default call below with "1","1" in place of "0","0".
                DS01 = PrcDS("LANDENIX.GALVORIA.DBO.USP_HELP_ORDER_SEARCH_1_2_VER3", cn,
                                                     objGCODE.SQL,
                                                     objBUYER.SQL,
                                                     objSTYLE.Data & "",
                                                     objPONO.Data,
                                                     objFILENO.Data,
                                                     objPOTCD.Code,
                                                     objPERSON.Code,
                                                     objFCHK.Item(0), objFCHK.Item(1), "1", "1", Pub.SAJ)
            ElseIf m_CHK = 4 Then

                ' Mode 4 calls its own procedure, sends "", sAREA after the two "1" flags, and
                ' does not pass Pub.SAJ.
                DS01 = PrcDS("LANDENIX.GALVORIA.DBO.USP_HELP_ORDER_SEARCH_1_2_VER4", cn,
                                                     objGCODE.SQL,
                                                     objBUYER.SQL,
                                                     objSTYLE.Data & "",
                                                     objPONO.Data,
                                                     objFILENO.Data,
                                                     objPOTCD.Code,
                                                     objPERSON.Code,
                                                     objFCHK.Item(0), objFCHK.Item(1), "1", "1", "", sAREA
                                                    )
            Else
                DS01 = PrcDS("LANDENIX.GALVORIA.DBO.USP_HELP_ORDER_SEARCH_1_2_VER3", cn,
                                                     objGCODE.SQL,
                                                     objBUYER.SQL,
                                                     objSTYLE.Data & "",
                                                     objPONO.Data,
                                                     objFILENO.Data,
                                                     objPOTCD.Code,
                                                     objPERSON.Code,
                                                     objFCHK.Item(0), objFCHK.Item(1), "0", "0", Pub.SAJ)
            End If
            ' With no rows, Exit Try jumps past SPR_END. The function value is never set, so it
            ' returns False.
            If DS01.Tables(0).Rows.Count = 0 Then
                vS1.Visible = True
                Exit Try
            Else
                Dsu01 = DS01.Tables(0).Rows.Count
            End If
            ' The progress bar is set up only for results over 10000 rows. PRG_VALUE is still
            ' called on every row.
            If Dsu01 > 10000 Then Call M_L_CTRL.PRG_SET(prg, Me, Dsu01)

            ' The grid is sized to the full result count. In mode 2 fewer rows may be filled,
            ' because rows are filtered below.
            Call M_SPREAD.SPR_CLEAR(vS1, 0, Dsu01, Dsu01)

            vS1.Visible = False
            Cnt = 0

            ' Cnt is the next grid row to write and grows only when a record is written. In mode
            ' 2, skipped records leave no gap.
            For Each RI In DS01.Tables(0).Rows


                Call M_L_CTRL.PRG_VALUE(prg, Cnt + 1)
                If m_CHK = 2 Then
                    ' Mode 2 also filters on the client. YCODE must match exactly, and the
                    ' record's FILENO must contain the form's FILENO. InStr returns 1 for an empty
                    ' search string, so when FILENO is "" every record with a matching YCODE
                    ' passes.
                    If RI.Item("YCODE") = YCODE And
               (InStr(CStr(RI.Item("FILENO")), FILENO) >= 1) Then
                        ' The cell shows the MAKE_FILENO form, and setCell on the next line keeps
                        ' the raw FILENO that btnBR1_Click returns.
                        Call setData(vS1, colvS1.FILENO, Cnt, M_L_CODE.MAKE_FILENO(CStr(RI.Item("FILENO")), ""), "", False)
                        Call setCell(vS1, colvS1.FILENO, Cnt, RI.Item("FILENO"), "")
                        ' An empty date leaves its cell blank. Otherwise only month and day are
                        ' shown, so a June 5 date appears as 06/05.
                        If RI.Item("JDATE") <> "" Then
                            Call setData(vS1, colvS1.JDATE, Cnt, Format(STR2DATE(CStr(RI.Item("JDATE")), ""), "MM/dd"), "", False)
                        End If
                        If RI.Item("NDATE") <> "" Then
                            Call setData(vS1, colvS1.NDATE, Cnt, Format(STR2DATE(CStr(RI.Item("NDATE")), ""), "MM/dd"), "", False)
                        End If

                        Call setData(vS1, colvS1.GNAME, Cnt, RI.Item("GNAME"), "", False)
                        ' The name columns show names through setData, and setCell keeps the
                        ' matching code in the same cell.
                        Call setCell(vS1, colvS1.GNAME, Cnt, RI.Item("GCODE"), "")
                        Call setData(vS1, colvS1.BNAME, Cnt, RI.Item("BNAME"), "", False)
                        Call setCell(vS1, colvS1.BNAME, Cnt, RI.Item("BUYER"), "")
                        Call setData(vS1, colvS1.YNAME, Cnt, RI.Item("YNAME"), "", False)
                        Call setData(vS1, colvS1.STNO, Cnt, RI.Item("STNO"), "", False)
                        Call setData(vS1, colvS1.PONO, Cnt, RI.Item("PONO"), "", False)
                        Call setData(vS1, colvS1.SNAME, Cnt, RI.Item("SNAME"), "", False)
                        Call setCell(vS1, colvS1.SNAME, Cnt, RI.Item("PERSON"), "")
                        Call setData(vS1, colvS1.POTCDNAME, Cnt, RI.Item("POTCDNAME"), "", False)
                        Call setCell(vS1, colvS1.POTCDNAME, Cnt, RI.Item("POTCD"), "")

                        ' WCHK "1" and "2" get the cWCHK1 and cWCHK2 text. Any other value leaves
                        ' the text unset, but the raw WCHK is still stored below.
                        Select Case Trim(RI.Item("WCHK"))
                            Case "1"
                                Call setData(vS1, colvS1.WCHK, Cnt, cWCHK1, "", False)
                            Case "2"
                                Call setData(vS1, colvS1.WCHK, Cnt, cWCHK2, "", False)

                                ' Columns 0 through 10 cover every colvS1 column from FILENO to
                                ' WCHK, so a WCHK "2" row is drawn entirely in blue.
                                Me.vS1.Sheets(0).Cells(Cnt, 0, Cnt, 10).ForeColor = Color.Blue

                            Case Else

                        End Select
                        Call setCell(vS1, colvS1.WCHK, Cnt, RI.Item("WCHK"), "")

                        Cnt += 1
                    End If
                Else
                    ' All other modes accept every returned record and fill the same columns in
                    ' the same way as the mode 2 branch.
                    Call setData(vS1, colvS1.FILENO, Cnt, M_L_CODE.MAKE_FILENO(CStr(RI.Item("FILENO")), ""), "", False)
                    Call setCell(vS1, colvS1.FILENO, Cnt, RI.Item("FILENO"), "")
                    If RI.Item("JDATE") <> "" Then
                        Call setData(vS1, colvS1.JDATE, Cnt, Format(STR2DATE(CStr(RI.Item("JDATE")), ""), "MM/dd"), "", False)
                    End If
                    If RI.Item("NDATE") <> "" Then
                        Call setData(vS1, colvS1.NDATE, Cnt, Format(STR2DATE(CStr(RI.Item("NDATE")), ""), "MM/dd"), "", False)
                    End If


                    Call setData(vS1, colvS1.GNAME, Cnt, RI.Item("GNAME"), "", False)
                    Call setCell(vS1, colvS1.GNAME, Cnt, RI.Item("GCODE"), "")
                    Call setData(vS1, colvS1.BNAME, Cnt, RI.Item("BNAME"), "", False)
                    Call setCell(vS1, colvS1.BNAME, Cnt, RI.Item("BUYER"), "")
                    Call setData(vS1, colvS1.YNAME, Cnt, RI.Item("YNAME"), "", False)
                    Call setData(vS1, colvS1.STNO, Cnt, RI.Item("STNO"), "", False)
                    Call setData(vS1, colvS1.PONO, Cnt, RI.Item("PONO"), "", False)
                    Call setData(vS1, colvS1.SNAME, Cnt, RI.Item("SNAME"), "", False)
                    Call setCell(vS1, colvS1.SNAME, Cnt, RI.Item("PERSON"), "")
                    Call setData(vS1, colvS1.POTCDNAME, Cnt, RI.Item("POTCDNAME"), "", False)
                    Call setCell(vS1, colvS1.POTCDNAME, Cnt, RI.Item("POTCD"), "")

                    Select Case Trim(RI.Item("WCHK"))
                        Case "1"
                            Call setData(vS1, colvS1.WCHK, Cnt, cWCHK1, "", False)
                        Case "2"
                            Call setData(vS1, colvS1.WCHK, Cnt, cWCHK2, "", False)
                            Me.vS1.Sheets(0).Cells(Cnt, 0, Cnt, 10).ForeColor = Color.Blue
                        Case Else

                    End Select
                    Call setCell(vS1, colvS1.WCHK, Cnt, RI.Item("WCHK"), "")

                    Cnt += 1
                End If
            Next

            ' SPR_END is also called in the Catch block, so the grid is finished on both the
            ' success path and the error path.
            Call M_SPREAD.SPR_END(vS1)

            DATA_SEARCH01 = True
        Catch ex As Exception
            Call M_SPREAD.SPR_END(vS1)
            ' The error is logged through MsgLogBox, and False is returned without rethrowing.
            Call M_CTR.MsgLogBox(ex)
            DATA_SEARCH01 = False
        End Try
    End Function
End Class
