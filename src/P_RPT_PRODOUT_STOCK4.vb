' Loads a spreadsheet report layout from an XML file and lets the user pick query conditions:
' company, then a department, part and team cascade, person, style, period and option switches. It
' runs one stored procedure and writes the result rows into the active sheet. Rows start at
' template row pROW, and subtotal and total rows are styled by their SEL code. On load the order
' is XML_SET, FORM_INIT, then DATA_INIT. A search runs DATA_CHECK, which fills STNO and PONO,
' before DATA_SEARCH01 passes them to the procedure. The dataset DS01 is shared by the search and
' by the combo loaders, and each call replaces it.
Option Explicit On
Imports System
Imports System.Data
Imports System.IO
Imports System.Drawing
Imports System.Data.SqlClient
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Public Class P_RPT_PRODOUT_STOCK4
#Region "CLASS 변수 및 초기화"
    ''' <summary>
    ''' Result row count plus one. Above 10000 it also drives the shared progress display through
    ''' PRG_SET.
    ''' </summary>
    Dim Dsu01 As Integer
    ''' <summary>
    ''' Print settings object kept for the form's lifetime. form_print_setting_VS1 fills it and
    ''' assigns it to the active sheet before each print.
    ''' </summary>
    Dim pi As New FarPoint.Win.Spread.PrintInfo
    ''' <summary>
    ''' Used twice: as the layout file name (with ".xml" added) in XML_SET, and as the REPORT_NAME
    ''' key when print settings are looked up.
    ''' </summary>
    Dim xREPORT_NAME As String = ""
    ''' <summary>
    ''' Row index of the data template row. Rows above it hold the layout's header area: the left
    ''' header is rows 0–14 and the title is row 9. Each added data row copies this row's
    ''' formatting.
    ''' </summary>
    Dim pROW = 18
    ''' <summary>
    ''' Holds the active sheet number counted from 1, set at the start of each search.
    ''' </summary>
    Dim xSUB_GUBUN = ""
    ''' <summary>
    ''' XPROCEDURE and xREPORT_NAME must be set before XML_SET, because XML_SET builds the layout
    ''' path from xREPORT_NAME. DATA_INIT ends in HEADER_SETTING, which reads the option controls
    ''' that FORM_INIT sets up, so FORM_INIT has to run first.
    ''' </summary>
    Private Sub P_RPT_PRODOUT_STOCK_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        XPROCEDURE = "[USP_RPT_JAKJI_LOSS_REAL_LOSS_DIFFERENCE_VER2]"
        xREPORT_NAME = "F_RPT_JAKJI_LOSS_REAL_LOSS_DIFFERENCE"
        Me.Text = Text & " [" & Me.Name & "]"
        PRGTAG = cPRGTAG '-- 넘어오는 값
        XML_SET()
        FORM_INIT()
        DATA_INIT()
    End Sub
    Dim REPORT_GUBN As String = ""
    Dim xGNAME As String
    ''' <summary>
    ''' Height applied to every data row, both when a row is added and again over all filled rows
    ''' after a search.
    ''' </summary>
    Dim RHEIGHT = 10
    Dim XPROCEDURE As String
    Dim PRCCD As String = "1"
    Dim B_PRCCD As String = "1"
    ''' <summary>
    ''' Style number taken from the style selection by DATA_CHECK. It is sent to the procedure and
    ''' shown in the title after " S#".
    ''' </summary>
    Dim STNO As String = ""
    ''' <summary>
    ''' Order number taken from the part after "^(" in the style selection by DATA_CHECK, then sent
    ''' to the procedure.
    ''' </summary>
    Dim PONO As String = ""
    ''' <summary>
    ''' Copy of the global cPRGTAG taken at load. HEADER_SETTING and LEFT_HEADER_SET write it back
    ''' to the global and print it in the site line.
    ''' </summary>
    Dim PRGTAG As String = ""
    Private Sub P_RPT_PRODOUT_STOCK4_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' This runs once, when the form is first shown. A form opened under the weekly title is set
        ' to the weekly basis, period list and dates.
        If InStr(Me.Text, "작지LOSS.실제LOSS.차이 주체크") >= 1 Then
            ' Setting the index does not reload the period list by itself, so the two helpers are
            ' called directly. The first loads the weekly list and locks the date box. The second
            ' copies the chosen period's end date into the date box.
            OBJDELI_STAN.SelectIndex = 1
            OBJDELI_STAN_SelectIndex()
            cboText_SelectedIndex()
        End If
    End Sub
    ''' <summary>
    ''' Sets the toolbar flags and hides the condition group. It selects the first print option and
    ''' clears the second; these become the xSEL flags of the search. It binds the check list with
    ''' index 3 preselected, puts the signature image on shape "rectangle1" when the sheet has one,
    ''' and loads the full period list.
    ''' </summary>
    Private Sub FORM_INIT()
        TLS_SET(tlsMain, {True, True, True, True, True}, {False, False, False, False, True}, Nothing)
        grpCondHide({vS1})
        Me.grpCond.Visible = False
        Me.objPSEL.Item(0) = True
        Me.objPSEL.Item(1) = False
        '--
        Me.objWCHK.Data = My.rs.Sel.rsS_RPTWCHK
        Me.objWCHK.SelectIndex = 3
        '--
        With vS1.ActiveSheet
            If Not IsNothing(.GetShape("rectangle1")) Then
                ' Image.FromFile throws if SIGN.PNG is not in the startup folder, so the image
                ' file must ship next to the program.
                CType(.GetShape("rectangle1"), FarPoint.Win.ElementWindowless).BackgroundImage = New FarPoint.Win.Picture(System.Drawing.Image.FromFile(Application.StartupPath & "/SIGN.PNG"))
                CType(.GetShape("rectangle1"), FarPoint.Win.ElementWindowless).BackgroundImage.Style = FarPoint.Win.RenderStyle.Stretch
            End If
        End With
        SEARCH_DELI("ALL")
    End Sub
    ''' <summary>
    ''' Both ends of the date box start at the session date Pub.DAT. The header is then written into
    ''' the freshly opened layout.
    ''' </summary>
    Private Sub DATA_INIT()
        JDATE_SET()
        Me.objDATE.SDATE = STR2DATE(Pub.DAT, "")
        Me.objDATE.EDATE = STR2DATE(Pub.DAT, "")
        HEADER_SETTING()
    End Sub
#End Region
#Region "버튼클릭"
    ''' <summary>
    ''' The template row keeps its formatting: the True argument clears data only. Every row below
    ''' is cleared with its formatting, and RowCount is cut to pROW + 1, so each search starts from
    ''' the template row alone.
    ''' </summary>
    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        vS1.ActiveSheet.ClearRange(pROW, 0, 1, vS1.ActiveSheet.ColumnCount, True)
        vS1.ActiveSheet.ClearRange(pROW + 1, 0, vS1.ActiveSheet.RowCount, vS1.ActiveSheet.ColumnCount, False)
        vS1.ActiveSheet.RowCount = pROW + 1
        If DATA_CHECK() Then
            DATA_SEARCH01()
        End If
        ' The toolbar is reset whether the check failed, no data came back, or rows were written.
        TLS_SET(tlsMain, Nothing, {False, False, False, False, True}, Nothing)
    End Sub
