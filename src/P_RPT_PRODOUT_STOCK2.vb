' Builds a spreadsheet report that compares two outflow figures, using the FarPoint Spread
' control. On load, the layout is opened from an XML file, and the filter controls, signature
' image and first header text are prepared. The company, department, part and team pickers form a
' cascade: choosing one reloads the next and clears those below it. A search validates the filters
' required by the active sheet tab, calls one stored procedure, and writes each result row below
' template row pROW. Each written row copies that template's format, then is coloured and labelled
' by its SEL code. DS01 is shared: the combo loaders and the search both overwrite it. STNO and
' PONO are set by DATA_CHECK before DATA_SEARCH01 and HEADER_SETTING read them.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model
Imports System.IO
Public Class P_RPT_PRODOUT_STOCK2 : Inherits B_PFP1
   ''' <summary>
   ''' Result row count plus one; above 10000 it also drives the external progress display through
   ''' PRG_SET.
   ''' </summary>
   Dim Dsu01 As Integer

   ''' <summary>
   ''' Captured from cPRGTAG at load, and written back to cPRGTAG by LEFT_HEADER_SET before it is
   ''' printed in header row 0.
   ''' </summary>
   Dim PRGTAG As String = ""
   ''' <summary>
   ''' Print settings filled by form_print_setting_VS1 and assigned to the active sheet before
   ''' printing.
   ''' </summary>
   Dim pi As New FarPoint.Win.Spread.PrintInfo
   ''' <summary>
   ''' Used twice: as the XML layout file name under REPORT_XML, and as the REPORT_NAME looked up
   ''' before printing.
   ''' </summary>
   Dim xREPORT_NAME As String = ""
