''' <summary>
''' Builds a printable stock report in a spreadsheet control. The report is filtered by vendor,
''' department, part, team, person and style, and it changes with the sheet tab that is active. On
''' load, XML_SET replaces the spreadsheet with a template, FORM_INIT and DATA_INIT set defaults,
''' and HEADER_SETTING writes the header block. A search clears everything below template row pROW,
''' and DATA_CHECK enforces stricter filters on higher sheet tabs. DATA_SEARCH01 then runs one
''' stored procedure and copies the template row once per result record, styling total rows by the
''' SEL column. The department, part and team combos cascade from the vendor code through three
''' lookup procedures. The search and the combo loaders share M_L_VAR.DS01, and each load overwrites
''' it.
''' </summary>
Public Class P_RPT_PRODOUT_STOCK3
    ''' <summary>
    ''' Result row count plus one; the secondary progress display is set up only when this exceeds
    ''' 10000.
    ''' </summary>
    Dim Dsu01 As Integer
    ''' <summary>
    ''' Program tag captured from M_L_VAR.cPRGTAG on load; LEFT_HEADER_SET writes it back before
    ''' printing it in the first header line.
    ''' </summary>
    Dim PRGTAG As String = ""
    ''' <summary>
    ''' Print settings filled by form_print_setting_VS1 and assigned to the active sheet right
    ''' before printing.
    ''' </summary>
    Dim pi As New FarPoint.Win.Spread.PrintInfo
    ''' <summary>
    ''' Serves twice: it is the template file name (without ".xml") opened by XML_SET, and the
    ''' REPORT_NAME key that form_print_setting_VS1 looks up for margins and orientation.
    ''' </summary>
    Dim xREPORT_NAME As String = ""
    ''' <summary>
    ''' Zero-based index of the template data row. Rows above it hold the header block, row pROW-1
    ''' holds the column captions that are checked for the difference marker, and every data row is
    ''' a copy of this row.
    ''' </summary>
    Dim pROW = 18

    ''' <summary>
    ''' One-based number of the active sheet, set at the start of each search.
    ''' </summary>
    Dim xSUB_GUBUN As Object = ""
    Dim REPORT_GUBN As String = ""
    Dim xGNAME As String
    ''' <summary>
    ''' Height given to every data row, both when a row is added and in the final pass over all
    ''' filled rows.
    ''' </summary>
    Dim RHEIGHT = 10
    ''' <summary>
    ''' Stored procedure used by DATA_SEARCH01, assigned on load.
    ''' </summary>
    Dim XPROCEDURE As String

    '2016.08.17 외주 로직 추가
    Dim PRCCD As String = "1"
    Dim B_PRCCD As String = "1"
    ''' <summary>
    ''' Style number split from the style box by DATA_CHECK; it is passed to the procedure and shown
    ''' after "S#" in the report title.
    ''' </summary>
    Dim STNO As String = ""
    ''' <summary>
    ''' Order number split from the style box by DATA_CHECK, symbols replaced; it is empty when no
    ''' style is entered.
    ''' </summary>
    Dim PONO As String = ""


    ''' <summary>
    ''' Set-up order matters: XML_SET must load the template first, because FORM_INIT and
    ''' HEADER_SETTING then work on the shapes and cells of the sheet it opened.
    ''' </summary>
    Private Sub P_RPT_PRODOUT_STOCK3_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load


        Me.XPROCEDURE = "[USP_RPT_PRODOUT_STOCK_VER5]"
        Me.xREPORT_NAME = "F_RPT_PRODOUT_STOCK3_PRCCD_VN"

        ' Appends the form's own name in brackets to the caption.
        Me.Text = Me.Text & " [" & Me.Name & "]"
        PRGTAG = M_L_VAR.cPRGTAG

        ' Opens the XML template and clears any data below the template row before other controls
        ' are initialised.
        XML_SET()

        FORM_INIT()
        DATA_INIT()

    End Sub

    ''' <summary>
    ''' Sets toolbar state, hides the condition group and chooses default filter options and the
    ''' signature image.
    ''' </summary>
    Private Sub FORM_INIT()

        ' Five flags per toolbar slot; with only the fifth visible, the button that tlbMain_Click
        ' prints from is the one shown.
        Dim bEnabled() As Boolean = {True, True, True, True, True}
        Dim bVisible() As Boolean = {False, False, False, False, True}

        M_L_CTRL.TLS_SET(Me.tlsMain, bEnabled, bVisible)

        Call grpCondHide(vS1)

        grpCond.Visible = False

        ' First option on by default, which makes the search send "1" for both the first and the
        ' third option flag.
        objPSEL.Item(0) = True
        objWCHK.Data = My.rs.Sel.rsS_RPTWCHK
        ' Index 3 falls into the last branch of LEFT_HEADER_SET (cWCHK3) and is also sent to the
        ' procedure as a parameter.
        objWCHK.SelectIndex = 3

        ' The shape may be missing from a template, so the image is attached only when a shape
        ' named rectangle1 exists; SIGN.PNG is read from the startup folder and stretched to fill
        ' it.
        If IsNothing(vS1.ActiveSheet.GetShape("rectangle1")) = False Then
            CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.ElementWindowless).BackgroundImage = New FarPoint.Win.Picture(System.Drawing.Image.FromFile(Application.StartupPath & "/SIGN.PNG"))
            CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.ElementWindowless).BackgroundImage.Style = FarPoint.Win.RenderStyle.Stretch
        End If

    End Sub
    ''' <summary>
    ''' Sets both date boxes to the same working date taken from M_L_VAR.Pub.DAT once JDATE_SET has
    ''' run, then writes the header block so the empty sheet shows it.
    ''' </summary>
    Private Sub DATA_INIT()
        M_L_APP.JDATE_SET()
        objDATE.SDATE = M_G_CONV.STR2DATE(M_L_VAR.Pub.DAT)
        objDATE.EDATE = M_G_CONV.STR2DATE(M_L_VAR.Pub.DAT)
        Call HEADER_SETTING()
    End Sub

    ''' <summary>
    ''' Resets the sheet to its template state, validates filters and fills the sheet, then restores
    ''' toolbar visibility whether or not the search ran.
    ''' </summary>
    Private Sub btnSearch_Click(sender As System.Object, e As System.EventArgs) Handles btnSearch.Click
        ' The last argument True clears only the values of the template row and keeps its
        ' formatting, because every added row is copied from it.
        Call vS1.ActiveSheet.ClearRange(pROW, 0, 1, vS1.ActiveSheet.ColumnCount, True)

        ' False clears values and formatting of every row below the template, and RowCount then
        ' trims the sheet to end at the template row.
        Call vS1.ActiveSheet.ClearRange(pROW + 1, 0, vS1.ActiveSheet.RowCount, vS1.ActiveSheet.ColumnCount, False)

        vS1.ActiveSheet.RowCount = pROW + 1
        ' DATA_SEARCH01 runs only when DATA_CHECK passes; otherwise the sheet stays at its cleared
        ' template state.
        If DATA_CHECK() = True Then
            DATA_SEARCH01()
        End If
        Dim bVisible() As Boolean = {False, False, False, False, True}
        M_L_CTRL.TLS_SET(Me.tlsMain, , bVisible)

    End Sub

    ''' <summary>
    ''' One handler serves three lookup buttons and tells them apart by the sender.
    ''' </summary>
    Private Sub OBJbtn_btnTitleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                                                       Handles objGCODE.btnTitleClick, _
                                                                               objPERSON.btnTitleClick, _
                                                                               objSTYLE.btnTitleClick
        If sender.Equals(objGCODE.btnTitle) = True Then
            ' When the vendor lookup returns True, the department, part and team lists are unbound
            ' and the department list is reloaded for the new vendor; part and team stay empty
            ' until a department is chosen.
            If M_L_CODE.OBJ_GCODE(objGCODE, Windows.Forms.Keys.F1, "A", "SELL") = True Then
                objDEPT.cboText.DataSource = Nothing
                objPART.cboText.DataSource = Nothing
                objTEAM.cboText.DataSource = Nothing

                Call KEY_COUNT_DEPT()
            End If
        End If


        If sender.Equals(objPERSON.btnTitle) = True Then
            ' Person lookup; its result goes into objPERSON.Data, which the search sends as a
            ' filter.
            M_L_CODE.OBJ_SANO(objPERSON, Windows.Forms.Keys.F1, "1", "")
        End If

        If sender.Equals(objSTYLE.btnTitle) = True Then
            M_L_CODE.OBJ_STYLE(objSTYLE, "")
        End If

    End Sub

    ''' <summary>
    ''' Same dispatch as the button handler, triggered from the text boxes.
    ''' </summary>
    Private Sub OBJbtn_txtTextKeyDown(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                                                        Handles objGCODE.txtTextKeyDown, _
                                                                                objPERSON.txtTextKeyDown, _
                                                                                objSTYLE.txtTextKeyDown

        If sender.Equals(objGCODE.txtText) = True Then
            If M_L_CODE.OBJ_GCODE(objGCODE, Windows.Forms.Keys.F1, "A", "SELL") = True Then
                objDEPT.cboText.DataSource = Nothing
                objPART.cboText.DataSource = Nothing
                objTEAM.cboText.DataSource = Nothing

                Call KEY_COUNT_DEPT()
            End If
        End If

        ' Runs on a key press in any of the three boxes: once the vendor code is empty, every list
        ' that depends on it and the person are cleared, so no stale filters from a previous
        ' vendor are sent.
        If objGCODE.Code = "" Then
            objDEPT.cboText.DataSource = Nothing
            objPART.cboText.DataSource = Nothing
            objTEAM.cboText.DataSource = Nothing
            objPERSON.Data = ""
        End If

        If sender.Equals(objPERSON.txtText) = True Then
            M_L_CODE.OBJ_SANO(objPERSON, Windows.Forms.Keys.F1, "1", "")
        End If

        If sender.Equals(objSTYLE.txtText) = True Then
            M_L_CODE.OBJ_STYLE(objSTYLE, "")
        End If
    End Sub

#Region " SPR 관련 이벤트  "
    '-----------------EVENT-----------------
    Private Sub vS1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles vS1.KeyDown
        ' Keyboard handling is delegated to the shared spreadsheet helper.
        Call M_SPREAD.vS_KeyDown(vS1, sender, e)
    End Sub
    Private Sub vS1_CellClick(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs)

        Dim iROW, iCOL, INTIAL As Integer

        iROW = e.Row
        iCOL = e.Column

        If sender.Equals(vS1) Then
            INTIAL = e.Button
        End If

    End Sub
    ''' <summary>
    ''' The array is passed in the third argument, the slot FORM_INIT fills with visibility flags,
    ''' so the third toolbar item is shown along with the fifth while the spreadsheet has focus.
    ''' </summary>
    Private Sub vS1_GotFocus(sender As Object, e As System.EventArgs)
        Dim xROW As Integer = vS1.ActiveSheet.ActiveRow.Index

        Dim bEnabled() As Boolean = {False, False, True, False, True}
        M_L_CTRL.TLS_SET(Me.tlsMain, , bEnabled)

    End Sub

    ''' <summary>
    ''' Restores the visibility set in FORM_INIT, with only the fifth item shown.
    ''' </summary>
    Private Sub vS1_LostFocus(sender As Object, e As System.EventArgs)
        Dim bEnabled() As Boolean = {False, False, False, False, True}
        M_L_CTRL.TLS_SET(Me.tlsMain, , bEnabled)
    End Sub

    ''' <summary>
    ''' The signature image is set per sheet, so it is re-attached whenever the user switches tabs.
    ''' The size 276x63 and position (851, 26) repeat the values used by XML_SET.
    ''' </summary>
    Private Sub vS1_ActiveSheetChanged(sender As Object, e As System.EventArgs) Handles vS1.ActiveSheetChanged
        CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.ElementWindowless).BackgroundImage = New FarPoint.Win.Picture(System.Drawing.Image.FromFile(Application.StartupPath & "/SIGN.PNG"))
        CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.ElementWindowless).BackgroundImage.Style = FarPoint.Win.RenderStyle.Stretch

        vS1.ActiveSheet.GetShape("rectangle1").Width = 276
        vS1.ActiveSheet.GetShape("rectangle1").Height = 63
        vS1.ActiveSheet.GetShape("rectangle1").Location = New System.Drawing.Point(851, 26)
    End Sub
#End Region

#Region " DATA FILL  "
    ''' <summary>
    ''' Runs the report query and writes its rows from the template row down; returns True on
    ''' success and False when no rows come back or an exception occurs.
    ''' </summary>
    Private Function DATA_SEARCH01() As Boolean

        Try

            Dim dr01 As DataRow = Nothing
            Dim ri01 As Integer = 0

            Dim nCol As Integer = 0
            Dim nRow As Integer = 0

            Dim SUB_NAME As String = ""


            ' Layout is suspended during the fill; each exit path (no data, success, exception)
            ' calls ResumeLayout.
            vS1.SuspendLayout()

            '-----------------------------------------------------------
            '진행상태바 보이기 및 초기화
            '-----------------------------------------------------------
            ProgressBar1.Visible = True
            PanelP11.Visible = True

            ' Running group number written to column 0 of each row, starting at 1.
            Dim nActRow As Integer = 1
            ' Counts finished 60-row blocks; its parity decides whether a block's column-0 values
            ' get a trailing space.
            Dim nCnt As Integer = 0
            Dim nSCol As Integer = 0
            ' First row of the current 60-row block.
            Dim nSRow As Integer = pROW


            Dim nCnt_ As Integer = 0
            Dim xPSEL1 As String = "0"
            Dim xPSEL2 As String = "0"
            Dim xPSEL3 As String = "0"

            xSUB_GUBUN = vS1.ActiveSheetIndex + 1


            ' The first option sets flags 1 and 3 together and the second option sets flag 2, so
            ' the procedure receives three flags from two check items.
            If objPSEL.Item(0) = True Then
                xPSEL1 = "1"
                xPSEL3 = "1"

            Else
                xPSEL1 = "0"
                xPSEL3 = "0"

            End If

            If objPSEL.Item(1) = True Then
                xPSEL2 = "1"
            Else
                xPSEL2 = "0"
            End If

            ' Forces text cells on the template row; rows added later are full copies of it, so
            ' they inherit this cell type.
            vS1.ActiveSheet.Cells(pROW, 0, pROW, vS1.ActiveSheet.ColumnCount - 1).CellType = M_CTR.TextCellType1

            ' The active sheet index is sent as a parameter, so each tab gets its own result
            ' shape. The date range 20010101 to 21001231 and most other arguments are fixed
            ' literals, and empty combo values mean no filter.
            M_L_VAR.DS01 = M_G_DB.PrcDS(XPROCEDURE, M_L_VAR.cn, M_G_CONV.DATE2STR(objDATE.SDATE), _
                                        M_G_CONV.DATE2STR(objDATE.SDATE), _
                                        "20010101", _
                                        "21001231", _
                                        objDEPT.cboText.SelectedValue, _
                                        objPART.cboText.SelectedValue, _
                                        objTEAM.cboText.SelectedValue, _
                                        objPERSON.Data, _
                                        PONO, _
                                        STNO, _
                                        xPSEL1, _
                                        xPSEL2, _
                                        xPSEL3, _
                                        objWCHK.SelectIndex, _
                                        "3", _
                                        "", _
                                        "", _
                                        "0", _
                                        "", _
                                        "", _
                                        objGCODE.Code, _
                                        "", _
                                        "", _
                                        "", _
                                        "", _
                                        "", _
                                        "", _
                                        "", _
                                        "1", _
                                        "", _
                                        "", _
                                        "", _
                                        "", _
                                        "", _
                                        "", _
                                        vS1.ActiveSheetIndex, _
                                        "3", _
                                        "", _
                                        "3", _
                                        "2")

            ' With no rows: hide the progress controls, resume layout, tell the user, redraw the
            ' headers and return False before any row is touched.
            If M_L_VAR.DS01.Tables(0).Rows.Count = 0 Then
                ProgressBar1.Visible = False
                PanelP11.Visible = False
                vS1.ResumeLayout(True)
                M_CTR.MsgBoxEx("[조건]을 만족하는 [자료]가 없습니다.")
                Call HEADER_SETTING()
                Return False
            Else

                '-----------------------------------------------------------
                '자료수 high값 설정
                '-----------------------------------------------------------
                Dsu01 = M_L_VAR.DS01.Tables(0).Rows.Count + 1

                ' A result of 10,000 rows gives Dsu01 = 10,001 and turns on the secondary progress
                ' display; 9,999 rows gives exactly 10,000, which does not.
                If Dsu01 > 10000 Then
                    M_L_CTRL.PRG_SET(prg, Me, Dsu01)
                End If

                ' Row count plus one, matching Dsu01.
                ProgressBar1.Maximum = M_L_VAR.DS01.Tables(0).Rows.Count + 1
                '-----------------------------------------------------------
            End If

            ' Filling starts on the template row itself, so the first record overwrites it and no
            ' row is inserted for it.
            nRow = pROW
            Dim nSEL As Integer

            ' Sheet columns are mapped to table columns relative to SEL: sheet column nCol reads
            ' table column nSEL + nCol. With SEL at index 2, sheet column 1 shows table column 3,
            ' columns before SEL are never shown, and the column right after SEL is the grouping
            ' key.
            nSEL = M_L_VAR.DS01.Tables(0).Columns.IndexOf("SEL")
            ' Clears the template row's values again, keeping its formatting, before data is
            ' written.
            Call vS1.ActiveSheet.ClearRange(nRow, 0, 1, vS1.ActiveSheet.ColumnCount, True)

            '-----------------------------------------------------------
            vS1.Sheets(vS1.ActiveSheetIndex).Cells(nRow, 0, nRow, vS1.ActiveSheet.ColumnCount - 1).BackColor = Color.FromArgb(255, 255, 255)
            ' Columns 0 to 3 get merge policies on every sheet, and sheets 4 to 6 also merge
            ' columns 4 (and 5 and 6), so repeated values in those leading columns are shown once.
            vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(0, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
            vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(1, FarPoint.Win.Spread.Model.MergePolicy.Always)
            vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(2, FarPoint.Win.Spread.Model.MergePolicy.Always)
            vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(3, FarPoint.Win.Spread.Model.MergePolicy.Always)

            If vS1.ActiveSheetIndex = 4 Then
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(4, FarPoint.Win.Spread.Model.MergePolicy.Always)
            ElseIf vS1.ActiveSheetIndex = 5 Then
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(4, FarPoint.Win.Spread.Model.MergePolicy.Always)
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(5, FarPoint.Win.Spread.Model.MergePolicy.Always)
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(6, FarPoint.Win.Spread.Model.MergePolicy.Always)
            ElseIf vS1.ActiveSheetIndex = 6 Then
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(4, FarPoint.Win.Spread.Model.MergePolicy.Always)
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(5, FarPoint.Win.Spread.Model.MergePolicy.Always)
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(6, FarPoint.Win.Spread.Model.MergePolicy.Always)
            End If

            For Each dr01 In M_L_VAR.DS01.Tables(0).Rows
                '-----------------------------------------------------------
                '진행상태 PROGRESS BAR
                M_L_CTRL.PRG_VALUE(prg, nRow + 1)

                ' Value is written only while Maximum is above nRow, which keeps it inside the
                ' bar's range.
                If ProgressBar1.Maximum > nRow Then
                    ProgressBar1.Value = nRow + 1
                End If
                '-----------------------------------------------------------

                If nRow = pROW Then
                    ' The first record takes group number 1 in column 0 of the template row.
                    Call M_SPREAD.setData(vS1, 0, nRow, nActRow)
                End If

                ' The group number grows only on a detail row (SEL = 1) whose key differs from the
                ' previous row's key. Keys A, A, B on detail rows give 1, 1, 2; a total row
                ' between them leaves the number unchanged.
                If (nRow > pROW And SUB_NAME <> Trim(dr01.Item(nSEL + 1)) And dr01.Item("SEL") = 1) Then
                    nActRow = nActRow + 1
                End If

                ' Each later record inserts a row, copies the template row's values and formatting
                ' into it, then clears the values so only the formatting remains before writing.
                If nRow > pROW Then
                    vS1.ActiveSheet.AddRows(nRow, 1)
                    vS1.ActiveSheet.SetRowHeight(nRow, RHEIGHT)
                    vS1.ActiveSheet.CopyRange(pROW, 0, nRow, 0, 1, vS1.ActiveSheet.ColumnCount, False)
                    vS1.ActiveSheet.ClearRange(nRow, 0, 1, vS1.ActiveSheet.ColumnCount, True)

                    Call M_SPREAD.setData(vS1, 0, nRow, nActRow)

                End If
                ' Column 0 is left out because it holds the group number set above.
                For nCol = 1 To vS1.ActiveSheet.ColumnCount - 1

                    ' Blank values are written as a single space rather than an empty string.
                    If Trim(dr01.Item(nCol + nSEL)) = "" Then
                        Call M_SPREAD.setData(vS1, nCol, nRow, " ")
                    ElseIf IsNumeric(dr01.Item(nCol + nSEL)) = True Then

                        ' Negative numbers are written as they are, in red.
                        If dr01.Item(nCol + nSEL) < 0 Then
                            Call M_SPREAD.setData(vS1, nCol, nRow, Trim(dr01.Item(nCol + nSEL)))
                            vS1.Sheets(vS1.ActiveSheetIndex).Cells(nRow, nCol, nRow, nCol).ForeColor = Color.Red
                        ElseIf dr01.Item(nCol + nSEL) > 0 And InStr(M_SPREAD.getData(vS1, nCol, pROW - 1), "차이") Then
                            Call M_SPREAD.setData(vS1, nCol, nRow, "+" & Trim(dr01.Item(nCol + nSEL)))
                            vS1.Sheets(vS1.ActiveSheetIndex).Cells(nRow, nCol, nRow, nCol).ForeColor = Color.Blue
                        ElseIf dr01.Item(nCol + nSEL) > 0 Then
                            Call M_SPREAD.setData(vS1, nCol, nRow, Trim(dr01.Item(nCol + nSEL)))
                            vS1.Sheets(vS1.ActiveSheetIndex).Cells(nRow, nCol, nRow, nCol).ForeColor = Color.Black
                        Else
                            ' Zero stays blank on detail rows (SEL = 1) but is written on total
                            ' rows; the colour is reset to black either way, since the copied row
                            ' may carry a colour.
                            If Not (dr01.Item(nCol + nSEL) = 0 And dr01.Item("SEL") = 1) Then
                                Call M_SPREAD.setData(vS1, nCol, nRow, Trim(dr01.Item(nCol + nSEL)))
                            End If
                            vS1.Sheets(vS1.ActiveSheetIndex).Cells(nRow, nCol, nRow, nCol).ForeColor = Color.Black

                        End If
                    Else
                        ' Non-numeric text is written trimmed.
                        Call M_SPREAD.setData(vS1, nCol, nRow, Trim(dr01.Item(nCol + nSEL)))
                    End If

                Next

                ' SEL values other than 1 mark total rows. Each code gets its own background
                ' colour, a starting column for the shading and a label: 2 is labelled on sheets 3
                ' and 4, 3 switches label and column for sheets 5 and 6, 4 moves to column 1 on
                ' sheet 6, and 6 and 8 label column 1.
                If Trim(dr01.Item("SEL")) = "2" Then
                    vS1.Sheets(vS1.ActiveSheetIndex).Cells(nRow, 4, nRow, vS1.ActiveSheet.ColumnCount - 1).BackColor = M_CTR.cRPTETOT1_TMS
                    vS1.Sheets(vS1.ActiveSheetIndex).Cells(nRow, 4, nRow, 4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
                    If vS1.ActiveSheetIndex = 3 Then
                        Call M_SPREAD.setData(vS1, 4, nRow, "담당계")
                    ElseIf vS1.ActiveSheetIndex = 4 Then
                        Call M_SPREAD.setData(vS1, 4, nRow, "S/#계")
                    End If
                ElseIf Trim(dr01.Item("SEL")) = "3" Then
                    If vS1.ActiveSheetIndex = 6 Then
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(nRow, 2, nRow, vS1.ActiveSheet.ColumnCount - 1).BackColor = M_CTR.cRPTETOT9_TMS
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(nRow, 2, nRow, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
                        Call M_SPREAD.setData(vS1, 2, nRow, "S/#계")
                    ElseIf vS1.ActiveSheetIndex = 5 Then
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(nRow, 3, nRow, vS1.ActiveSheet.ColumnCount - 1).BackColor = M_CTR.cRPTETOT9_TMS
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(nRow, 3, nRow, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
                        Call M_SPREAD.setData(vS1, 3, nRow, "S/#계")
                    Else
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(nRow, 3, nRow, vS1.ActiveSheet.ColumnCount - 1).BackColor = M_CTR.cRPTETOT9_TMS
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(nRow, 3, nRow, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
                        Call M_SPREAD.setData(vS1, 3, nRow, "계")
                    End If
                ElseIf Trim(dr01.Item("SEL")) = "4" Then
                    If vS1.ActiveSheetIndex = 6 Then
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(nRow, 0, nRow, vS1.ActiveSheet.ColumnCount - 1).BackColor = M_CTR.cRPTETOT2_TMS
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(nRow, 0, nRow, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
                        Call M_SPREAD.setData(vS1, 1, nRow, "소 계")
                    Else
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(nRow, 2, nRow, vS1.ActiveSheet.ColumnCount - 1).BackColor = M_CTR.cRPTETOT2_TMS
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(nRow, 2, nRow, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
                        Call M_SPREAD.setData(vS1, 2, nRow, "소 계")
                    End If
                ElseIf Trim(dr01.Item("SEL")) = "6" Then
                    vS1.Sheets(vS1.ActiveSheetIndex).Cells(nRow, 0, nRow, vS1.ActiveSheet.ColumnCount - 1).BackColor = M_CTR.cRPTETOT3_TMS
                    vS1.Sheets(vS1.ActiveSheetIndex).Cells(nRow, 1, nRow, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
                    Call M_SPREAD.setData(vS1, 0, nRow, "")
                    Call M_SPREAD.setData(vS1, 1, nRow, "합 계")
                ElseIf Trim(dr01.Item("SEL")) = "7" Then
                    ' Codes 6, 7 and 8 write column 0 as an empty string, two spaces and four
                    ' spaces, so the column-0 values of these rows differ from each other.
                    vS1.Sheets(vS1.ActiveSheetIndex).Cells(nRow, 0, nRow, vS1.ActiveSheet.ColumnCount - 1).BackColor = M_CTR.cRPTETOT13_TMS
                    vS1.Sheets(vS1.ActiveSheetIndex).Cells(nRow, 1, nRow, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
                    Call M_SPREAD.setData(vS1, 0, nRow, "  ")
                ElseIf Trim(dr01.Item("SEL")) = "8" Then
                    vS1.Sheets(vS1.ActiveSheetIndex).Cells(nRow, 0, nRow, vS1.ActiveSheet.ColumnCount - 1).BackColor = M_CTR.cRPTETOT7_TMS
                    vS1.Sheets(vS1.ActiveSheetIndex).Cells(nRow, 1, nRow, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
                    Call M_SPREAD.setData(vS1, 0, nRow, "    ")
                    Call M_SPREAD.setData(vS1, 1, nRow, "전체합계")
                End If

                ' The key is taken after every row, total rows included, so a detail row after a
                ' total row is compared with the total row's key.
                SUB_NAME = Trim(dr01.Item(nSEL + 1))

                ' Closes a block every 60 rows counted from the template row: with pROW = 18 the
                ' first block ends at nRow = 77. Blocks 0, 2, 4 and so on get a trailing space
                ' appended to column 0, so equal group numbers on either side of a block boundary
                ' no longer match.
                If (nRow > pROW And (nRow - pROW + 1) Mod 60 = 0) Then
                    Dim xSpace As String = ""
                    If nCnt Mod 2 = 0 Then
                        xSpace = " "

                        For iRow As Integer = nSRow To nRow
                            Call M_SPREAD.setData(vS1, 0, iRow, M_SPREAD.getData(vS1, 0, iRow) & xSpace)
                        Next iRow
                    Else
                        ' Odd-numbered blocks keep their column-0 text as it is.
                        For iRow As Integer = nSRow To nRow
                            Call M_SPREAD.setData(vS1, 0, iRow, M_SPREAD.getData(vS1, 0, iRow))
                        Next iRow
                    End If
                    ' The next block starts on the row after this one.
                    nSRow = nRow + 1
                    nCnt = nCnt + 1

                End If

                nRow = nRow + 1
            Next
            ' The last, partial block gets the same parity treatment; nRow is already one past the
            ' last filled row, hence nRow - 1.
            If nRow > pROW Then
                Dim xSpace As String = ""
                If nCnt Mod 2 = 0 Then
                    xSpace = " "
                    For iRow As Integer = nSRow To nRow - 1
                        Call M_SPREAD.setData(vS1, 0, iRow, M_SPREAD.getData(vS1, 0, iRow) & xSpace)
                    Next iRow
                Else
                    For iRow As Integer = nSRow To nRow - 1
                        Call M_SPREAD.setData(vS1, 0, iRow, M_SPREAD.getData(vS1, 0, iRow))
                    Next iRow
                End If
                nSRow = nRow + 1
                nCnt = nCnt + 1

            End If


            ' Gives every row from the template row to the last non-empty row the standard height.
            For nRow = pROW To vS1.ActiveSheet.NonEmptyRowCount - 1
                vS1.ActiveSheet.SetRowHeight(nRow, RHEIGHT)
            Next
            ' The title and left header are rewritten to match the filters used by this search.
            Call HEADER_SETTING()

            '-----------------------------------------------------------
            '진행상태바 초기화 및 비표시
            '-----------------------------------------------------------
            ProgressBar1.Visible = False
            PanelP11.Visible = False

            vS1.ResumeLayout(True)
            M_SPREAD.SPR_END(vS1)
            Return True
        Catch ex As Exception
            ' On an exception the progress controls are hidden and layout resumed before the error
            ' is logged.
            ProgressBar1.Visible = False
            PanelP11.Visible = False
            vS1.ResumeLayout(True)
            M_CTR.MsgLogBox(ex)
            '=============================================================================================================================================
            Return False
        End Try
    End Function
#End Region

    ''' <summary>
    ''' Writes the report title into the first non-blank template cell of the header area and the
    ''' left header block into column 0, using the current filter choices.
    ''' </summary>
    Private Sub HEADER_SETTING(Optional ByVal xTITLE As String = "")

        Dim xNAME As String = "입고 현황"
        Dim xNATION3 As String = M_L_VAR.cNATION3
        Dim xTYPE As String
        Dim nMergeCnt As Integer = 0

        Dim nCol As Integer = 0
        Dim nRow As Integer = 0

        Dim nMerCol As Integer
        Dim nMerRow As Integer
        Dim xPERSON As String = ""
        Dim xLEFT As String = ""
        Dim xKNIT As String = "편직부"
        Dim xDEPT As String = ""
        Dim xBUYER As String = ""
        Dim xTeam As String = ""
        Dim xPART As String = ""

        ' Searches rows 8 to pROW-4 (8 to 14) and columns 1 to ColumnCount-2 for the first
        ' non-blank cell. That cell receives the title, so the template must carry text there;
        ' because the title is written back into it, later calls find the same cell again.
        For nRow = 8 To pROW - 4
            For nCol = 1 To vS1.ActiveSheet.ColumnCount - 2
                If Trim(M_SPREAD.getData(vS1, nCol, nRow)) <> "" Then
                    nMerCol = nCol
                    nMerRow = nRow
                    Exit For
                End If
            Next

            If Trim(M_SPREAD.getData(vS1, nCol, nRow)) <> "" Then
                Exit For
            End If

        Next


        ' xTYPE has no initial value, but a String of Nothing compares equal to "" in Visual
        ' Basic, so the first part is added without a separator. With both options on, the result
        ' is cPSEL_DTAIL2 & "." & cPSEL_DTAIL1.
        If objPSEL.Item(1) = True Then
            If xTYPE = "" Then
                xTYPE = xTYPE & M_L_VAR.cPSEL_DTAIL2
            Else
                xTYPE = xTYPE & "." & M_L_VAR.cPSEL_DTAIL2
            End If
        End If
        If objPSEL.Item(0) = True Then
            If xTYPE = "" Then
                xTYPE = xTYPE & M_L_VAR.cPSEL_DTAIL1
            Else
                xTYPE = xTYPE & "." & M_L_VAR.cPSEL_DTAIL1
            End If
        End If

        ' Column 0 is filled after the scan above, which starts at column 1, so the left header
        ' never affects where the title goes.
        Call LEFT_HEADER_SET()

        ' The vendor name is added with a leading space only when a vendor code is selected.
        xGNAME = IIf(objGCODE.Code <> "", " " & objGCODE.Data, "")  '편직부 추가 2017.06.08
        xPERSON = objPERSON.Data

        ' Each chosen list adds its name with a leading space; an empty department name falls back
        ' to a fixed literal, and an empty value such as the "all" row adds nothing.
        If objDEPT.cboText.SelectedValue <> "" Then
            xDEPT = IIf(Trim(objDEPT.cboText.SelectedItem("DEPT_NAME")) <> "", " " & Trim(objDEPT.cboText.SelectedItem("DEPT_NAME")), " 사업부")
        End If
        If objPART.cboText.SelectedValue <> "" Then
            xBUYER = IIf(Trim(objPART.cboText.SelectedItem("PART_NAME")) <> "", " " & Trim(objPART.cboText.SelectedItem("PART_NAME")), "")
        End If
        If objTEAM.cboText.SelectedValue <> "" Then
            xTeam = IIf(Trim(objTEAM.cboText.SelectedItem("TEAM_NAME")) <> "", " " & Trim(objTEAM.cboText.SelectedItem("TEAM_NAME")), "")
        End If

        ' Sheets whose names contain either of these two markers add a fixed part suffix to the
        ' title.
        If InStr(vS1.ActiveSheet.SheetName, "2촌") >= 1 Or InStr(vS1.ActiveSheet.SheetName, "1촌") >= 1 Then
            xPART = " 1과"
        End If

        xPERSON = objPERSON.Data
        ' Builds the left part of the title from the knitting label, vendor, department, part,
        ' team, part suffix, person and "S#" plus STNO when a style is entered. Because it starts
        ' with the knitting label, it is never empty.
        xLEFT = " " & xKNIT & xGNAME & xDEPT & xBUYER & xTeam & xPART & IIf(xPERSON <> "", " " & xPERSON, "") & IIf(objSTYLE.Data <> "", " " & "S#" & STNO, "")


        Dim xWCHK As String = "공정필요.공정재고 차이 전체체크"



        ' The title is the option text, the language-converted filter text and a fixed suffix,
        ' separated by spaces.
        Call M_SPREAD.setData(vS1, nMerCol, nMerRow, xTYPE & IIf(xLEFT <> "", M_G_FILE.WORDCONV_LAN(xLEFT), "") & " " & xWCHK)

        With vS1.Sheets(vS1.ActiveSheetIndex).Cells(nMerRow, nMerCol)
            .HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
            .VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
            ' Font size comes from the length of the finished title, so longer titles get the size
            ' REPORT_HEADER_FONT_SIZE gives for that length.
            .Font = New System.Drawing.Font("굴림", M_L_CTRL.REPORT_HEADER_FONT_SIZE(Len(M_SPREAD.getData(vS1, nMerCol, nMerRow))), FontStyle.Bold Or FontStyle.Underline)
        End With
    End Sub
    ''' <summary>
    ''' Fills column 0, rows 0 to 14, with labelled lines; each label goes through WORDCONV_LAN, and
    ''' most values are shared constants from M_L_VAR.
    ''' </summary>
    Private Sub LEFT_HEADER_SET()
        Dim xTYPE As String = ""
        Dim xABC As String
        Dim xAS As String
        Dim xBUYER As String = ""

        vS1.Sheets(vS1.ActiveSheetIndex).Cells(0, 0, 4, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left

        ' Index 1 and 2 choose their own text; any other index, including 0 and the default 3,
        ' uses cWCHK3.
        If objWCHK.SelectIndex = 1 Then
            xAS = M_L_VAR.cWCHK1
        ElseIf objWCHK.SelectIndex = 2 Then
            xAS = M_L_VAR.cWCHK2
        Else
            xAS = M_L_VAR.cWCHK3
        End If

        xABC = M_L_VAR.cPsel1
        xBUYER = M_L_VAR.cNATION3   '2017.08.02 원산지

        xTYPE = M_L_VAR.cOSEL3
        ' Writes the form's program tag back to the shared value just before the first header line
        ' reads it.
        M_L_VAR.cPRGTAG = PRGTAG

        '-----------------------------------------------------------
        '첫페이지 LEFT HEADER Setting
        '----------------------------------------------------------- 

        Call M_SPREAD.setData(vS1, 0, 0, M_G_FILE.WORDCONV_LAN("사업장") & " : " & M_L_VAR.cLeftHeader1 & " (" & M_L_VAR.cPRGTAG & ")")
        Call M_SPREAD.setData(vS1, 0, 1, M_G_FILE.WORDCONV_LAN("조회일") & " : " & M_G_CONV.DATE2STRINGDATE2(objDATE.SDATE))
        Call M_SPREAD.setData(vS1, 0, 2, M_G_FILE.WORDCONV_LAN("작성일") & " : " & M_G_FILE.WORDCONV_LAN(M_G_DB.SQLServer_Now_Word))
        ' Shows the admin name when the signed-in user number equals cPEACESAN, otherwise the
        ' user's own name.
        Call M_SPREAD.setData(vS1, 0, 3, M_G_FILE.WORDCONV_LAN("작성자") & " : " & IIf(M_L_VAR.Pub.SAN = M_L_VAR.cPEACESAN, M_L_VAR.cADMIN, M_L_VAR.Pub.NAM))

        Call M_SPREAD.setData(vS1, 0, 4, M_G_FILE.WORDCONV_LAN("기준①") & " : " & M_L_VAR.cSALES1)
        Call M_SPREAD.setData(vS1, 0, 5, M_G_FILE.WORDCONV_LAN("기준②") & " : " & xBUYER)
        Call M_SPREAD.setData(vS1, 0, 6, M_G_FILE.WORDCONV_LAN("기준③") & " : " & M_L_VAR.cJSEL4)
        Call M_SPREAD.setData(vS1, 0, 7, M_G_FILE.WORDCONV_LAN("기준④") & " : " & xTYPE)
        Call M_SPREAD.setData(vS1, 0, 8, M_G_FILE.WORDCONV_LAN("구분①") & " : " & M_G_FILE.WORDCONV_LAN(xABC))
        Call M_SPREAD.setData(vS1, 0, 9, M_G_FILE.WORDCONV_LAN("구분②") & " : " & M_L_VAR.cWSEL3)
        Call M_SPREAD.setData(vS1, 0, 10, M_G_FILE.WORDCONV_LAN("구분③") & " : " & xAS)
        Call M_SPREAD.setData(vS1, 0, 11, M_G_FILE.WORDCONV_LAN("구분④") & " : " & M_L_VAR.cSCHK2)
        Call M_SPREAD.setData(vS1, 0, 12, M_G_FILE.WORDCONV_LAN("세부①") & " : " & M_L_VAR.cOCCUR3)
        Call M_SPREAD.setData(vS1, 0, 13, M_G_FILE.WORDCONV_LAN("세부②") & " : " & M_L_VAR.cDTL3)
        Call M_SPREAD.setData(vS1, 0, 14, M_G_FILE.WORDCONV_LAN("원산지") & " : 전체")

        ' Rows 5, 7, 11 and 14 are dimmed in light grey.
        vS1.Sheets(vS1.ActiveSheetIndex).Cells(5, 0).ForeColor = System.Drawing.Color.LightGray
        vS1.Sheets(vS1.ActiveSheetIndex).Cells(7, 0).ForeColor = System.Drawing.Color.LightGray
        vS1.Sheets(vS1.ActiveSheetIndex).Cells(11, 0).ForeColor = System.Drawing.Color.LightGray
        vS1.Sheets(vS1.ActiveSheetIndex).Cells(14, 0).ForeColor = System.Drawing.Color.LightGray

        ' Rows 0 to 14 get a 4-point font here, replacing the 4.5-point font XML_SET gives rows 0
        ' to 10.
        vS1.ActiveSheet.Cells(0, 0, 14, 0).CellPadding.Top = 0
        vS1.ActiveSheet.Cells(0, 0, 14, 0).Font = New System.Drawing.Font("굴림", 4)
        vS1.ActiveSheet.Cells(0, 0, 14, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left


    End Sub
    ''' <summary>
    ''' Derives STNO and PONO from the style box, then checks the filters the active tab needs;
    ''' returns False with a message and focus on the first missing filter.
    ''' </summary>
    Private Function DATA_CHECK() As Boolean

        Dim SText As String()
        SText = {"", ""}

        Try

            If objSTYLE.Data <> "" Then
                ' The style text is split on "^("; the first part becomes STNO and the second,
                ' after symbol replacement, PONO.
                SText = M_G_STRING.GET_SPLIT_STYLE(objSTYLE.Data, "^(")

                If SText.Length >= 2 Then
                    PONO = M_G_STRING.REPLACE_SYMBOL2(SText(1).ToString)
                Else
                    ' Without a second part, the style is looked up again through OBJ_STYLE2 and
                    ' split a second time; if that lookup fails, a PONO message is shown and the
                    ' search does not run.
                    If M_L_CODE.OBJ_STYLE2(objSTYLE, "") = True Then
                        SText = M_G_STRING.GET_SPLIT_STYLE(objSTYLE.Data, "^(")
                        PONO = M_G_STRING.REPLACE_SYMBOL2(SText(1).ToString)
                    Else
                        MsgBox("PONO가 필요 합니다.")
                        Return False
                    End If
                End If

                STNO = SText(0).ToString

            Else
                ' An empty style box clears both values, so the procedure gets no style filter.
                STNO = ""
                PONO = ""
            End If


            ' Requirements grow with the sheet index: tab 0 needs nothing, 1 the vendor, 2 adds
            ' department, 3 adds part, 4 and 5 add team, and 6 adds person. Checks run in that
            ' order, and only the first missing one is reported.
            If vS1.ActiveSheetIndex = 0 Then
            ElseIf vS1.ActiveSheetIndex = 1 Then
                If objGCODE.Code = "" Then
                    M_CTR.MsgBoxEx("[업체]를 [선택]하여 주십시오.")
                    objGCODE.Focus()
                    Return False
                End If
            ElseIf vS1.ActiveSheetIndex = 2 Then
                If objGCODE.Code = "" Then
                    M_CTR.MsgBoxEx("[업체]를 [선택]하여 주십시오.")
                    objGCODE.Focus()
                    Return False

                ElseIf Trim(objDEPT.cboText.SelectedValue) = "" Then
                    M_CTR.MsgBoxEx("[사업부]를 [선택]하여 주십시오.")
                    objDEPT.Focus()
                    Return False
                End If
            ElseIf vS1.ActiveSheetIndex = 3 Then
                If objGCODE.Code = "" Then
                    M_CTR.MsgBoxEx("[업체]를 [선택]하여 주십시오.")
                    objGCODE.Focus()
                    Return False

                ElseIf Trim(objDEPT.cboText.SelectedValue) = "" Then
                    M_CTR.MsgBoxEx("[사업부]를 [선택]하여 주십시오.")
                    objDEPT.Focus()
                    Return False

                ElseIf objPART.cboText.SelectedValue = "" Then
                    M_CTR.MsgBoxEx("[부서]를 [선택]하여 주십시오.")
                    objPART.Focus()
                    Return False
                End If
            ElseIf vS1.ActiveSheetIndex = 4 Then
                If objGCODE.Code = "" Then
                    M_CTR.MsgBoxEx("[업체]를 [선택]하여 주십시오.")
                    objGCODE.Focus()
                    Return False

                ElseIf Trim(objDEPT.cboText.SelectedValue) = "" Then
                    M_CTR.MsgBoxEx("[사업부]를 [선택]하여 주십시오.")
                    objDEPT.Focus()
                    Return False

                ElseIf objPART.cboText.SelectedValue = "" Then
                    M_CTR.MsgBoxEx("[부서]를 [선택]하여 주십시오.")
                    objPART.Focus()
                    Return False

                ElseIf objTEAM.cboText.SelectedValue = "" Then
                    M_CTR.MsgBoxEx("[팀]을 [선택]하여 주십시오.")
                    objTEAM.Focus()
                    Return False
                End If
            ElseIf vS1.ActiveSheetIndex = 5 Then
                If objGCODE.Code = "" Then
                    M_CTR.MsgBoxEx("[업체]를 [선택]하여 주십시오.")
                    objGCODE.Focus()
                    Return False

                ElseIf Trim(objDEPT.cboText.SelectedValue) = "" Then
                    M_CTR.MsgBoxEx("[사업부]를 [선택]하여 주십시오.")
                    objDEPT.Focus()
                    Return False

                ElseIf objPART.cboText.SelectedValue = "" Then
                    M_CTR.MsgBoxEx("[부서]를 [선택]하여 주십시오.")
                    objPART.Focus()
                    Return False

                ElseIf objTEAM.cboText.SelectedValue = "" Then
                    M_CTR.MsgBoxEx("[팀]을 [선택]하여 주십시오.")
                    objTEAM.Focus()
                    Return False
                End If
            ElseIf vS1.ActiveSheetIndex = 6 Then
                If objGCODE.Code = "" Then
                    M_CTR.MsgBoxEx("[업체]를 [선택]하여 주십시오.")
                    objGCODE.Focus()
                    Return False

                ElseIf Trim(objDEPT.cboText.SelectedValue) = "" Then
                    M_CTR.MsgBoxEx("[사업부]를 [선택]하여 주십시오.")
                    objDEPT.Focus()
                    Return False

                ElseIf objPART.cboText.SelectedValue = "" Then
                    M_CTR.MsgBoxEx("[부서]를 [선택]하여 주십시오.")
                    objPART.Focus()
                    Return False

                ElseIf objTEAM.cboText.SelectedValue = "" Then
                    M_CTR.MsgBoxEx("[팀]을 [선택]하여 주십시오.")
                    objTEAM.Focus()
                    Return False

                ElseIf objPERSON.Data = "" Then
                    M_CTR.MsgBoxEx("[담당]을 [선택]하여 주십시오.")
                    objPERSON.Focus()
                    Return False
                End If
            End If

            Return True
        Catch ex As Exception
            M_CTR.MsgLogBox(ex)
            '=============================================================================================================================================
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Only the fifth toolbar button does anything: it applies print settings to the active sheet
    ''' and prints it.
    ''' </summary>
    Public Overrides Sub tlbMain_Click(ByVal btn As System.Windows.Forms.ToolStripSplitButton)

        Dim nActRow As Integer = vS1.ActiveSheet.ActiveRow.Index
        Dim nCnt As Integer = 0

        If btn.Equals(tsbMain1) = True Then
        ElseIf btn.Equals(tsbMain2) = True Then
        ElseIf btn.Equals(tsbMain3) = True Then
        ElseIf btn.Equals(tsbMain5) = True Then

            ' Settings must be on the sheet before PrintSheet, which prints with the sheet's own
            ' PrintInfo.
            Call form_print_setting_VS1()

            vS1.PrintSheet(vS1.ActiveSheetIndex)

        End If

    End Sub

#Region "XML SET"
    ''' <summary>
    ''' Loads a spreadsheet file into vS1; an error is shown as a message and not rethrown, so
    ''' XML_SET goes on with whatever vS1 then holds.
    ''' </summary>
    Private Sub OpenSpreadFile(ByVal filename As String)
        Dim strFileName As String = filename
        Try
            vS1.Open(strFileName)
        Catch ex As Exception
            M_CTR.MsgBoxEx(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Opens StartupPath\REPORT_XML\ plus the report name plus ".xml"; when the folder does not
    ''' exist, nothing is loaded and the spreadsheet keeps its designer content.
    ''' </summary>
    Private Sub XML_SET()
        Dim xREPORT_TMP As String = ""

        If System.IO.Directory.Exists(Application.StartupPath & "\REPORT_XML\") = True Then
            xREPORT_TMP = Application.StartupPath & "\REPORT_XML\" & xREPORT_NAME

            If xREPORT_TMP = "" Then
                MsgBox("레포트가 없습니다.  확인 바랍니다.")
                Exit Sub
            Else
                xREPORT_TMP = xREPORT_TMP & ".xml"
            End If

            Call OpenSpreadFile(xREPORT_TMP)

            ' Same clearing as a search: template row values only, then everything below it.
            Call vS1.ActiveSheet.ClearRange(pROW, 0, 1, vS1.ActiveSheet.ColumnCount, True)
            Call vS1.ActiveSheet.ClearRange(pROW + 1, 0, vS1.ActiveSheet.RowCount, vS1.ActiveSheet.ColumnCount, False)

            ' Stops the tab strip from offering a tab that inserts new sheets.
            vS1.TabStripInsertTab = False

            If IsNothing(vS1.ActiveSheet.GetShape("rectangle1")) = False Then
                CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.ElementWindowless).BackgroundImage = New FarPoint.Win.Picture(System.Drawing.Image.FromFile(Application.StartupPath & "/SIGN.PNG"))
                CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.ElementWindowless).BackgroundImage.Style = FarPoint.Win.RenderStyle.Stretch
            End If

            ' Header rows 0 to 10 get a 4.5-point font.
            vS1.Sheets(vS1.ActiveSheetIndex).Cells(0, 0, 10, 0).Font = New System.Drawing.Font("굴림", 4.5!)

            If IsNothing(vS1.ActiveSheet.GetShape("rectangle1")) = False Then
                vS1.ActiveSheet.GetShape("rectangle1").Width = 276
                vS1.ActiveSheet.GetShape("rectangle1").Height = 63
                vS1.ActiveSheet.GetShape("rectangle1").Location = New System.Drawing.Point(851, 26)
            End If
        End If

    End Sub

#End Region

#Region "출력옵션 조절 필요"
    ''' <summary>
    ''' Loads this report's saved layout through T_REPORT and builds the PrintInfo from it and from
    ''' fixed settings; on an exception the error is logged and the sheet's existing print settings
    ''' stay.
    ''' </summary>
    Private Sub form_print_setting_VS1()

        Try

            ' When no saved layout is found, the method returns without changing the sheet, and
            ' tlbMain_Click still prints.
            If T_REPORT.SEARCH_REPORT(True, " WHERE REPORT_NAME = '" & xREPORT_NAME & "' ") = False Then
                Exit Sub
            End If

            Dim rules = New FarPoint.Win.Spread.SmartPrintRulesCollection()
            ' Smart-print rules let the library scale from 1.0 down to 0.1 in 0.01 steps, fit
            ' columns and switch to landscape so the sheet fits one page wide.
            rules.Add(New FarPoint.Win.Spread.ScaleRule(FarPoint.Win.Spread.ResetOption.None, 1.0!, 0.1!, 0.01!))
            rules.Add(New FarPoint.Win.Spread.BestFitColumnRule(FarPoint.Win.Spread.ResetOption.None))
            rules.Add(New FarPoint.Win.Spread.LandscapeRule(FarPoint.Win.Spread.ResetOption.None))

            pi.SmartPrintRules = rules

            With pi
                .ZoomFactor = 1.0
                .FirstPageNumber = 1
                .PrintType = CType(1, FarPoint.Win.Spread.PrintType)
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
                .ShowColumnHeader = CType(2, FarPoint.Win.Spread.PrintHeader)
                .ShowRowHeader = CType(2, FarPoint.Win.Spread.PrintHeader)
                .ShowColumnFooter = CType(0, FarPoint.Win.Spread.PrintHeader)
                .ShowColumnFooterEachPage = True
                .ShowTitle = CType(0, FarPoint.Win.Spread.PrintTitle)
                .ShowSubtitle = CType(0, FarPoint.Win.Spread.PrintTitle)
                .ShowPrintDialog = False
                .UseMax = True
                .UseSmartPrint = True
                .Opacity = 255
                .PrintNotes = FarPoint.Win.Spread.PrintNotes.None
                .PrintShapes = True
                .RepeatColStart = -1
                .RepeatColEnd = -1
                .RepeatRowStart = 0
                ' Up to 500 pages tall but only one page wide.
                .SmartPrintPagesTall = 500
                .SmartPrintPagesWide = 1
                .HeaderHeight = -1
                .FooterHeight = 10
                .PrintToPdf = False
                .PdfWriteMode = CType(0, FarPoint.Win.Spread.PdfWriteMode)
                .PdfWriteTo = CType(0, FarPoint.Win.Spread.PdfWriteTo)
                ' Left margin is fixed; top and bottom margins, the last repeated header row,
                ' orientation and centering come from the saved layout.
                .Margin.Left = 3
                .Margin.Top = T_REPORT.D_REPORT.MARGIN_TOP
                .Margin.Bottom = T_REPORT.D_REPORT.MARGIN_BOTTON
                .RepeatRowEnd = T_REPORT.D_REPORT.REPEATROWEND
                .Orientation = T_REPORT.D_REPORT.ORIENTATION
                .Centering = T_REPORT.D_REPORT.CENTERING
                ' Right-aligned footer in size 6 showing the page number and page count.
                .Footer = "/r /fz""6"" Page /p of /pc"
                ' Setting the dialog flag again here means the print dialog is shown, overriding
                ' the False set earlier.
                .ShowPrintDialog = True
            End With

            vS1.Sheets(vS1.ActiveSheetIndex).PrintInfo = pi
        Catch ex As Exception
            M_CTR.MsgLogBox(ex)
        End Try

    End Sub
#End Region

    ''' <summary>
    ''' Fills the department list for the selected vendor and adds an "all" row with an empty code.
    ''' Sorting the view by code puts that empty row first, so index 0 selects it and yields an
    ''' empty SelectedValue, read elsewhere as no department filter.
    ''' </summary>
    Private Sub KEY_COUNT_DEPT()
        Try
            M_L_VAR.DS01 = M_G_DB.PrcDS("[SP_HLPTSL154A_SEARCH_1_NEW]", M_L_VAR.cn, objGCODE.Code, "", "", "", "", "")
            ' With no rows, the list is left as the caller set it, which is unbound after a vendor
            ' change.
            If M_L_VAR.DS01.Tables(0).Rows.Count > 0 Then
                Dim dr = M_L_VAR.DS01.Tables(0).NewRow()
                dr("DEPT_NAME") = "사업부 전체"
                dr("DEPT_CODE") = ""
                M_L_VAR.DS01.Tables(0).Rows.Add(dr)
                ' A bound DataTable is shown through its DefaultView, so this sort decides the
                ' list order.
                M_L_VAR.DS01.Tables(0).DefaultView.Sort = "DEPT_CODE ASC"

                objDEPT.cboText.DataSource = M_L_VAR.DS01.Tables(0)
                objDEPT.cboText.DisplayMember = ("DEPT_NAME")
                objDEPT.cboText.ValueMember = ("DEPT_CODE")

                ' Selecting index 0 fires the department change handler, which clears the part and
                ' team lists.
                objDEPT.cboText.SelectedIndex = 0
            End If
        Catch ex As Exception
            M_CTR.MsgLogBox(ex)
        End Try

    End Sub
    ''' <summary>
    ''' Same pattern as the department list, filtered by vendor and the selected department.
    ''' </summary>
    Private Sub KEY_COUNT_PART()
        Try
            M_L_VAR.DS01 = M_G_DB.PrcDS("[SP_HLPTSL155A_SEARCH_1_NEW]", M_L_VAR.cn, objGCODE.Code, objDEPT.cboText.SelectedValue, "", "", "", "", "")
            If M_L_VAR.DS01.Tables(0).Rows.Count > 0 Then
                Dim dr = M_L_VAR.DS01.Tables(0).NewRow()
                dr("PART_NAME") = "부서 전체"
                dr("PART_CODE") = ""
                M_L_VAR.DS01.Tables(0).Rows.Add(dr)
                M_L_VAR.DS01.Tables(0).DefaultView.Sort = "PART_CODE ASC"

                objPART.cboText.DataSource = M_L_VAR.DS01.Tables(0)
                objPART.cboText.DisplayMember = ("PART_NAME")
                objPART.cboText.ValueMember = ("PART_CODE")

                objPART.cboText.SelectedIndex = 0
            End If
        Catch ex As Exception
            M_CTR.MsgLogBox(ex)
        End Try

    End Sub
    ''' <summary>
    ''' Same pattern, filtered by vendor, department and part.
    ''' </summary>
    Private Sub KEY_COUNT_TEAM()
        Try
            M_L_VAR.DS01 = M_G_DB.PrcDS("[SP_HLPTSL157A_SEARCH_1_NEW]", M_L_VAR.cn, objGCODE.Code, objDEPT.cboText.SelectedValue, objPART.cboText.SelectedValue, "", "", "", "", "")
            If M_L_VAR.DS01.Tables(0).Rows.Count > 0 Then
                Dim dr = M_L_VAR.DS01.Tables(0).NewRow()
                dr("TEAM_NAME") = "팀 전체"
                dr("TEAM_CODE") = ""
                M_L_VAR.DS01.Tables(0).Rows.Add(dr)
                M_L_VAR.DS01.Tables(0).DefaultView.Sort = "TEAM_CODE ASC"

                objTEAM.cboText.DataSource = M_L_VAR.DS01.Tables(0)
                objTEAM.cboText.DisplayMember = ("TEAM_NAME")
                objTEAM.cboText.ValueMember = ("TEAM_CODE")

                objTEAM.cboText.SelectedIndex = 0
            End If

        Catch ex As Exception
            M_CTR.MsgLogBox(ex)
        End Try

    End Sub
    ''' <summary>
    ''' Index 0 is the "all" row, so part and team are cleared; any other department reloads the
    ''' part list.
    ''' </summary>
    Private Sub objDEPT_cboTextSelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles objDEPT.cboTextSelectedIndexChanged

        If objDEPT.cboText.SelectedIndex = 0 Then
            objPART.cboText.DataSource = Nothing
            objTEAM.cboText.DataSource = Nothing

        Else
            Call KEY_COUNT_PART()
        End If

    End Sub
    ''' <summary>
    ''' Index 0 is the "all" part, so the team list is cleared; any other part reloads the team
    ''' list.
    ''' </summary>
    Private Sub objPART_cboTextSelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles objPART.cboTextSelectedIndexChanged

        If objPART.cboText.SelectedIndex = 0 Then
            objTEAM.cboText.DataSource = Nothing
        Else
            Call KEY_COUNT_TEAM()
        End If

    End Sub

End Class