#End Region
#Region " 조회조건 "
#Region " 조회조건 클릭시 "
    Private Sub OBJbtn_btnTitleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles objGCODE.btnTitleClick, objPERSON.btnTitleClick, objSTYLE.btnTitleClick
        ' A new company makes the old department, part and team lists stale, so all three are
        ' unbound before the department list is reloaded. Part and team lists then follow from the
        ' department combo's change handler.
        If sender.Equals(objGCODE.btnTitle) Then
            If OBJ_GCODE(objGCODE, Keys.F1, "A", "SELL") Then
                Me.objDEPT.cboText.DataSource = Nothing
                Me.objPART.cboText.DataSource = Nothing
                Me.objTEAM.cboText.DataSource = Nothing
                KEY_COUNT_DEPT()
            End If
        End If
        If sender.Equals(objPERSON.btnTitle) Then
            OBJ_SANO(objPERSON, Keys.F1, "1", "")
        End If
        If sender.Equals(objSTYLE.btnTitle) Then
            OBJ_STYLE(objSTYLE, "")
        End If
    End Sub
#End Region
#End Region
#Region " 조회조건 텍스트 박스에서 키가 눌러질때 "
    ''' <summary>
    ''' Same lookups as the title-button click, plus one extra rule: whenever the company code is
    ''' empty after the key, the three organisation lists and the person are cleared, whichever box
    ''' raised the event.
    ''' </summary>
    Private Sub OBJbtn_txtTextKeyDown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles objGCODE.txtTextKeyDown, objPERSON.txtTextKeyDown, objSTYLE.txtTextKeyDown
        If sender.Equals(objGCODE.txtText) Then
            If OBJ_GCODE(objGCODE, Keys.F1, "A", "SELL") Then
                Me.objDEPT.cboText.DataSource = Nothing
                Me.objPART.cboText.DataSource = Nothing
                Me.objTEAM.cboText.DataSource = Nothing
                KEY_COUNT_DEPT()
            End If
        End If
        If objGCODE.Code = "" Then
            Me.objDEPT.cboText.DataSource = Nothing
            Me.objPART.cboText.DataSource = Nothing
            Me.objTEAM.cboText.DataSource = Nothing
            objPERSON.Data = ""
        End If
        If sender.Equals(objPERSON.txtText) Then
            OBJ_SANO(objPERSON, Keys.F1, "1", "")
        End If
        If sender.Equals(objSTYLE.txtText) Then
            OBJ_STYLE(objSTYLE, "")
        End If
    End Sub
#Region " 조회조건 텍스트 박스에서 키가 눌러질때 "
    Private Sub OBJbtn_txtTextKeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)
    End Sub
#End Region
#End Region
#Region "--VAR.Spread1--"
    Private Sub vS1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles vS1.KeyDown
        ' Grid key handling is done by the shared vS_KeyDown routine.
        vS_KeyDown(vS1, sender, e)
    End Sub
    Private Sub vS1_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs)
        Dim xROW = e.Row
        Dim xCOL = e.Column
        If sender.Equals(vS1) Then
            Select Case e.Button
                Case Windows.Forms.MouseButtons.Left
            End Select
        End If
    End Sub
    Private Sub vS1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim xIDX = vS1.ActiveSheet.ActiveRow.Index
        ' Turns on the third toolbar flag while the grid has focus. vS1_LostFocus turns it back
        ' off.
        TLS_SET(tlsMain, Nothing, {False, False, True, False, True}, Nothing)
    End Sub
    Private Sub vS1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        TLS_SET(tlsMain, Nothing, {False, False, False, False, True}, Nothing)
    End Sub
#End Region
    ''' <summary>
    ''' Each sheet of the layout has its own "rectangle1" shape, so the signature image, its 276 by
    ''' 63 size and its (851, 26) position are set again on every sheet switch. There is no
    ''' existence check here, so every sheet in the layout must carry that shape.
    ''' </summary>
    Private Sub vS1_ActiveSheetChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles vS1.ActiveSheetChanged
        With vS1.ActiveSheet
            CType(.GetShape("rectangle1"), FarPoint.Win.ElementWindowless).BackgroundImage = New FarPoint.Win.Picture(System.Drawing.Image.FromFile(Application.StartupPath + "/SIGN.PNG"))
            CType(.GetShape("rectangle1"), FarPoint.Win.ElementWindowless).BackgroundImage.Style = FarPoint.Win.RenderStyle.Stretch
            CType(.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Width = 276
            CType(.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Height = 63
            CType(.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Location = New Point(851, 26)
        End With
        ' On the weekly basis (index 1) the date comes from the period combo, so the date box is
        ' locked.
        If OBJDELI_STAN.SelectIndex = 1 Then
            objDATE.Enabled = False
        Else
            objDATE.Enabled = True
        End If
    End Sub
#Region "--SEARCH--"
    ''' <summary>
    ''' Returns False when there is no data or an exception occurs, and True after the rows are
    ''' written. Procedure column "SEL" is followed by one column per sheet column 1 to
    ''' ColumnCount−1, and that fixed offset is how values map to cells.
    ''' </summary>
    Private Function DATA_SEARCH01() As Boolean
        Try
            Dim i02, j As Integer
            Dim iSTN As String = ""
            Dim dr As DataRow = Nothing
            Dim iRows = 1
            vS1.SuspendLayout()
            ProgressBar1.Visible = True
            PanelP11.Visible = True
            '----------------------------------------------------------
            Dim io As Integer = 1
            Dim jo As Integer = 0
            Dim jo1 As Integer = 0
            Dim jrows As Integer
            jrows = pROW
            Dim i As Integer = 0
            Dim xSEL1 As String = "0"
            Dim xSEL2 As String = "0"
            Dim xSEL3 As String = "0"
            Dim xGNAME As String = ""
            Dim xJNAME As String = ""
            ' Sheet number counted from 1; for example, the fourth tab (index 3) gives 4.
            xSUB_GUBUN = vS1.ActiveSheetIndex + 1
            ' The first print option sets both the first and second flags; the second option sets
            ' the third flag alone. All three go to the procedure as "0" or "1" strings.
            If objPSEL.Item(0) = True Then
                xSEL1 = "1"
                xSEL2 = "1"
            Else
                xSEL1 = "0"
                xSEL2 = "0"
            End If
            If objPSEL.Item(1) = True Then
                xSEL3 = "1"
            Else
                xSEL3 = "0"
            End If
            ' Forces the template row to text cells, so values such as "+12" written below stay as
            ' typed strings.
            vS1.ActiveSheet.Cells(pROW, 0, pROW, vS1.ActiveSheet.ColumnCount - 1).CellType = TextCellType1
            ' The period value has the form "start~end"; part 0 is the start and part 1 the end. A
            ' value without "~" fails at index 1 and lands in the Catch.
            Dim xDODR_JBGU = Split(OBJDELI_COMBO.cboText.SelectedValue, "~")
            xGNAME = xDODR_JBGU(0)
            xJNAME = xDODR_JBGU(1)
            ' The start date is sent twice, and the end date is never sent. The arguments include
            ' the active sheet index, the objJBGU index and the basis index, so the procedure
            ' returns a layout matching the current sheet.
            DS01 = PrcDS(XPROCEDURE, cn, DATE2STR(objDATE.SDATE), DATE2STR(objDATE.SDATE), xGNAME, xJNAME,
                         objDEPT.cboText.SelectedValue, objPART.cboText.SelectedValue, objTEAM.cboText.SelectedValue, objPERSON.Data,
                         PONO, STNO, xSEL1, xSEL2, xSEL3, objWCHK.SelectIndex, "3", "", "", "", objGCODE.Code, "", "", "", "", "", "", "", "1", "", "", "", "", "", "", vS1.ActiveSheetIndex, objJBGU.SelectIndex, "", "2", OBJDELI_STAN.SelectIndex)
            ' On an empty result the progress display is hidden and layout resumed before the
            ' message, and the header is rebuilt so conditions still show.
            If DS01.Tables(0).Rows.Count = 0 Then
                ProgressBar1.Visible = False
                PanelP11.Visible = False
                vS1.ResumeLayout(True)
                MsgBoxEX("[조건]을 만족하는 [자료]가 없습니다.", 0, Nothing, Nothing, Nothing, "", "", "")
                HEADER_SETTING()
                Return False
            Else
                Dsu01 = DS01.Tables(0).Rows.Count + 1
                If Dsu01 > 10000 Then
                    PRG_SET(prg, Me, Dsu01)
                End If
                ProgressBar1.Maximum = DS01.Tables(0).Rows.Count + 1
                i = pROW
                ' jo is the position of "SEL". Sheet column io reads result column jo + io, so
                ' column jo + 1 is the first display column and also the grouping key held in
                ' iSTN.
                jo = DS01.Tables(0).Columns.IndexOf("SEL")
                ' 2009-03-30
                '-- FPSPREADSHEET_CHECK_SHEET1 클리어쉬트에서 가로,세로 합계계산 제체 iROW 포함 행 클리어한다.
                vS1.ActiveSheet.ClearRange(i, 0, 1, vS1.ActiveSheet.ColumnCount, True)
                vS1.Sheets(vS1.ActiveSheetIndex).Cells(i, 0, i, vS1.ActiveSheet.ColumnCount - 1).BackColor = Color.FromArgb(255, 255, 255)
                '-- 0,1,2 번째 칼럼 병합하기
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(0, FarPoint.Win.Spread.Model.MergePolicy.Always)
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(1, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(2, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
                If vS1.ActiveSheetIndex = 3 Then
                    vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(3, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
                    vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(4, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
                ElseIf vS1.ActiveSheetIndex = 4 Or vS1.ActiveSheetIndex = 5 Then
                    vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(3, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
                    vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(4, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
                    vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(5, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
                    vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(6, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
                    vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(7, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
                ElseIf vS1.ActiveSheetIndex = 6 Then
                    vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(3, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
                    vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(4, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
                    vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(5, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
                    vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(6, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
                End If
                ' i is the sheet row being written. It starts at the template row and grows by one
                ' per result row.
                For Each dr In DS01.Tables(0).Rows
                    PRG_VALUE(prg, i + 1)
                    If ProgressBar1.Maximum > i Then
                        ProgressBar1.Value = i + 1
                    End If
                    ' The template row is already there, so only its row number is written. The
                    ' first row is numbered 1.
                    If i = pROW Then '-- 첫번째 행만 SET 한다. CURRENT OPEN APPEND시 비교를 위해 변수설정
                        setData(vS1, 0, i, iRows, "", False)
                    End If
                    ' The row number goes up only on a SEL 1 row whose key differs from the row
                    ' before. Keys A, A, B on SEL 1 rows give numbers 1, 1, 2. Total rows keep the
                    ' current number.
                    If i > pROW And iSTN <> Trim(dr(jo + 1)) And dr.Item("SEL") = 1 Then
                        iRows = iRows + 1
                    End If
                    ' CopyRange with False copies the template row's data and formatting.
                    ' ClearRange with True then removes the data, so the new row keeps only the
                    ' template look.
                    If i > pROW Then '--처음 줄을 제외한 그 아래줄을 추가해야한다. 첫번째행이후 추가 해당 행 선택해서 복사해주어야 한다.
                        vS1.ActiveSheet.AddRows(i, 1)
                        vS1.ActiveSheet.SetRowHeight(i, RHEIGHT)
                        vS1.ActiveSheet.CopyRange(pROW, 0, i, 0, 1, vS1.ActiveSheet.ColumnCount, False)
                        vS1.ActiveSheet.ClearRange(i, 0, 1, vS1.ActiveSheet.ColumnCount, True)
                        '-- 헤더 번호넣기
                        setData(vS1, 0, i, iRows, "", False)
                    End If
                    For io = 1 To vS1.ActiveSheet.ColumnCount - 1
                        ' Empty values are written as a single space rather than left empty.
                        If Trim(dr.Item(jo + io)) = "" Then
                            setData(vS1, io, i, " ", "", False)
                        ElseIf IsNumeric(dr.Item(jo + io)) Then
                            ' Negative numbers are red. Positive numbers in the last two columns
                            ' get a "+" and are blue: with ColumnCount 20, that is io 18 and 19.
                            ' Other positive numbers are black.
                            If dr.Item(jo + io) < 0 Then
                                setData(vS1, io, i, Trim(dr.Item(jo + io)), "", False)
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(i, io, i, io).ForeColor = Color.Red
                            ElseIf dr.Item(jo + io) > 0 And io > vS1.ActiveSheet.ColumnCount - 3 Then
                                setData(vS1, io, i, "+" & Trim(dr.Item(jo + io)), "", False)
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(i, io, i, io).ForeColor = Color.Blue
                            ElseIf dr.Item(jo + io) > 0 Then
                                setData(vS1, io, i, Trim(dr.Item(jo + io)), "", False)
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(i, io, i, io).ForeColor = Color.Black
                            Else
                                ' Zero is left out on detail rows (SEL 1), so they show blank. It
                                ' is still written on subtotal and total rows.
                                If Not (dr.Item(jo + io) = 0 And dr.Item("SEL") = 1) Then
                                    setData(vS1, io, i, Trim(dr.Item(jo + io)), "", False)
                                End If
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(i, io, i, io).ForeColor = Color.Black
                            End If
                        Else
                            setData(vS1, io, i, Trim(dr.Item(jo + io)), "", False)
                        End If
                    Next
                    ' Each total code colours from a different starting column and puts its label
                    ' there. Code 2 starts at column 4, code 3 at column 3, code 4 at column 2.
                    ' Codes 6 and 8 colour the whole row with the label in column 1. Sheet 5 with
                    ' code 3 and sheet 6 with code 4 use the "S/#계" label.
                    If Trim(dr.Item("SEL")) = "2" Then
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(i, 4, i, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT1_TMS
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(i, 4, i, 4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
                        setData(vS1, 4, i, "S/#계", "", False)
                    ElseIf Trim(dr.Item("SEL")) = "3" Then
                        '-- 자사/소자사 소계일 경우  2촌별/1촌별/제직이던 경우 바로 합계가 나온다.
                        If vS1.ActiveSheetIndex = 5 Then
                            vS1.Sheets(vS1.ActiveSheetIndex).Cells(i, 3, i, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT9_TMS
                            vS1.Sheets(vS1.ActiveSheetIndex).Cells(i, 3, i, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
                            setData(vS1, 3, i, "S/#계", "", False)
                        Else
                            vS1.Sheets(vS1.ActiveSheetIndex).Cells(i, 3, i, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT9_TMS
                            vS1.Sheets(vS1.ActiveSheetIndex).Cells(i, 3, i, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
                            setData(vS1, 3, i, "계", "", False)
                        End If
                    ElseIf Trim(dr.Item("SEL")) = "4" Then
                        If vS1.ActiveSheetIndex = 6 Then
                            vS1.Sheets(vS1.ActiveSheetIndex).Cells(i, 2, i, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT2_TMS
                            vS1.Sheets(vS1.ActiveSheetIndex).Cells(i, 2, i, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
                            setData(vS1, 2, i, "S/#계", "", False)
                        Else
                            vS1.Sheets(vS1.ActiveSheetIndex).Cells(i, 2, i, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT2_TMS
                            vS1.Sheets(vS1.ActiveSheetIndex).Cells(i, 2, i, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
                            setData(vS1, 2, i, "소 계", "", False)
                        End If
                    ElseIf Trim(dr.Item("SEL")) = "6" Then
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(i, 0, i, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT3_TMS
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(i, 1, i, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
                        ' Column 0 gets "" here and four spaces for code 8. The two total rows
                        ' therefore never hold equal values in the always-merged first column.
                        setData(vS1, 0, i, "", "", False)
                        setData(vS1, 1, i, "합 계", "", False)
                    ElseIf Trim(dr.Item("SEL")) = "8" Then
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(i, 0, i, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT7_TMS
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(i, 1, i, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
                        setData(vS1, 0, i, "    ", "", False)
                        setData(vS1, 1, i, "전체합계", "", False)
                    End If
                    ' The key is remembered after styling, so the next row's numbering check
                    ' compares against it.
                    iSTN = Trim(dr.Item(jo + 1))
                    ' Every 60th data row closes a block. With pROW 18, row 77 is the 60th. In
                    ' blocks where i02 is even, a space is added to column 0, starting with the
                    ' first block. Equal numbers on both sides of a block edge then differ, and
                    ' the column 0 merge breaks every 60 rows.
                    If i > pROW And (i - pROW + 1) Mod 60 = 0 Then
                        Dim xSpace As String = ""
                        If i02 Mod 2 = 0 Then
                            xSpace = " "
                            For jo1 = jrows To i
                                setData(vS1, 0, jo1, getData(vS1, 0, jo1) & xSpace, "", False)
                            Next
                        Else
                            For jo1 = jrows To i
                                setData(vS1, 0, jo1, getData(vS1, 0, jo1), "", False)
                            Next
                        End If
                        jrows = i + 1
                        i02 = i02 + 1
                    End If
                    i = i + 1
                Next
                ' The last, partial block is handled the same way, covering rows jrows up to the
                ' last written row i − 1.
                If i > pROW Then
                    Dim xSpace As String = ""
                    If i02 Mod 2 = 0 Then
                        xSpace = " "
                        For jo1 = jrows To i - 1
                            setData(vS1, 0, jo1, getData(vS1, 0, jo1) & xSpace, "", False)
                        Next
                    Else
                        For jo1 = jrows To i - 1
                            setData(vS1, 0, jo1, getData(vS1, 0, jo1), "", False)
                        Next
                    End If
                    jrows = i + 1
                    i02 = i02 + 1
                End If
                ' Applies the row height to every filled row, including the template row.
                For i = pROW To vS1.ActiveSheet.NonEmptyRowCount - 1
                    vS1.ActiveSheet.SetRowHeight(i, RHEIGHT)
                Next
            End If
            '----------------------------------------------------------
            '----------------------------------------------------------
            HEADER_SETTING()
            ProgressBar1.Visible = False
            PanelP11.Visible = False
            vS1.ResumeLayout(True)
            SPR_END(vS1)
            Return True
        Catch ex As Exception
            ' Any failure hides the progress display and resumes layout before the error is
            ' logged, so the form is not left frozen.
            ProgressBar1.Visible = False
            PanelP11.Visible = False
            vS1.ResumeLayout(True)
            MsgLogBox(ex)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Builds the title in row 9. Its column depends on the sheet: sheets 0–2 use column 2, sheets
    ''' 3, 4 and 6 use column 3, and sheet 5 uses column 4. The title joins the print option text,
    ''' the translated condition text and the check basis name.
    ''' </summary>
    Private Sub HEADER_SETTING(Optional ByVal xTITLE As String = "")
        Dim HD1 As String
        Dim REPORT_GUBN0, REPORT_GUBN1, REPORT_GUBN2, REPORT_GUBN3, REPORT_GUBN4, REPORT_GUBN5 As String
        Dim REPORT_SUB_GUBUN As String = 0
        Dim REPORT_GUBN7, REPORT_GUBN8, REPORT_GUBN9, REPORT_GUBN10 As String
        Dim WordLen As Integer
        Dim J As Integer = 9
        REPORT_GUBN0 = ""
        REPORT_GUBN1 = ""
        REPORT_GUBN2 = ""
        REPORT_GUBN3 = ""
        REPORT_GUBN4 = ""
        REPORT_GUBN5 = ""
        REPORT_GUBN7 = ""
        REPORT_GUBN8 = ""
        REPORT_GUBN9 = ""
        REPORT_GUBN10 = ""
        '-----------------------------------------------------------------------------------
        REPORT_SUB_GUBUN = ""
        ' With both options on, the result is cPSEL_DTAIL2 & "." & cPSEL_DTAIL1, because the
        ' second option is added first.
        If objPSEL.Item(1) = True Then
            If REPORT_SUB_GUBUN = "" Then
                REPORT_SUB_GUBUN += cPSEL_DTAIL2
            Else
                REPORT_SUB_GUBUN += "." & cPSEL_DTAIL2
            End If
        End If
        If objPSEL.Item(0) = True Then
            If REPORT_SUB_GUBUN = "" Then
                REPORT_SUB_GUBUN += cPSEL_DTAIL1
            Else
                REPORT_SUB_GUBUN += "." & cPSEL_DTAIL1
            End If
        End If
        '-----------------------------------------------------------------------------------
        cPRGTAG = PRGTAG
        '-----------------------------------------------------------------------------------
        '-- 7번째 사업장   LEFT_HEADER_SET 에서 정의
        '-----------------------------------------------------------------------------------
        Dim NATION3 As String = cNATION3
        ' The left header is rewritten on every title refresh.
        Call LEFT_HEADER_SET()
        Dim xCELL1 As Integer
        If vS1.ActiveSheetIndex = 0 Or vS1.ActiveSheetIndex = 1 Or vS1.ActiveSheetIndex = 2 Then
            xCELL1 = 2
        ElseIf vS1.ActiveSheetIndex = 3 Or vS1.ActiveSheetIndex = 4 Or vS1.ActiveSheetIndex = 6 Then
            xCELL1 = 3
        ElseIf vS1.ActiveSheetIndex = 5 Then
            xCELL1 = 4
        End If
        REPORT_GUBN9 = "제직"
        REPORT_GUBN8 = IIf(objGCODE.Code <> "", " " & objGCODE.Data, "")
        REPORT_GUBN7 = objPERSON.Data
        ' HD1 is only assigned when a department is chosen. Otherwise it stays Nothing, which
        ' concatenates as empty text.
        If objDEPT.cboText.SelectedValue <> "" Then
            HD1 = IIf(Trim(objDEPT.cboText.SelectedItem("DEPT_NAME")) <> "", " " & Trim(objDEPT.cboText.SelectedItem("DEPT_NAME")) & " 사업부", "")
        End If
        If objPART.cboText.SelectedValue <> "" Then
            REPORT_GUBN1 = IIf(Trim(objPART.cboText.SelectedItem("PART_NAME")) <> "", " " & Trim(objPART.cboText.SelectedItem("PART_NAME")), "")
        End If
        If objTEAM.cboText.SelectedValue <> "" Then
            REPORT_GUBN2 = IIf(Trim(objTEAM.cboText.SelectedItem("TEAM_NAME")) <> "", " " & Trim(objTEAM.cboText.SelectedItem("TEAM_NAME")), "")
        End If
        If InStr(vS1.ActiveSheet.SheetName, "2촌") >= 1 Or InStr(vS1.ActiveSheet.SheetName, "1촌") >= 1 Then
            REPORT_GUBN3 = " 1과"
        End If
        ' Empty parts drop out, and each present part brings its own leading space. A company and
        ' a person only would give " 제직 <company> <person>".
        REPORT_GUBN10 = " " & REPORT_GUBN9 & REPORT_GUBN8 & HD1 & REPORT_GUBN1 & REPORT_GUBN2 & REPORT_GUBN3 & _
                        IIf(REPORT_GUBN7 <> "", " " & REPORT_GUBN7, "") & _
                        IIf(objSTYLE.Data <> "", " S#" & STNO, "")
        If OBJDELI_STAN.SelectIndex = 1 Then
            REPORT_GUBN0 = "작지LOSS.실제LOSS 차이 주체크"
        Else
            REPORT_GUBN0 = "작지LOSS.실제LOSS 차이 전체체크"
        End If
        ' Writing the title before measuring it lets both the overflow count and the font size be
        ' based on the final text.
        setData(vS1, xCELL1, J, REPORT_SUB_GUBUN & IIf(REPORT_GUBN10 <> "", WORDCONV_LAN(REPORT_GUBN10), "") & " " & REPORT_GUBN0, "", False)
        WordLen = 0
        WordLen = Len(getData(vS1, xCELL1, J))
        ' Titles of 40 characters or more set the global cDEL_CNT to the overflow divided by 7. A
        ' length of 55 gives 15 \ 7 = 2. Shorter titles leave the previous value untouched.
        If WordLen >= 40 Then
            WordLen = WordLen - 40
            cDEL_CNT = WordLen \ 7
        End If
        With vS1.Sheets(vS1.ActiveSheetIndex).Cells(J, xCELL1)
            .HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
            .VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
            '-----------------------------------------------------------------------------------
            .Font = New Font("굴림", REPORT_HEADER_FONT_SIZE(Len(getData(vS1, xCELL1, J))), FontStyle.Bold Or FontStyle.Underline)
        End With  '-- 셀위치 
    End Sub
    ''' <summary>
    ''' Writes the label lines in rows 0–14 of column 0 of the active sheet. Most lines are fixed
    ''' global texts. The work-type line follows objJBGU: index 1 or 2 picks its text, any other
    ''' index the third. The check line follows objWCHK the same way.
    ''' </summary>
    Private Sub LEFT_HEADER_SET()
        Dim REPORT_GUBN3, REPORT_GUBN5 As String
        Dim REPORT_GUBN0, REPORT_GUBN1, REPORT_GUBN2 As String
        Dim REPORT_GUBN4 As String = ""
        Dim REPORT_GUBN6 As String
        Dim SangHoGubun As String
        vS1.Sheets(vS1.ActiveSheetIndex).Cells(0, 0, 4, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Dim NATION1 As String = cNATION3
        Dim OCCUR1 As String = cOCCUR3
        REPORT_GUBN3 = cOSEL3
        '-- 출력구분 1,2,3
        REPORT_GUBN2 = cWSEL3
        REPORT_GUBN4 = cPsel3
        REPORT_GUBN6 = "전체"
        If objJBGU.SelectIndex = 1 Then
            REPORT_GUBN2 = cWSEL1
        ElseIf objJBGU.SelectIndex = 2 Then
            REPORT_GUBN2 = cWSEL2
        Else
            REPORT_GUBN2 = cWSEL3
        End If
        If objWCHK.SelectIndex = 1 Then
            REPORT_GUBN1 = cWCHK1
        ElseIf objWCHK.SelectIndex = 2 Then
            REPORT_GUBN1 = cWCHK2
        Else
            REPORT_GUBN1 = cWCHK3
        End If
        ' This overrides the cPsel3 set above, so the first option line always shows cPsel1.
        REPORT_GUBN4 = cPsel1
        Dim xDODR_JBGU = Split(OBJDELI_COMBO.cboText.SelectedValue, "~")
        Dim REPORT_GUBN = ""
        ' On basis index 2 the query date is the start date. Otherwise it is the period start and
        ' end in date form plus the combo's display text from its sixth character on. For a
        ' 12-character display text that gives characters 6 to 12.
        If OBJDELI_STAN.SelectIndex = 2 Then
            REPORT_GUBN = DATE2STRINGDATE2(objDATE.SDATE, "")
        Else
            REPORT_GUBN = STR2DATE_KOR(xDODR_JBGU(0), "") & "~" & STR2DATE_KOR(xDODR_JBGU(1), "") & "(" & Mid(OBJDELI_COMBO.cboText.SelectedItem(0), 6, OBJDELI_COMBO.cboText.SelectedItem(0).Length - 6 + 1) & ")"
        End If
        cPRGTAG = PRGTAG
        setData(vS1, 0, 0, WORDCONV_LAN("사업장") & " : " & cLeftHeader1 & " (" & cPRGTAG & ")", "", False)
        setData(vS1, 0, 1, WORDCONV_LAN("조회일") & " : " & WORDCONV_LAN(REPORT_GUBN), "", False)
        setData(vS1, 0, 2, WORDCONV_LAN("작성일") & " : " & WORDCONV_LAN(SQLServer_Now_Word()), "", False)
        ' A session user equal to cPEACESAN is shown as cADMIN instead of the user's name.
        setData(vS1, 0, 3, WORDCONV_LAN("작성자") & " : " & IIf(Pub.SAN = cPEACESAN, cADMIN, Pub.NAM), "", False)
        setData(vS1, 0, 4, WORDCONV_LAN("기준①") & " : " & cSALES1, "", False)
        setData(vS1, 0, 5, WORDCONV_LAN("기준②") & " : " & NATION1, "", False)
        setData(vS1, 0, 6, WORDCONV_LAN("기준③") & " : " & cJSEL4, "", False)
        setData(vS1, 0, 7, WORDCONV_LAN("기준④") & " : " & REPORT_GUBN3, "", False)
        setData(vS1, 0, 8, WORDCONV_LAN("구분①") & " : " & WORDCONV_LAN(REPORT_GUBN4), "", False)
        setData(vS1, 0, 9, WORDCONV_LAN("구분②") & " : " & REPORT_GUBN2, "", False)
        setData(vS1, 0, 10, WORDCONV_LAN("구분③") & " : " & REPORT_GUBN1, "", False)
        setData(vS1, 0, 11, WORDCONV_LAN("구분④") & " : " & cSCHK2, "", False)
        setData(vS1, 0, 12, WORDCONV_LAN("세부①") & " : " & OCCUR1, "", False)
        setData(vS1, 0, 13, WORDCONV_LAN("세부②") & " : " & cDTL3, "", False)
        setData(vS1, 0, 14, WORDCONV_LAN("원산지") & " : " & REPORT_GUBN6, "", False)
        ' Rows 5, 7, 11 and 14 are drawn light gray.
        vS1.Sheets(vS1.ActiveSheetIndex).Cells(5, 0).ForeColor = Color.LightGray
        vS1.Sheets(vS1.ActiveSheetIndex).Cells(7, 0).ForeColor = Color.LightGray
        vS1.Sheets(vS1.ActiveSheetIndex).Cells(11, 0).ForeColor = Color.LightGray
        vS1.Sheets(vS1.ActiveSheetIndex).Cells(14, 0).ForeColor = Color.LightGray
        ' Rows 0–14 get no top padding and a size-4 font, so the fifteen lines fit beside the
        ' title.
        vS1.ActiveSheet.Cells(0, 0, 14, 0).CellPadding.Top = 0
        vS1.ActiveSheet.Cells(0, 0, 14, 0).Font = New Font("굴림", 4)
        vS1.ActiveSheet.Cells(0, 0, 14, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
    End Sub
    ''' <summary>
    ''' Returns False on the first missing condition, with a message and focus moved to that
    ''' control, and True when all checks pass. STNO and PONO are always reset here, so a cleared
    ''' style box sends empty values.
    ''' </summary>
    Private Function DATA_CHECK() As Boolean
        Try
            Dim XSTYLE() As String = {"", ""}
            ' A style entry with a "^(" part splits into style (part 0) and order number (part 1).
            ' Without that part, OBJ_STYLE2 is asked to complete the entry. If it fails, the
            ' search stops with a message.
            If objSTYLE.Data <> "" Then
                XSTYLE = GET_SPLIT_STYLE(objSTYLE.Data, "^(")
                If XSTYLE.Length >= 2 Then
                    PONO = REPLACE_SYMBOL2(XSTYLE(1).ToString)
                Else
                    If OBJ_STYLE2(objSTYLE, "") Then
                        XSTYLE = GET_SPLIT_STYLE(objSTYLE.Data, "^(")
                        PONO = REPLACE_SYMBOL2(XSTYLE(1).ToString)
                    Else
                        MsgBox("PONO가 필요 합니다.")
                        Return False
                    End If
                End If
                STNO = XSTYLE(0).ToString
            Else
                STNO = ""
                PONO = ""
            End If
            ' Required conditions grow with the sheet index. Sheet 0 needs none and sheet 1 needs
            ' the company. Sheet 2 adds the department, sheet 3 the part, and sheets 4 and 5 the
            ' team. Sheet 6 also needs the person.
            If vS1.ActiveSheetIndex = 0 Then
                '-- 전체
                '-- 조회일자
                '-- 작업구분
                '-- 제직...
            ElseIf vS1.ActiveSheetIndex = 1 Then
                If objGCODE.Code = "" Then
                    MsgBoxEX("[업체]를 [선택]하여 주십시오.", 0, Nothing, Nothing, Nothing, "", "", "")
                    objGCODE.Focus()
                    Return False
                End If
            ElseIf vS1.ActiveSheetIndex = 2 Then
                If objGCODE.Code = "" Then
                    MsgBoxEX("[업체]를 [선택]하여 주십시오.", 0, Nothing, Nothing, Nothing, "", "", "")
                    objGCODE.Focus()
                    Return False
                End If
                ' The "all" entry of each organisation list has an empty value, so it counts as
                ' not selected here.
                If Trim(objDEPT.cboText.SelectedValue) = "" Then
                    MsgBoxEX("[사업부]를 [선택]하여 주십시오.", 0, Nothing, Nothing, Nothing, "", "", "")
                    objDEPT.Focus()
                    Return False
                End If
            ElseIf vS1.ActiveSheetIndex = 3 Then
                If objGCODE.Code = "" Then
                    MsgBoxEX("[업체]를 [선택]하여 주십시오.", 0, Nothing, Nothing, Nothing, "", "", "")
                    objGCODE.Focus()
                    Return False
                End If
                If Trim(objDEPT.cboText.SelectedValue) = "" Then
                    MsgBoxEX("[사업부]를 [선택]하여 주십시오.", 0, Nothing, Nothing, Nothing, "", "", "")
                    objDEPT.Focus()
                    Return False
                End If
                If objPART.cboText.SelectedValue = "" Then
                    MsgBoxEX("[부서]를 [선택]하여 주십시오.", 0, Nothing, Nothing, Nothing, "", "", "")
                    objPART.Focus()
                    Return False
                End If
            ElseIf vS1.ActiveSheetIndex = 4 Then
                If objGCODE.Code = "" Then
                    MsgBoxEX("[업체]를 [선택]하여 주십시오.", 0, Nothing, Nothing, Nothing, "", "", "")
                    objGCODE.Focus()
                    Return False
                End If
                If Trim(objDEPT.cboText.SelectedValue) = "" Then
                    MsgBoxEX("[사업부]를 [선택]하여 주십시오.", 0, Nothing, Nothing, Nothing, "", "", "")
                    objDEPT.Focus()
                    Return False
                End If
                If objPART.cboText.SelectedValue = "" Then
                    MsgBoxEX("[부서]를 [선택]하여 주십시오.", 0, Nothing, Nothing, Nothing, "", "", "")
                    objPART.Focus()
                    Return False
                End If
                If objTEAM.cboText.SelectedValue = "" Then
                    MsgBoxEX("[팀]을 [선택]하여 주십시오.", 0, Nothing, Nothing, Nothing, "", "", "")
                    objTEAM.Focus()
                    Return False
                End If
            ElseIf vS1.ActiveSheetIndex = 5 Then
                If objGCODE.Code = "" Then
                    MsgBoxEX("[업체]를 [선택]하여 주십시오.", 0, Nothing, Nothing, Nothing, "", "", "")
                    objGCODE.Focus()
                    Return False
                End If
                If Trim(objDEPT.cboText.SelectedValue) = "" Then
                    MsgBoxEX("[사업부]를 [선택]하여 주십시오.", 0, Nothing, Nothing, Nothing, "", "", "")
                    objDEPT.Focus()
                    Return False
                End If
                If objPART.cboText.SelectedValue = "" Then
                    MsgBoxEX("[부서]를 [선택]하여 주십시오.", 0, Nothing, Nothing, Nothing, "", "", "")
                    objPART.Focus()
                    Return False
                End If
                If objTEAM.cboText.SelectedValue = "" Then
                    MsgBoxEX("[팀]을 [선택]하여 주십시오.", 0, Nothing, Nothing, Nothing, "", "", "")
                    objTEAM.Focus()
                    Return False
                End If
            ElseIf vS1.ActiveSheetIndex = 6 Then
                If objGCODE.Code = "" Then
                    MsgBoxEX("[업체]를 [선택]하여 주십시오.", 0, Nothing, Nothing, Nothing, "", "", "")
                    objGCODE.Focus()
                    Return False
                End If
                If Trim(objDEPT.cboText.SelectedValue) = "" Then
                    MsgBoxEX("[사업부]를 [선택]하여 주십시오.", 0, Nothing, Nothing, Nothing, "", "", "")
                    objDEPT.Focus()
                    Return False
                End If
                If objPART.cboText.SelectedValue = "" Then
                    MsgBoxEX("[부서]를 [선택]하여 주십시오.", 0, Nothing, Nothing, Nothing, "", "", "")
                    objPART.Focus()
                    Return False
                End If
                If objTEAM.cboText.SelectedValue = "" Then
                    MsgBoxEX("[팀]을 [선택]하여 주십시오.", 0, Nothing, Nothing, Nothing, "", "", "")
                    objTEAM.Focus()
                    Return False
                End If
                If objPERSON.Data = "" Then
                    MsgBoxEX("[담당]을 [선택]하여 주십시오.", 0, Nothing, Nothing, Nothing, "", "", "")
                    objPERSON.Focus()
                    Return False
                End If
            End If
            Return True
        Catch ex As Exception
            MsgLogBox(ex)
            Return False
        End Try
    End Function
#End Region
#Region "--PRINT--"
    ''' <summary>
    ''' The first three toolbar buttons do nothing on this form. The fifth prepares print settings
    ''' and prints only the active sheet.
    ''' </summary>
    Public Overrides Sub tlbMain_Click(ByVal btn As System.Windows.Forms.ToolStripSplitButton)
        Dim vROW As Integer
        vROW = vS1.ActiveSheet.ActiveRow.Index
        '
        If Not btn.Equals(tsbMain1) AndAlso Not btn.Equals(tsbMain2) AndAlso Not btn.Equals(tsbMain3) Then
            If btn.Equals(tsbMain5) Then ' 출력
                form_print_setting_VS1()

                vS1.PrintSheet(vS1.ActiveSheetIndex)
            End If
        End If
    End Sub
#End Region
#Region "--XML--"
    ''' <summary>
    ''' A failed open is only shown in a message box. The form keeps whatever sheets the control
    ''' already had.
    ''' </summary>
    Private Sub OpenSpreadFile(ByVal filename As String)
        Dim strFileName As String
        strFileName = filename
        Try
            vS1.Open(strFileName)
        Catch ex As System.Exception
            MsgBoxEX(ex.Message, 0, Nothing, Nothing, Nothing, "", "", "").ToString()
        End Try
    End Sub
    ''' <summary>
    ''' Runs only when a REPORT_XML folder exists under the startup path. The layout file is that
    ''' folder plus xREPORT_NAME plus ".xml".
    ''' </summary>
    Private Sub XML_SET()
        Dim pXML_FileFullPath As String = ""
        If System.IO.Directory.Exists(Application.StartupPath & "\REPORT_XML\") Then
            pXML_FileFullPath = Application.StartupPath & "\REPORT_XML\" & xREPORT_NAME
            If pXML_FileFullPath = "" Then
                MsgBox("레포트가 없습니다.  확인 바랍니다.")
                Exit Sub
            End If
            pXML_FileFullPath += ".xml"
            OpenSpreadFile(pXML_FileFullPath)
            ' Clears any sample data saved in the layout. The template row keeps its format and
            ' every row below it is fully cleared.
            vS1.ActiveSheet.ClearRange(pROW, 0, 1, vS1.ActiveSheet.ColumnCount, True)
            vS1.ActiveSheet.ClearRange(pROW + 1, 0, vS1.ActiveSheet.RowCount, vS1.ActiveSheet.ColumnCount, False)
            vS1.TabStripInsertTab = False
            If Not IsNothing(vS1.ActiveSheet.GetShape("rectangle1")) Then
                CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.ElementWindowless).BackgroundImage = New FarPoint.Win.Picture(System.Drawing.Image.FromFile(Application.StartupPath + "/SIGN.PNG"))
                CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.ElementWindowless).BackgroundImage.Style = FarPoint.Win.RenderStyle.Stretch
            End If
            ' Rows 0–10 of column 0 get a 4.5-point font. LEFT_HEADER_SET later sets rows 0–14 to
            ' size 4.
            vS1.Sheets(vS1.ActiveSheetIndex).Cells(0, 0, 10, 0).Font = New Font("굴림", 4.5!)
            With vS1.ActiveSheet
                If Not IsNothing(.GetShape("rectangle1")) Then
                    ' Same size and position as set in vS1_ActiveSheetChanged, so the signature
                    ' sits in one place on every sheet.
                    CType(.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Width = 276
                    CType(.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Height = 63
                    CType(.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Location = New Point(851, 26)
                End If
            End With
        End If
    End Sub
#End Region
#Region "--SelectedIndexChanged--"
    ''' <summary>
    ''' A form opened under the weekly title is always pinned to basis 1. Index 1 loads the weekly
    ''' period list and index 2 the full list; any other index leaves the list as it is.
    ''' </summary>
    Private Sub OBJDELI_STAN_SelectIndex()
        If InStr(Me.Text, "작지LOSS.실제LOSS.차이 주체크") >= 1 Then
            OBJDELI_STAN.SelectIndex = 1
        End If
        If OBJDELI_STAN.SelectIndex = 1 Then
            SEARCH_DELI("WEEK")
        ElseIf OBJDELI_STAN.SelectIndex = 2 Then
            SEARCH_DELI("ALL")
        End If
        If OBJDELI_STAN.SelectIndex = 1 Then
            objDATE.Enabled = False
        Else
            objDATE.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Acts only when an entry after the first one is chosen. On the weekly basis both dates take
    ''' the period end. Otherwise both return to the session date.
    ''' </summary>
    Private Sub cboText_SelectedIndex()
        If OBJDELI_COMBO.cboText.SelectedIndex > 0 Then
            Dim xDODR_JBGU = Split(OBJDELI_COMBO.cboText.SelectedValue, "~")
            If OBJDELI_STAN.SelectIndex = 1 Then
                objDATE.EDATE = STR2DATE(xDODR_JBGU(1), "")
                objDATE.SDATE = STR2DATE(xDODR_JBGU(1), "")
            Else
                objDATE.EDATE = STR2DATE(Pub.DAT, "")
                objDATE.SDATE = STR2DATE(Pub.DAT, "")
            End If
        End If
    End Sub
    Private Sub SEARCH_DELI(ByVal SEL As String)
        ' CALC_DELI fills OBJDELI_COMBO with periods of the given kind, "WEEK" or "ALL".
        CALC_DELI(SEL, OBJDELI_COMBO)
    End Sub

    ''' <summary>
    ''' The list comes back in DS01, replacing the last search result set. The grid is not affected,
    ''' since its values were already copied.
    ''' </summary>
    Private Sub KEY_COUNT_DEPT()
        Try
            DS01 = PrcDS("[SP_HLPTSL154A_SEARCH_1_NEW]", cn, objGCODE.Code, "", "", "", "", "")
            ' When the procedure returns no departments, nothing is bound and the combo stays as
            ' the caller left it.
            If DS01.Tables(0).Rows.Count > 0 Then
                Dim dr As DataRow
                ' An extra row with an empty code is added, and the view is sorted by code. The
                ' empty code sorts first, so index 0 is the "all" entry. That entry is selected,
                ' and the change handler clears the part and team lists.
                dr = DS01.Tables(0).NewRow
                dr("DEPT_NAME") = "사업부 전체"
                dr("DEPT_CODE") = ""
                DS01.Tables(0).Rows.Add(dr)
                DS01.Tables(0).DefaultView.Sort = "DEPT_CODE ASC"
                objDEPT.cboText.DataSource = DS01.Tables(0)
                objDEPT.cboText.DisplayMember = "DEPT_NAME"
                objDEPT.cboText.ValueMember = "DEPT_CODE"
                objDEPT.cboText.SelectedIndex = 0
            End If
        Catch ex As Exception
            MsgLogBox(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Same pattern as KEY_COUNT_DEPT, for the parts of the chosen company and department; index 0
    ''' becomes the "all" entry.
    ''' </summary>
    Private Sub KEY_COUNT_PART()
        Try
            DS01 = PrcDS("[SP_HLPTSL155A_SEARCH_1_NEW]", cn, objGCODE.Code, objDEPT.cboText.SelectedValue, "", "", "", "", "")
            If DS01.Tables(0).Rows.Count > 0 Then
                Dim dr As DataRow
                dr = DS01.Tables(0).NewRow
                dr("PART_NAME") = "부서 전체"
                dr("PART_CODE") = ""
                DS01.Tables(0).Rows.Add(dr)
                DS01.Tables(0).DefaultView.Sort = "PART_CODE ASC"
                objPART.cboText.DataSource = DS01.Tables(0)
                objPART.cboText.DisplayMember = "PART_NAME"
                objPART.cboText.ValueMember = "PART_CODE"
                objPART.cboText.SelectedIndex = 0
            End If
        Catch ex As Exception
            MsgLogBox(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Same pattern for the teams of the chosen company, department and part.
    ''' </summary>
    Private Sub KEY_COUNT_TEAM()
        Try
            DS01 = PrcDS("[SP_HLPTSL157A_SEARCH_1_NEW]", cn, objGCODE.Code, objDEPT.cboText.SelectedValue, objPART.cboText.SelectedValue, "", "", "", "", "")
            If DS01.Tables(0).Rows.Count > 0 Then
                Dim dr As DataRow
                dr = DS01.Tables(0).NewRow
                dr("TEAM_NAME") = "팀 전체"
                dr("TEAM_CODE") = ""
                DS01.Tables(0).Rows.Add(dr)
                DS01.Tables(0).DefaultView.Sort = "TEAM_CODE ASC"
                objTEAM.cboText.DataSource = DS01.Tables(0)
                objTEAM.cboText.DisplayMember = "TEAM_NAME"
                objTEAM.cboText.ValueMember = "TEAM_CODE"
                objTEAM.cboText.SelectedIndex = 0
            End If
        Catch ex As Exception
            MsgLogBox(ex)
        End Try
    End Sub
    Private Sub objDEPT_cboTextSelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles objDEPT.cboTextSelectedIndexChanged
        ' Index 0 is the "all" entry, so the lower lists are dropped. Any other department loads
        ' its parts, which in turn resets the team list through the part handler.
        If objDEPT.cboText.SelectedIndex = 0 Then
            Me.objPART.cboText.DataSource = Nothing
            Me.objTEAM.cboText.DataSource = Nothing
        Else
            KEY_COUNT_PART()
        End If
    End Sub
    Private Sub objPART_cboTextSelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles objPART.cboTextSelectedIndexChanged
        ' Picking "all" parts drops the team list. Any other part loads its teams.
        If objPART.cboText.SelectedIndex = 0 Then
            Me.objTEAM.cboText.DataSource = Nothing
        Else
            Call KEY_COUNT_TEAM()
        End If
    End Sub
#End Region
#Region "--return FP_Print_Setting--"
    ''' <summary>
    ''' Print settings come from the report settings row found by xREPORT_NAME. Without a row, pi is
    ''' not changed, and the caller still prints with whatever settings it held.
    ''' </summary>
    Private Sub form_print_setting_VS1()
        Try
            If Not T_REPORT.SEARCH_REPORT(True, " WHERE REPORT_NAME = '" & xREPORT_NAME & "' ") Then
                Exit Sub
            Else
                '--출력설정
                Dim smartPrintRules As FarPoint.Win.Spread.SmartPrintRulesCollection = New FarPoint.Win.Spread.SmartPrintRulesCollection()
                ' Smart print may shrink the scale from 1.0 down to 0.1 in steps of 0.01. It also
                ' fits columns and uses landscape. With one page wide and up to 500 pages tall,
                ' the sheet fits across a single page width.
                smartPrintRules.Add(New FarPoint.Win.Spread.ScaleRule(FarPoint.Win.Spread.ResetOption.None, 1.0F, 0.1F, 0.01F))
                smartPrintRules.Add(New FarPoint.Win.Spread.BestFitColumnRule(FarPoint.Win.Spread.ResetOption.None))
                smartPrintRules.Add(New FarPoint.Win.Spread.LandscapeRule(FarPoint.Win.Spread.ResetOption.None))
                pi.SmartPrintRules = smartPrintRules
                With pi
                    .ZoomFactor = 1.0!
                    .FirstPageNumber = 1
                    .PrintType = FarPoint.Win.Spread.PrintType.CellRange
                    .PageOrder = FarPoint.Win.Spread.PrintPageOrder.OverThenDown
                    .BestFitCols = False
                    .BestFitRows = False
                    .PageStart = -1
                    .PageEnd = -1
                    .Preview = True
                    .ShowBorder = False
                    .ShowGrid = False
                    .ShowColor = True
                    .ShowShadows = True
                    .ShowColumnHeader = FarPoint.Win.Spread.PrintHeader.Hide
                    .ShowRowHeader = FarPoint.Win.Spread.PrintHeader.Hide
                    .ShowColumnFooter = FarPoint.Win.Spread.PrintHeader.Inherit
                    .ShowColumnFooterEachPage = True
                    .ShowTitle = FarPoint.Win.Spread.PrintTitle.Hide
                    .ShowSubtitle = FarPoint.Win.Spread.PrintTitle.Hide
                    .ShowPrintDialog = False
                    .UseMax = True
                    .UseSmartPrint = True
                    .Opacity = 255
                    .PrintNotes = FarPoint.Win.Spread.PrintNotes.None
                    .PrintShapes = True
                    .RepeatColStart = -1
                    .RepeatColEnd = -1
                    ' Rows 0 to the record's REPEATROWEND repeat at the top of every page,
                    ' carrying the header block onto each page.
                    .RepeatRowStart = 0
                    .SmartPrintPagesTall = 500
                    .SmartPrintPagesWide = 1
                    .HeaderHeight = -1
                    .FooterHeight = 10
                    .PrintToPdf = False
                    .PdfWriteMode = FarPoint.Win.Spread.PdfWriteMode.[New]
                    .PdfWriteTo = FarPoint.Win.Spread.PdfWriteTo.[Default]
                    .Margin.Left = 3
                    .Margin.Top = T_REPORT.D_REPORT.MARGIN_TOP
                    .Margin.Bottom = T_REPORT.D_REPORT.MARGIN_BOTTON
                    .RepeatRowEnd = T_REPORT.D_REPORT.REPEATROWEND
                    .Orientation = T_REPORT.D_REPORT.ORIENTATION
                    .Centering = T_REPORT.D_REPORT.CENTERING
                    ' The footer is right aligned in a size-6 font and reads "Page n of total".
                    .Footer = "/r /fz""6"" Page /p of /pc"
                    ' This overrides the False set above, so the print dialog with preview is
                    ' shown.
                    .ShowPrintDialog = True '  미리보기창
                End With
                vS1.Sheets(vS1.ActiveSheetIndex).PrintInfo = pi
            End If
        Catch ex As Exception
            MsgLogBox(ex)
        End Try
    End Sub
#End Region
End Class