#Region "작지.출고 차이 체크 변수"
   ''' <summary>
   ''' Template data row. Rows above it hold the left header and the title, and row pROW - 1 holds
   ''' column captions that are checked for the text "차이". Every result row copies this row's
   ''' formatting.
   ''' </summary>
   Dim pROW = 18
   Dim xSUB_GUBUN = ""
   Dim REPORT_GUBN As String = ""
   ''' <summary>
   ''' Height given to every data row, both when it is added and again after the fill.
   ''' </summary>
   Dim RHEIGHT = 10
   Dim XPROCEDURE As String
   Dim PRCCD As String = "1"
   Dim B_PRCCD As String = "1"
   ''' <summary>
   ''' STNO and PONO come from the style control in DATA_CHECK and are passed to the procedure; STNO
   ''' also appears in the title.
   ''' </summary>
   Dim STNO As String = ""
   Dim PONO As String = ""
   ''' <summary>
   ''' Order matters. XPROCEDURE and xREPORT_NAME must be set before XML_SET builds the file path.
   ''' XML_SET must load the sheets before FORM_INIT and DATA_INIT touch their shapes and cells.
   ''' </summary>
   Private Sub P_RPT_PRODOUT_STOCK_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
      XPROCEDURE = "[USP_RPT_PRODOUT_STOCK_VER5]"
      xREPORT_NAME = "F_RPT_PRODOUT_STOCK2_PRCCD_VN"
      Me.Text = Me.Text & " [" & Me.Name & "]"
      PRGTAG = cPRGTAG
      XML_SET()
      FORM_INIT()
      DATA_INIT()
   End Sub

   ''' <summary>
   ''' This runs once, when the form is first shown, and applies the mode taken from the window
   ''' text. Only weekly mode reloads the week list here.
   ''' </summary>
   Private Sub P_RPT_PRODOUT_STOCK2_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
      ' InStr returns a 1-based position, so >= 1 means the window text contains the phrase. The
      ' week branch calls the change routine directly after setting the index.
      If InStr(Me.Text, "작지출고.실제출고.차이 주체크") >= 1 Then
         OBJDELI_STAN.SelectIndex = 1
         OBJDELI_STAN_SelectIndexChange()
      ElseIf InStr(Me.Text, "작지출고.실제출고.차이 년체크") >= 1 Then
         OBJDELI_STAN.SelectIndex = 2
      End If
   End Sub
   ''' <summary>
   ''' FORM_INIT sets up the toolbar and hides the condition group. It sets defaults for objPSEL and
   ''' objWCHK, places the signature image, and fills the period combo in ALL mode.
   ''' </summary>
   Private Sub FORM_INIT()
      Dim Enab() As Boolean = {True, True, True, True, True}
      ' One flag per toolbar button, in button order; only the last one is shown.
      Dim Visi() As Boolean = {False, False, False, False, True}
      TLS_SET(tlsMain, Enab, Visi)
      Call grpCondHide(vS1)
      grpCond.Visible = False
      objPSEL(0) = True
      objWCHK.Data = My.rs.Sel.rsS_RPTWCHK
      objWCHK.SelectIndex = 3
      ' The loaded layout may lack the shape, so the cast runs only when GetShape finds it.
      ' Image.FromFile throws if SIGN.PNG is missing from the startup folder.
      If Not IsNothing(vS1.ActiveSheet.GetShape("rectangle1")) Then
         CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.ElementWindowless).BackgroundImage = New FarPoint.Win.Picture(System.Drawing.Image.FromFile((Application.StartupPath + "/SIGN.PNG")))
         CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.ElementWindowless).BackgroundImage.Style = FarPoint.Win.RenderStyle.Stretch
      End If
      ' Initial period list; Shown refills it with weeks when the window opens in week mode.
      SEARCH_DELI("ALL")
   End Sub
   ''' <summary>
   ''' Both dates default to Pub.DAT. The header is built once here, so titles show before the first
   ''' search.
   ''' </summary>
   Private Sub DATA_INIT()
      Call JDATE_SET()
      objDATE.SDATE = STR2DATE(Pub.DAT)
      objDATE.EDATE = STR2DATE(Pub.DAT)
      Call HEADER_SETTING()
   End Sub
   ''' <summary>
   ''' Resets the sheet to header plus template, then searches only if the filters pass DATA_CHECK.
   ''' </summary>
   Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click

      ' The final True clears only the data, so the template row keeps its formatting. Everything
      ' below it is cleared completely, and the row count is then cut back to the template row.
      vS1.ActiveSheet.ClearRange(pROW, 0, 1, vS1.ActiveSheet.ColumnCount, True)
      vS1.ActiveSheet.ClearRange(pROW + 1, 0, vS1.ActiveSheet.RowCount, vS1.ActiveSheet.ColumnCount, False)
      vS1.ActiveSheet.RowCount = (pROW + 1)
      If DATA_CHECK() Then DATA_SEARCH01()
      ' Runs whether or not the search ran, leaving only the last toolbar button visible.
      TLS_SET(tlsMain, Nothing, {False, False, False, False, True})
   End Sub
#Region "SPREAD 관련"
   Private Sub vS1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles vS1.KeyDown
      Call vS_KeyDown(vS1, sender, e)
   End Sub
#End Region

   ''' <summary>
   ''' A company pick that OBJ_GCODE reports as successful drops the old department, part and team
   ''' lists and reloads departments for the new company.
   ''' </summary>
   Private Sub OBJbtn_btnTitleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles objGCODE.btnTitleClick, objPERSON.btnTitleClick, objSTYLE.btnTitleClick
      'BUTTON ADD
      If sender.Equals(objGCODE.btnTitle) Then
         If OBJ_GCODE(objGCODE, Keys.F1, "A", "SELL") = True Then
            objDEPT.cboText.DataSource = Nothing
            objPART.cboText.DataSource = Nothing
            objTEAM.cboText.DataSource = Nothing
            KEY_COUNT_DEPT()
         End If
      End If
      'BUTTON ADD
      If sender.Equals(objPERSON.btnTitle) Then Call OBJ_SANO(objPERSON, Keys.F1, "1", "")
      'BUTTON ADD
      If sender.Equals(objSTYLE.btnTitle) Then Call OBJ_STYLE(objSTYLE)

   End Sub

   ''' <summary>
   ''' Same actions as the title-button handler, raised from the text boxes' key-down event.
   ''' </summary>
   Private Sub OBJbtn_txtTextKeyDown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles objGCODE.txtTextKeyDown, objPERSON.txtTextKeyDown, objSTYLE.txtTextKeyDown
      'BUTTON ADD
      If sender.Equals(objGCODE.txtText) Then
         If OBJ_GCODE(objGCODE, Keys.F1, "A", "SELL") = True Then
            objDEPT.cboText.DataSource = Nothing
            objPART.cboText.DataSource = Nothing
            objTEAM.cboText.DataSource = Nothing
            KEY_COUNT_DEPT()
         End If
      End If
      ' Checked for any of the three senders. An empty company code clears the whole cascade and
      ' the person filter.
      If objGCODE.Code = "" Then
         objDEPT.cboText.DataSource = Nothing
         objPART.cboText.DataSource = Nothing
         objTEAM.cboText.DataSource = Nothing
         objPERSON.Data = ""
      End If
      'BUTTON ADD
      If sender.Equals(objPERSON.txtText) Then
         Call OBJ_SANO(objPERSON, Keys.F1, "1", "")
      End If
      'BUTTON ADD
      If sender.Equals(objSTYLE.txtText) Then Call OBJ_STYLE(objSTYLE)
   End Sub

   Private Sub vS1_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs)
      Dim r As Integer = e.Row
      Dim c As Integer = e.Column
      If sender.Equals(vS1) Then
         Dim xButton As Object = e.Button
      End If
   End Sub

   Private Sub vS1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
      Dim iAct As Integer = vS1.ActiveSheet.ActiveRow.Index
      TLS_SET(tlsMain, Nothing, {False, False, True, False, True})
   End Sub

   Private Sub vS1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
      TLS_SET(tlsMain, Nothing, {False, False, False, False, True})
   End Sub

   ''' <summary>
   ''' Each sheet carries its own rectangle1 shape. The image, the 276x63 size and the (851, 26)
   ''' position are reapplied whenever the tab changes, matching XML_SET.
   ''' </summary>
   Private Sub vS1_ActiveSheetChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles vS1.ActiveSheetChanged
      CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.ElementWindowless).BackgroundImage = New FarPoint.Win.Picture(System.Drawing.Image.FromFile((Application.StartupPath + "/SIGN.PNG")))
      CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.ElementWindowless).BackgroundImage.Style = FarPoint.Win.RenderStyle.Stretch
      CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Width = 276
      CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Height = 63
      CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Location = New System.Drawing.Point(851, 26)
      ' In week mode the dates come from the period combo (see cboText_SelectedIndexChanged), so
      ' the date picker is disabled.
      If OBJDELI_STAN.SelectIndex = 1 Then
         objDATE.Enabled = False
      Else
         objDATE.Enabled = True
      End If
   End Sub

   ''' <summary>
   ''' DATA_SEARCH01 returns True after a full fill, and False on an empty result or any exception.
   ''' Sheet column 0 gets a running group number; every other sheet column vsCol reads result
   ''' column vsCol + ck_idx, so the result columns must follow SEL in sheet order.
   ''' </summary>
   Private Function DATA_SEARCH01() As Boolean
      DATA_SEARCH01 = False
      Dim iRow As Integer : Dim iCol As Integer
      Try
         Dim r As DataRow = Nothing
         Dim ck_ename As String

         Dim Fcnt As Integer = 0
         Call vS1.SuspendLayout()
         Me.ProgressBar1.Visible = True
         Me.PanelP11.Visible = True

         Dim vsDCnt As Integer = 1
         Dim vsCol As Integer = 0
         Dim ck_idx As Integer = 0
         Dim fxRow As Integer = pROW
         Dim xRow As Integer = 0
         Dim ck_ptype As String = "0"
         Dim ck_qtype As String = "0"
         Dim ck_stype As String = "0"
         Dim xSAUPJANG_CODE As String = ""
         Dim xDELI_SAUPJANG_CODE As String = ""

         Dim xSpace As String = ""
         xSUB_GUBUN = vS1.ActiveSheetIndex + 1
         ' Option flags go to the procedure as "1"/"0" strings.
         If objPSEL(0) = True Then ck_ptype = "1" Else ck_ptype = "0"
         If objPSEL(1) = True Then ck_qtype = "1" Else ck_qtype = "0"
         If objPSEL(0) = True Then ck_stype = "1" Else ck_stype = "0"

         ' Each data row is later copied from this row, so it also inherits this cell type.
         vS1.ActiveSheet.Cells(pROW, 0, pROW, vS1.ActiveSheet.ColumnCount - 1).CellType = TextCellType1

         ' The period combo value holds two parts joined by "~". A value without "~" makes the (1)
         ' index throw, which the Catch below reports.
         xSAUPJANG_CODE = Split(OBJDELI_COMBO.cboText.SelectedValue, "~")(0)
         xDELI_SAUPJANG_CODE = Split(OBJDELI_COMBO.cboText.SelectedValue, "~")(1)
         ' The argument list is positional and must match the procedure's parameter order. The
         ' active sheet index and OBJDELI_STAN.SelectIndex are passed along with the filters.
         DS01 = PrcDS(XPROCEDURE, cn, {DATE2STR(objDATE.SDATE), DATE2STR(objDATE.SDATE), xSAUPJANG_CODE, xDELI_SAUPJANG_CODE,
                      objDEPT.cboText.SelectedValue, objPART.cboText.SelectedValue, objTEAM.cboText.SelectedValue, objPERSON.Data, _
                      PONO, STNO, _
                      ck_ptype, _
                      ck_qtype, _
                      ck_stype, _
                        objWCHK.SelectIndex, "3", "", "", _
                        "0", "", "", objGCODE.Code, "", "", "", "", "", "", "", "1", "", "", "", "", "", "", vS1.ActiveSheetIndex, "3", "", "2", OBJDELI_STAN.SelectIndex})

         ' With no rows, the header is still rebuilt, so the titles reflect the current filters.
         If DS01.Tables(0).Rows.Count = 0 Then
            Me.ProgressBar1.Visible = False
            Me.PanelP11.Visible = False
            Call vS1.ResumeLayout(True)
            MsgBoxEx("[조건]을 만족하는 [자료]가 없습니다.")
            Call HEADER_SETTING()
            Exit Function
         End If
         Dsu01 = DS01.Tables(0).Rows.Count + 1
         If Dsu01 > 10000 Then PRG_SET(prg, Me, Dsu01)
         ProgressBar1.Maximum = DS01.Tables(0).Rows.Count + 1

         iRow = pROW
         ' Position of SEL in the result. If SEL were absent, IndexOf gives -1 and r("SEL") throws
         ' into the Catch.
         ck_idx = DS01.Tables(0).Columns.IndexOf("SEL")
         vS1.ActiveSheet.ClearRange(iRow, 0, 1, vS1.ActiveSheet.ColumnCount, True)

         vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow, 0, iRow, vS1.ActiveSheet.ColumnCount - 1).BackColor = Color.FromArgb(255, 255, 255)
         ' Column 0 merges equal neighbours anywhere. Columns 1 to 3 use Restricted, which merges
         ' only inside spans already merged in the column to their left. Sheets 5 and 6 extend
         ' this to columns 4 and 5.
         vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(0, FarPoint.Win.Spread.Model.MergePolicy.Always)
         vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(1, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
         vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(2, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
         vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(3, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
         If vS1.ActiveSheetIndex = 5 Then
            vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(4, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
            vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(5, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
         ElseIf vS1.ActiveSheetIndex = 6 Then
            vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(4, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
            vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(5, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
         End If
         For Each r In DS01.Tables(0).Rows
            Call PRG_VALUE(prg, iRow + 1)
            ' The guard keeps Value within Maximum.
            If ProgressBar1.Maximum > iRow Then ProgressBar1.Value = iRow + 1
#Region "변수 설정"
            If iRow = pROW Then setData(vS1, 0, iRow, vsDCnt)
            ' The group number rises only on a detail row (SEL = 1) whose name column (ck_idx + 1)
            ' differs from the previous row. For names A, A, B it gives 1, 1, 2; total rows in
            ' between leave it unchanged.
            If iRow > pROW And ck_ename <> Trim(r(ck_idx + 1)) And r("SEL") = 1 Then
               vsDCnt = vsDCnt + 1
            End If
#End Region
#Region "SPREAD ADD 부분(조회조건에서 선택한 사항까지만 Visible = True로 한다)"
            ' Every row after the first is inserted, copied with full formatting from the
            ' template, and then has the copied values cleared. Without the clear, template text
            ' would remain in columns the result leaves unwritten.
            If iRow > pROW Then
               vS1.ActiveSheet.AddRows(iRow, 1)
               vS1.ActiveSheet.SetRowHeight(iRow, RHEIGHT)
               vS1.ActiveSheet.CopyRange(pROW, 0, iRow, 0, 1, vS1.ActiveSheet.ColumnCount, False)
               vS1.ActiveSheet.ClearRange(iRow, 0, 1, vS1.ActiveSheet.ColumnCount, True)
               setData(vS1, 0, iRow, vsDCnt)
            End If

            ' Starts at 1 because column 0 holds the group number.
            For vsCol = 1 To vS1.ActiveSheet.ColumnCount - 1
               ' Blank values become a single space rather than an empty cell.
               If Trim(r(vsCol + ck_idx)) = "" Then
                  setData(vS1, vsCol, iRow, " ")
               ElseIf IsNumeric(r(vsCol + ck_idx)) Then
                  ' Negative numbers are shown in red. Positive numbers under a caption containing
                  ' "차이" get a "+" and blue, so 5 shows as "+5" and -3 as "-3". Other positives
                  ' are black. A zero is left blank on detail rows (SEL = 1) but written on total
                  ' rows.
                  If r(vsCol + ck_idx) < 0 Then
                     setData(vS1, vsCol, iRow, Trim(r(vsCol + ck_idx)))
                     vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow, vsCol, iRow, vsCol).ForeColor = Color.Red
                  ElseIf r(vsCol + ck_idx) > 0 And InStr(getData(vS1, vsCol, pROW - 1), "차이") > 0 Then
                     setData(vS1, vsCol, iRow, "+" & Trim(r(vsCol + ck_idx)))
                     vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow, vsCol, iRow, vsCol).ForeColor = Color.Blue
                  ElseIf r(vsCol + ck_idx) > 0 Then
                     setData(vS1, vsCol, iRow, Trim(r(vsCol + ck_idx)))
                     vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow, vsCol, iRow, vsCol).ForeColor = Color.Black
                  Else
                     If Not (r(vsCol + ck_idx) = 0 And r("SEL") = 1) Then
                        setData(vS1, vsCol, iRow, Trim(r(vsCol + ck_idx)))
                     End If
                     vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow, vsCol, iRow, vsCol).ForeColor = Color.Black
                  End If
               Else
                  setData(vS1, vsCol, iRow, Trim(r(vsCol + ck_idx)))
               End If
            Next
            ' Rows with SEL 2 are shaded from column 4 on. On sheets 4 and 5 they are labelled in
            ' column 4.
            If Trim(r("SEL")) = "2" Then
               vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow, 4, iRow, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT1_TMS
               vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow, 4, iRow, 4).HorizontalAlignment = CellHorizontalAlignment.Center
               If vS1.ActiveSheetIndex = 4 Then setData(vS1, 4, iRow, "담당계")
               If vS1.ActiveSheetIndex = 5 Then setData(vS1, 4, iRow, "S/#계")
            ElseIf Trim(r("SEL")) = "3" Then
               If vS1.ActiveSheetIndex = 6 Then
                  vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow, 2, iRow, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT9_TMS
                  vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow, 2, iRow, 2).HorizontalAlignment = CellHorizontalAlignment.Center
                  setData(vS1, 2, iRow, "S/#계")
               ElseIf vS1.ActiveSheetIndex = 5 Then
                  vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow, 3, iRow, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT9_TMS
                  vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow, 3, iRow, 3).HorizontalAlignment = CellHorizontalAlignment.Center
                  setData(vS1, 3, iRow, "S/#계")
               Else
                  vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow, 3, iRow, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT9_TMS
                  vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow, 3, iRow, 3).HorizontalAlignment = CellHorizontalAlignment.Center
                  setData(vS1, 3, iRow, "계")
               End If
            ElseIf Trim(r("SEL")) = "4" Then
               If vS1.ActiveSheetIndex = 6 Then
                  vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow, 0, iRow, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT2_TMS
                  vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow, 0, iRow, 0).HorizontalAlignment = CellHorizontalAlignment.Center
                  ' Spaces in column 0 keep this row's value distinct from its neighbours under
                  ' the Always merge.
                  setData(vS1, 0, iRow, "        ")
                  setData(vS1, 1, iRow, "소 계")
               Else
                  vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow, 2, iRow, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT2_TMS
                  vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow, 2, iRow, 2).HorizontalAlignment = CellHorizontalAlignment.Center
                  setData(vS1, 2, iRow, "소 계")
               End If
            ElseIf Trim(r("SEL")) = "6" Then
               vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow, 0, iRow, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT3_TMS
               vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow, 1, iRow, 1).HorizontalAlignment = CellHorizontalAlignment.Center
               setData(vS1, 0, iRow, "")
               setData(vS1, 1, iRow, "합 계")
            ElseIf Trim(r("SEL")) = "7" Then
               vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow, 0, iRow, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT13_TMS
               vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow, 1, iRow, 1).HorizontalAlignment = CellHorizontalAlignment.Center
               setData(vS1, 0, iRow, "  ")
            ElseIf Trim(r("SEL")) = "8" Then
               vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow, 0, iRow, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT7_TMS
               vS1.Sheets(vS1.ActiveSheetIndex).Cells(iRow, 1, iRow, 1).HorizontalAlignment = CellHorizontalAlignment.Center
               setData(vS1, 0, iRow, "    ")
               setData(vS1, 1, iRow, "전체합계")
            End If
            '현재 이름 셋팅(다음 Row가 바뀌는 기준)
            ck_ename = Trim(r(ck_idx + 1))
               ' The rows are split into blocks of 60, counting from the template row as row 1. In
               ' every other block a trailing space is added to column 0, so equal values in
               ' neighbouring blocks differ and the Always merge cannot cross a block edge.
               ' Example: with pROW = 18, iRow = 77 closes block 18..77, which gets the space;
               ' block 78..137 does not.
               If iRow > pROW And ((iRow - pROW + 1) Mod 60 = 0) Then
                  xSpace = ""
                  If Fcnt Mod 2 = 0 Then
                     xSpace = " "
                     For i = fxRow To iRow
                        setData(vS1, 0, i, getData(vS1, 0, i) & xSpace)
                     Next
                  Else
                     For i = fxRow To iRow
                        setData(vS1, 0, i, getData(vS1, 0, i))
                     Next
                  End If
                  fxRow = iRow + 1
                  Fcnt = Fcnt + 1
               End If
            iRow = iRow + 1
         Next
         ' Closes the last, partial block the same way; its final row is iRow - 1 because iRow was
         ' advanced past it.
         If iRow > pROW Then
            xSpace = "" : xRow = 0
            If Fcnt Mod 2 = 0 Then
               xSpace = " " : xRow = 0
               For i = fxRow To iRow - 1
                  setData(vS1, 0, i, getData(vS1, 0, i) & xSpace)
               Next
            Else
               For i = fxRow To iRow - 1
                  setData(vS1, 0, i, getData(vS1, 0, i))
               Next
            End If
            fxRow = iRow + 1
            Fcnt = Fcnt + 1
         End If
#End Region
         ' Reapplies the fixed height to every filled row, including the template row.
         For Ri As Integer = pROW To vS1.ActiveSheet.NonEmptyRowCount - 1
            vS1.ActiveSheet.SetRowHeight(Ri, RHEIGHT)
         Next
         Call HEADER_SETTING()

         Me.ProgressBar1.Visible = False
         Me.PanelP11.Visible = False
         Call vS1.ResumeLayout(True)
         Call SPR_END(vS1)
         DATA_SEARCH01 = True
      Catch ex As Exception
         Me.ProgressBar1.Visible = False
         Me.PanelP11.Visible = False
         Call vS1.ResumeLayout(True)
         MsgLogBox(ex)
         DATA_SEARCH01 = False
      End Try
   End Function
   ''' <summary>
   ''' The title cell is the first non-empty cell found scanning rows 8 to pROW - 4 and columns 1 to
   ''' ColumnCount - 2. Its column goes into sRow and its row into i. If none is found, both stay 0,
   ''' and the title then overwrites the cell LEFT_HEADER_SET fills at (0, 0).
   ''' </summary>
   Private Sub HEADER_SETTING(Optional ByVal xTITLE As String = "")
      Dim _HEADER_TITLE As String
      Dim r As Integer, c As Integer
      Dim nTITLE As String = ""
      Dim aTITLE As String = ""
      Dim yTITLE As String = ""
      Dim XPART_TITLE As String = ""
      Dim sTITLE As String = ""
      Dim sRow As Integer = 0
      Dim i As Integer = 0

      For r = 8 To pROW - 4
         For c = 1 To vS1.ActiveSheet.ColumnCount - 2
            If Trim(getData(vS1, c, r)) <> "" Then
               sRow = c
               i = r
               Exit For
            End If
         Next
         ' After an inner pass with no Exit For, c is one past the last scanned column, so this
         ' re-test reads that next cell.
         If Trim(getData(vS1, c, r)) <> "" Then Exit For
      Next

      _HEADER_TITLE = "입고 현황"

      ' The part-2 label comes first and the part-1 label second, joined by "." when both are
      ' chosen.
      If objPSEL(1) = True Then
         If sTITLE = "" Then
            sTITLE = sTITLE & cPSEL_DTAIL2
         Else
            sTITLE = sTITLE & "." & cPSEL_DTAIL2
         End If
      End If
      If objPSEL(0) = True Then
         If sTITLE = "" Then
            sTITLE = sTITLE & cPSEL_DTAIL1
         Else
            sTITLE = sTITLE & "." & cPSEL_DTAIL1
         End If
      End If

      ' The left header is rewritten on every call, so it follows the current filters.
      Call LEFT_HEADER_SET() ' 왼쪽의 기준값 셋팅

      Dim xPTitle As String = ""
      Dim xDTitle As String = ""
      Dim xGTitle As String = ""
      Dim _TT As String = ""
      Dim xOCCUR_TYPE As String = ""
      xOCCUR_TYPE = "편직부"
      xGTitle = IIf(objGCODE.Code <> "", " " & objGCODE.Data, "")
      _TT = objPERSON.Data
      If objDEPT.cboText.SelectedValue <> "" Then nTITLE = "사업부"
      If objPART.cboText.SelectedValue <> "" Then aTITLE = IIf(Trim(objPART.cboText.SelectedItem("PART_NAME")) <> "", " " & Trim(objPART.cboText.SelectedItem("PART_NAME")), "")
      If objTEAM.cboText.SelectedValue <> "" Then yTITLE = IIf(Trim(objTEAM.cboText.SelectedItem("TEAM_NAME")) <> "", " " & Trim(objTEAM.cboText.SelectedItem("TEAM_NAME")), "")

      If InStr(vS1.ActiveSheet.SheetName, "2촌") >= 1 Or InStr(vS1.ActiveSheet.SheetName, "1촌") >= 1 Then XPART_TITLE = " 1과"

      ' The department label is kept only when a department is chosen without a part; once a part
      ' is chosen, the part name replaces it.
      If nTITLE <> "" And aTITLE = "" Then nTITLE = " " & nTITLE Else nTITLE = ""

      ' Pieces are appended in a fixed order, each with a leading space. " S#" plus STNO appears
      ' only when a style is entered, and STNO is whatever the last DATA_CHECK set.
      xPTitle = " " & xOCCUR_TYPE & xGTitle & nTITLE & aTITLE & yTITLE & XPART_TITLE & IIf(_TT <> "", " " & _TT, "") & IIf(objSTYLE.Data <> "", " S#" & STNO, "")
      ' The period mode picks the title: index 1 and index 2 each have their own text, and any
      ' other index uses the third.
      If OBJDELI_STAN.SelectIndex = 1 Then
         _HEADER_TITLE = "작지출고.실제출고 차이 주체크"
      ElseIf OBJDELI_STAN.SelectIndex = 2 Then
         _HEADER_TITLE = "작지출고.실제출고 차이 년체크"
      Else
         _HEADER_TITLE = "작지출고.실제출고 차이 전체체크"
      End If
      setData(vS1, sRow, i, sTITLE & IIf(xPTitle <> "", WORDCONV_LAN(xPTitle), "") & " " & _HEADER_TITLE)
      Dim Col_HEADER As Cell = vS1.Sheets(vS1.ActiveSheetIndex).Cells(i, sRow)
      Col_HEADER.HorizontalAlignment = CellHorizontalAlignment.Center
      Col_HEADER.VerticalAlignment = CellVerticalAlignment.Bottom
      ' The font size comes from REPORT_HEADER_FONT_SIZE applied to the length of the finished
      ' title text.
      Col_HEADER.Font = New System.Drawing.Font("굴림", REPORT_HEADER_FONT_SIZE(Len(getData(vS1, sRow, i))), FontStyle.Underline Or FontStyle.Bold)

   End Sub
   ''' <summary>
   ''' Fills column 0, rows 0 to 14, with labelled filter values, greys rows 5, 7, 11 and 14, and
   ''' sets a small left-aligned font.
   ''' </summary>
   Private Sub LEFT_HEADER_SET()

      vS1.Sheets(vS1.ActiveSheetIndex).Cells(0, 0, 4, 0).HorizontalAlignment = CellHorizontalAlignment.Left

      Dim xwchk As String
      ' Indexes 1 and 2 map to their own labels; any other index, including the default 3 set in
      ' FORM_INIT, uses cWCHK3.
      If objWCHK.SelectIndex = 1 Then
         xwchk = cWCHK1
      ElseIf objWCHK.SelectIndex = 2 Then
         xwchk = cWCHK2
      Else
         xwchk = cWCHK3
      End If
      Dim xpsel1 As String = cPsel1
      Dim xWsel1 As String
      Dim xSAUPJANG_CODE As String
      Dim xDELI_SAUPJANG_CODE As String
      xSAUPJANG_CODE = Split(OBJDELI_COMBO.cboText.SelectedValue, "~")(0)
      xDELI_SAUPJANG_CODE = Split(OBJDELI_COMBO.cboText.SelectedValue, "~")(1)
      ' In week mode, both parts of the period value are shown as a date range. After it comes the
      ' first field of the selected item, from its 6th character to the end; a 12-character text
      ' gives characters 6 to 12. Other modes show only the start date.
      If OBJDELI_STAN.SelectIndex = 1 Then
         xWsel1 = STR2DATE_KOR(xSAUPJANG_CODE) & "~" & STR2DATE_KOR(xDELI_SAUPJANG_CODE) & "(" & Mid(OBJDELI_COMBO.cboText.SelectedItem(0), 6, OBJDELI_COMBO.cboText.SelectedItem(0).Length - 6 + 1) & ")"
      Else
         xWsel1 = DATE2STRINGDATE2(objDATE.SDATE)
      End If
      ' Restores the tag captured at load so row 0 shows this form's tag.
      cPRGTAG = PRGTAG
      Call setData(vS1, 0, 0, WORDCONV_LAN("사업장") & " : " & cLeftHeader1 & " (" & cPRGTAG & ")")
      Call setData(vS1, 0, 1, WORDCONV_LAN("조회일") & " : " & WORDCONV_LAN(xWsel1))
      Call setData(vS1, 0, 2, WORDCONV_LAN("작성일") & " : " & WORDCONV_LAN(SQLServer_Now_Word))
      ' The cADMIN text replaces the user's name when Pub.SAN equals cPEACESAN.
      Call setData(vS1, 0, 3, WORDCONV_LAN("작성자") & " : " & IIf(Pub.SAN = cPEACESAN, cADMIN, Pub.NAM))
      Call setData(vS1, 0, 4, WORDCONV_LAN("기준①") & " : " & cSALES1)
      Call setData(vS1, 0, 5, WORDCONV_LAN("기준②") & " : " & cNATION3)
      Call setData(vS1, 0, 6, WORDCONV_LAN("기준③") & " : " & cJSEL4)
      Call setData(vS1, 0, 7, WORDCONV_LAN("기준④") & " : " & cOSEL3)
      Call setData(vS1, 0, 8, WORDCONV_LAN("구분①") & " : " & WORDCONV_LAN(xpsel1))
      Call setData(vS1, 0, 9, WORDCONV_LAN("구분②") & " : " & cWSEL3)
      Call setData(vS1, 0, 10, WORDCONV_LAN("구분③") & " : " & xwchk)
      Call setData(vS1, 0, 11, WORDCONV_LAN("구분④") & " : " & cSCHK2)
      Call setData(vS1, 0, 12, WORDCONV_LAN("세부①") & " : " & cOCCUR3)
      Call setData(vS1, 0, 13, WORDCONV_LAN("세부②") & " : " & cDTL3)
      Call setData(vS1, 0, 14, WORDCONV_LAN("원산지") & " : " & "전체")
      vS1.Sheets(vS1.ActiveSheetIndex).Cells(5, 0).ForeColor = Color.LightGray
      vS1.Sheets(vS1.ActiveSheetIndex).Cells(7, 0).ForeColor = Color.LightGray
      vS1.Sheets(vS1.ActiveSheetIndex).Cells(11, 0).ForeColor = Color.LightGray
      vS1.Sheets(vS1.ActiveSheetIndex).Cells(14, 0).ForeColor = Color.LightGray
      vS1.ActiveSheet.Cells(0, 0, 14, 0).CellPadding.Top = 0
      vS1.ActiveSheet.Cells(0, 0, 14, 0).Font = New System.Drawing.Font("굴림", 4)
      vS1.ActiveSheet.Cells(0, 0, 14, 0).HorizontalAlignment = CellHorizontalAlignment.Left
   End Sub

   ''' <summary>
   ''' Resolves STNO and PONO from the style control, then checks the filters required by the active
   ''' tab. The requirements build up: tab 1 needs a company, tab 2 adds department, tab 3 adds
   ''' part, tabs 4 and 5 add team, and tab 6 adds person. Tab 0 needs none.
   ''' </summary>
   Private Function DATA_CHECK() As Boolean
      DATA_CHECK = False
      Dim STYLE_SPLIT As String() = {"", ""}
      Try
         If objSTYLE.Data <> "" Then
            ' A style text with "^(" splits into style and PONO. Otherwise OBJ_STYLE2 must resolve
            ' it, or the search stops with a message.
            STYLE_SPLIT = GET_SPLIT_STYLE(objSTYLE.Data, "^(")
            If STYLE_SPLIT.Length >= 2 Then
               PONO = REPLACE_SYMBOL2(STYLE_SPLIT(1).ToString)
            Else
               If Not OBJ_STYLE2(objSTYLE) Then
                  MsgBox("PONO가 필요 합니다.")
                  Exit Function
               Else
                  STYLE_SPLIT = GET_SPLIT_STYLE(objSTYLE.Data, "^(")
                  PONO = REPLACE_SYMBOL2(STYLE_SPLIT(1).ToString) ' PONO와 STYLE는 항상 값이 존재.
               End If
            End If
            STNO = STYLE_SPLIT(0).ToString
         Else
            STNO = ""
            PONO = ""
         End If

         If vS1.ActiveSheetIndex <> 0 Then
            If vS1.ActiveSheetIndex = 1 Then
               If objGCODE.Code = "" Then
                  MsgBoxEx("[업체]를 [선택]하여 주십시오.")
                  objGCODE.Focus()
                  Exit Function
               End If
            ElseIf vS1.ActiveSheetIndex = 2 Then
               If objGCODE.Code = "" Then
                  MsgBoxEx("[업체]를 [선택]하여 주십시오.")
                  objGCODE.Focus()
                  Exit Function
               End If

               If Trim(objDEPT.cboText.SelectedValue) = "" Then
                  MsgBoxEx("[사업부]를 [선택]하여 주십시오.")
                  objDEPT.Focus()
                  Exit Function
               End If
            ElseIf vS1.ActiveSheetIndex = 3 Then
               If objGCODE.Code = "" Then
                  MsgBoxEx("[업체]를 [선택]하여 주십시오.")
                  objGCODE.Focus()
                  Exit Function
               End If
               If Trim(objDEPT.cboText.SelectedValue) = "" Then
                  MsgBoxEx("[사업부]를 [선택]하여 주십시오.")
                  objDEPT.Focus()
                  Exit Function
               End If
               If objPART.cboText.SelectedValue = "" Then
                  MsgBoxEx("[부서]를 [선택]하여 주십시오.")
                  objPART.Focus()
                  Exit Function
               End If
            ElseIf vS1.ActiveSheetIndex = 4 Then
               If objGCODE.Code = "" Then
                  MsgBoxEx("[업체]를 [선택]하여 주십시오.")
                  objGCODE.Focus()
                  Exit Function
               End If

               If Trim(objDEPT.cboText.SelectedValue) = "" Then
                  MsgBoxEx("[사업부]를 [선택]하여 주십시오.")
                  objDEPT.Focus()
                  Exit Function
               End If

               If objPART.cboText.SelectedValue = "" Then
                  MsgBoxEx("[부서]를 [선택]하여 주십시오.")
                  objPART.Focus()
                  Exit Function
               End If

               If objTEAM.cboText.SelectedValue = "" Then
                  MsgBoxEx("[팀]을 [선택]하여 주십시오.")
                  objTEAM.Focus()
                  Exit Function
               End If
            ElseIf vS1.ActiveSheetIndex = 5 Then
               If objGCODE.Code = "" Then
                  MsgBoxEx("[업체]를 [선택]하여 주십시오.")
                  objGCODE.Focus()
                  Exit Function
               End If
               If Trim(objDEPT.cboText.SelectedValue) = "" Then
                  MsgBoxEx("[사업부]를 [선택]하여 주십시오.")
                  objDEPT.Focus()
                  Exit Function
               End If
               If objPART.cboText.SelectedValue = "" Then
                  MsgBoxEx("[부서]를 [선택]하여 주십시오.")
                  objPART.Focus()
                  Exit Function
               End If
               If objTEAM.cboText.SelectedValue = "" Then
                  MsgBoxEx("[팀]을 [선택]하여 주십시오.")
                  objTEAM.Focus()
                  Exit Function
               End If
            ElseIf vS1.ActiveSheetIndex = 6 Then
               If objGCODE.Code = "" Then
                  MsgBoxEx("[업체]를 [선택]하여 주십시오.")
                  objGCODE.Focus()
                  Exit Function
               End If
               If Trim(objDEPT.cboText.SelectedValue) = "" Then
                  MsgBoxEx("[사업부]를 [선택]하여 주십시오.")
                  objDEPT.Focus()
                  Exit Function
               End If
               If objPART.cboText.SelectedValue = "" Then
                  MsgBoxEx("[부서]를 [선택]하여 주십시오.")
                  objPART.Focus()
                  Exit Function
               End If
               If objTEAM.cboText.SelectedValue = "" Then
                  MsgBoxEx("[팀]을 [선택]하여 주십시오.")
                  objTEAM.Focus()
                  Exit Function
               End If
               If objPERSON.Data = "" Then
                  MsgBoxEx("[담당]을 [선택]하여 주십시오.")
                  objPERSON.Focus()
                  Exit Function
               End If
            End If
         End If

         DATA_CHECK = True
      Catch ex As Exception
         MsgLogBox(ex)
         DATA_CHECK = False
      End Try
   End Function

   ''' <summary>
   ''' Only the print button acts: it applies the print settings and prints the active sheet.
   ''' PrintSheet still runs when the settings step exits early, using the sheet's existing
   ''' PrintInfo.
   ''' </summary>
   Public Overrides Sub tlbMain_Click(ByVal btn As System.Windows.Forms.ToolStripSplitButton)
      Dim iAct As Integer = vS1.ActiveSheet.ActiveRow.Index
      If btn.Equals(tsbMain1) Then
      ElseIf btn.Equals(tsbMain2) Then
      ElseIf btn.Equals(tsbMain3) Then
      ElseIf btn.Equals(tsbMain5) Then
         Call form_print_setting_VS1()
         vS1.PrintSheet(vS1.ActiveSheetIndex)
      End If
   End Sub
#Region " VERSION CONTROL AREA "
   ''' <summary>
   ''' An open failure is shown as a message and not rethrown, so XML_SET carries on with whatever
   ''' the control holds.
   ''' </summary>
   Private Sub OpenSpreadFile(ByVal filename As String)
      Dim strFilePath As String
      strFilePath = filename
      Try
         vS1.Open(strFilePath)
      Catch ex As System.Exception
         MsgBoxEx(ex.Message).ToString()
      End Try
   End Sub
   ''' <summary>
   ''' Does nothing unless the REPORT_XML folder exists. After opening the layout, it clears
   ''' everything below the template row, blocks adding new tabs, and styles the signature shape and
   ''' header font.
   ''' </summary>
   Private Sub XML_SET()
      Dim vFile As String = ""
      If Directory.Exists(Application.StartupPath & "\REPORT_XML\") Then
         vFile = Application.StartupPath & "\REPORT_XML\" & xREPORT_NAME
         If vFile = "" Then
            MsgBox("레포트가 없습니다.  확인 바랍니다.")
            Exit Sub
         End If
         vFile = vFile & ".xml"
         Call OpenSpreadFile(vFile)

         vS1.ActiveSheet.ClearRange(pROW, 0, 1, vS1.ActiveSheet.ColumnCount, True)
         vS1.ActiveSheet.ClearRange(pROW + 1, 0, vS1.ActiveSheet.RowCount, vS1.ActiveSheet.ColumnCount, False)
         vS1.TabStripInsertTab = False
         If Not IsNothing(vS1.ActiveSheet.GetShape("rectangle1")) Then
            CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.ElementWindowless).BackgroundImage = New FarPoint.Win.Picture(System.Drawing.Image.FromFile((Application.StartupPath + "/SIGN.PNG")))
            CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.ElementWindowless).BackgroundImage.Style = FarPoint.Win.RenderStyle.Stretch
         End If
         vS1.Sheets(vS1.ActiveSheetIndex).Cells(0, 0, 10, 0).Font = New Font("굴림", 4.5)
         If Not IsNothing(vS1.ActiveSheet.GetShape("rectangle1")) Then
            CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Width = 276
            CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Height = 63
            CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Location = New System.Drawing.Point(851, 26)
         End If
      End If
   End Sub

#End Region
   ''' <summary>
   ''' Week mode refills the period combo with weeks and disables the date picker. Modes 2 and 3
   ''' refill it with all periods, and any other index leaves the list as it is.
   ''' </summary>
   Private Sub OBJDELI_STAN_SelectIndexChange()
      If OBJDELI_STAN.SelectIndex = 1 Then
         SEARCH_DELI("WEEK")
      ElseIf OBJDELI_STAN.SelectIndex = 2 Or OBJDELI_STAN.SelectIndex = 3 Then
         SEARCH_DELI("ALL")
      End If
      If OBJDELI_STAN.SelectIndex = 1 Then
         objDATE.Enabled = False
      Else
         objDATE.Enabled = True
      End If
   End Sub
   Private Sub cboText_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OBJDELI_COMBO.cboTextSelectedIndexChanged
      ' Index 0 is ignored. In week mode both dates become the second part of the period value;
      ' otherwise both reset to Pub.DAT.
      If OBJDELI_COMBO.cboText.SelectedIndex > 0 Then
         Dim xSAUPJANG_CODE As String
         Dim xDELI_SAUPJANG_CODE As String
         xSAUPJANG_CODE = Split(OBJDELI_COMBO.cboText.SelectedValue, "~")(0)
         xDELI_SAUPJANG_CODE = Split(OBJDELI_COMBO.cboText.SelectedValue, "~")(1)
         If OBJDELI_STAN.SelectIndex = 1 Then
            objDATE.EDATE = STR2DATE(xDELI_SAUPJANG_CODE)
            objDATE.SDATE = STR2DATE(xDELI_SAUPJANG_CODE)
         Else
            objDATE.EDATE = STR2DATE(Pub.DAT)
            objDATE.SDATE = STR2DATE(Pub.DAT)
         End If
      End If
   End Sub

   Private Sub SEARCH_DELI(ByVal SEL As String)
      CALC_DELI(SEL, OBJDELI_COMBO)
   End Sub

   ''' <summary>
   ''' Loads departments for the chosen company and adds an all entry with an empty code. Sorting
   ''' the default view by code puts that entry first, so index 0 is "all". An empty result leaves
   ''' the combo unbound, and DS01 is overwritten either way.
   ''' </summary>
   Private Sub KEY_COUNT_DEPT()
      Try
         DS01 = PrcDS("[SP_HLPTSL154A_SEARCH_1_NEW]", cn, {objGCODE.Code, "", "", "", "", ""})
         If DS01.Tables(0).Rows.Count > 0 Then
            Dim r As DataRow = DS01.Tables(0).NewRow
            r.Item("DEPT_NAME") = "사업부 전체"
            r.Item("DEPT_CODE") = ""
            DS01.Tables(0).Rows.Add(r)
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
   ''' Same pattern for parts, filtered by company and department; index 0 is the all entry.
   ''' </summary>
   Private Sub KEY_COUNT_PART()
      Try
         DS01 = PrcDS("[SP_HLPTSL155A_SEARCH_1_NEW]", cn, {objGCODE.Code, objDEPT.cboText.SelectedValue, "", "", "", "", ""})
         If DS01.Tables(0).Rows.Count > 0 Then
            Dim r As DataRow = DS01.Tables(0).NewRow
            r.Item("PART_NAME") = "부서 전체"
            r.Item("PART_CODE") = ""
            DS01.Tables(0).Rows.Add(r)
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
   ''' Same pattern for teams, filtered by company, department and part.
   ''' </summary>
   Private Sub KEY_COUNT_TEAM()
      Try
         DS01 = PrcDS("[SP_HLPTSL157A_SEARCH_1_NEW]", cn, {objGCODE.Code, objDEPT.cboText.SelectedValue, objPART.cboText.SelectedValue, "", "", "", "", ""})
         If DS01.Tables(0).Rows.Count > 0 Then
            Dim r As DataRow = DS01.Tables(0).NewRow
            r.Item("TEAM_NAME") = "팀 전체"
            r.Item("TEAM_CODE") = ""
            DS01.Tables(0).Rows.Add(r)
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
   ''' <summary>
   ''' Index 0 is the all entry, so part and team are unbound; any other choice reloads parts.
   ''' </summary>
   Private Sub objDEPT_cboTextSelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles objDEPT.cboTextSelectedIndexChanged
      If objDEPT.cboText.SelectedIndex = 0 Then
         objPART.cboText.DataSource = Nothing
         objTEAM.cboText.DataSource = Nothing
      Else
         KEY_COUNT_PART()
      End If
   End Sub
   ''' <summary>
   ''' Index 0 is the all entry, so team is unbound; any other choice reloads teams.
   ''' </summary>
   Private Sub objPART_cboTextSelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles objPART.cboTextSelectedIndexChanged
      If objPART.cboText.SelectedIndex = 0 Then
         objTEAM.cboText.DataSource = Nothing
      Else
         KEY_COUNT_TEAM()
      End If
   End Sub
   ''' <summary>
   ''' Exits without changing pi when no report record matches xREPORT_NAME. Otherwise pi fits the
   ''' sheet to one page wide and up to 500 tall. Smart rules scale from 1 down to 0.1 in 0.01
   ''' steps, fit columns and allow landscape. Margins, repeat rows, orientation and centering come
   ''' from the record.
   ''' </summary>
   Private Sub form_print_setting_VS1()

      Try
         If T_REPORT.SEARCH_REPORT(True, " WHERE REPORT_NAME = '" & xREPORT_NAME & "' ") = False Then Exit Sub

         Dim spmp As New FarPoint.Win.Spread.SmartPrintRulesCollection
         spmp.Add(New ScaleRule(ResetOption.None, 1, 0.1, 0.01))
         spmp.Add(New BestFitColumnRule(ResetOption.None))
         spmp.Add(New LandscapeRule(ResetOption.None))
         pi.SmartPrintRules = spmp
         With pi
            .ZoomFactor = 1.0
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
            .RepeatRowStart = 0
            .SmartPrintPagesTall = 500
            .SmartPrintPagesWide = 1
            .HeaderHeight = -1
            .FooterHeight = 10
            .PrintToPdf = False
            .PdfWriteMode = FarPoint.Win.Spread.PdfWriteMode.New
            .PdfWriteTo = FarPoint.Win.Spread.PdfWriteTo.File
            .Margin.Left = 3
            .Margin.Top = T_REPORT.D_REPORT.MARGIN_TOP
            .Margin.Bottom = T_REPORT.D_REPORT.MARGIN_BOTTON
            .RepeatRowEnd = T_REPORT.D_REPORT.REPEATROWEND
            .Orientation = T_REPORT.D_REPORT.ORIENTATION
            .Centering = T_REPORT.D_REPORT.CENTERING
            .Footer = "/r /fz""6"" Page /p of /pc"
            ' This later assignment overrides the earlier False, so the print dialog is shown.
            .ShowPrintDialog = True
         End With
         vS1.Sheets(vS1.ActiveSheetIndex).PrintInfo = pi

      Catch ex As Exception
         MsgLogBox(ex)
      End Try

   End Sub
#End Region

   Private Sub OBJbtn_txtTextKeyDown(sender As Object, e As KeyEventArgs)

   End Sub
End Class
