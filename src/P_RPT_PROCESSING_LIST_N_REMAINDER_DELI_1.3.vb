'VerINC1.0.0.1===================================================
Option Explicit On

Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread
Imports CrystalDecisions.CrystalReports.Engine


Partial Public Class P_RPT_PROCESSING_LIST_N_REMAINDER_DELI_2
    Inherits Calvenex.B_PFP1

    ''' <summary>
    ''' Resets the grid before searching. When xSUB_GUBUN contains "PRC", the last two columns are
    ''' left out of both clears. Row pROW is cleared with dataOnly True, so its formatting stays.
    ''' Every row after it is cleared completely.
    ''' </summary>
    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        If InStr(xSUB_GUBUN, "PRC") > 0 Then
            vS1.ActiveSheet.ClearRange(pROW, 0, 1, vS1.ActiveSheet.ColumnCount - 2, True)
            vS1.ActiveSheet.ClearRange(pROW + 1, 0, vS1.ActiveSheet.RowCount - 1, vS1.ActiveSheet.ColumnCount - 2, False)
        Else
            vS1.ActiveSheet.ClearRange(pROW, 0, 1, vS1.ActiveSheet.ColumnCount, True)
            vS1.ActiveSheet.ClearRange(pROW + 1, 0, vS1.ActiveSheet.RowCount, vS1.ActiveSheet.ColumnCount, False)
        End If

        ' The row count is cut back so that only rows 0 through pROW remain. For example, with
        ' pROW = 3 the sheet is left with 4 rows, and DATA_SEARCH01 starts from that state.
        vS1.ActiveSheet.RowCount = pROW + 1
        ' The search runs only when DATA_CHECK passes. The toolbar is updated below either way.
        If Me.DATA_CHECK = True Then
            Call DATA_SEARCH01()
        End If

        ' In VB, And binds tighter than Or. So this is True when OBJPSEL_CHK(0) is set, or when
        ' both OBJPSEL_CHK(2) and OBJPSEL_CHK(1) are set. That case turns off the fifth toolbar
        ' flag, which the Else branch leaves on.
        If OBJPSEL_CHK(0) = True Or OBJPSEL_CHK(2) = True And OBJPSEL_CHK(1) = True Then
            M_L_CTRL.TLS_SET(tlsMain, True, New Boolean() {False, False, False, False, False})
        Else
            M_L_CTRL.TLS_SET(tlsMain, True, New Boolean() {False, False, False, False, True})
        End If
    End Sub
    Private Sub OBJbtn_btnTitleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles objPERSON.btnTitleClick, objTEAM.btnTitleClick, objPOTCD.btnTitleClick, objFILENO.btnTitleClick, objGCODE.btnTitleClick, objBUYER.btnTitleClick, objAREA.btnTitleClick, OBJPROD_PERSON.btnTitleClick, OBJSALESDIVISION.btnTitleClick

        ' Each title button opens the lookup for its own control. The first match is not
        ' exclusive, because every If is tested.
        If sender.Equals(objPOTCD.btnTitle) = True Then
            ' The current OBJ_OH selection is passed as the last argument of the POTCD lookup. The
            ' team and area lookups pass an empty string there instead.
            M_L_CODE.OBJ_KCODE_GARRORIX(objPOTCD, Keys.F1, M_L_VAR.cPOTCD, "", "RPT3", "", OBJ_OH.SelectedValue)
        End If

        If sender.Equals(objTEAM.btnTitle) = True Then
           M_L_CODE.OBJ_KCODE_GARRORIX(objTEAM, Keys.F1, M_L_VAR.cTEAM, "", "RPT2", "", "")
        End If

        If sender.Equals(objPERSON.btnTitle) = True Then
            M_L_CODE.OBJ_SANO_GARRORIX(objPERSON, Keys.F1, "3", "")
        End If

        If sender.Equals(OBJPROD_PERSON.btnTitle) = True Then
            M_L_CODE.OBJ_SANO_GARRORIX(OBJPROD_PERSON, Keys.F1, "3", "")
        End If

        If sender.Equals(objAREA.btnTitle) = True Then
            M_L_CODE.OBJ_KCODE_GARRORIX(objAREA, Keys.F1, M_L_VAR.cAREA, "", "RPT2", "", "")
        End If

        If sender.Equals(objBUYER.btnTitle) = True Then
            M_L_CODE.OBJ_BUYER(objBUYER, "APP")
        End If

        If sender.Equals(objGCODE.btnTitle) = True Then
            M_L_CODE.OBJ_GCODE(objGCODE, Keys.F1, "APP", "")
        End If

        If sender.Equals(objFILENO.btnTitle) = True Then
            ' INFO_FILENO is passed objFILENO's code and objSTNO only when the file-number lookup
            ' returns True. The lookup uses objAREA's code, so the area chosen earlier affects it.
            If M_L_CODE.OBJ_FILENO(objFILENO, Keys.Return, "4", True, objAREA.Code) = True Then
                M_L_CODE.INFO_FILENO(objFILENO.Code, Nothing, Nothing, Nothing, Nothing, objSTNO)
            End If
        End If
        If sender.Equals(OBJSALESDIVISION.btnTitle) = True Then
            M_L_CODE.OBJ_KCODE(OBJSALESDIVISION, Keys.F1, M_L_VAR.cSALESDIVISION, "", "")
        End If
    End Sub
    ''' <summary>
    ''' Key-down on any of these controls comes through here. Most branches compare the sender with
    ''' the control's btnTitle and repeat the lookup from the title-click handler.
    ''' </summary>
    Private Sub OBJbtn_txtTextKeyDown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles objPERSON.txtTextKeyDown, objTEAM.txtTextKeyDown, objPOTCD.txtTextKeyDown, objFILENO.txtTextKeyDown, objGCODE.txtTextKeyDown, objBUYER.txtTextKeyDown, objAREA.txtTextKeyDown, objSTNO.txtTextKeyDown, OBJPROD_PERSON.txtTextKeyDown, OBJSALESDIVISION.txtTextKeyDown

        If sender.Equals(objPOTCD.btnTitle) = True Then
            M_L_CODE.OBJ_KCODE_GARRORIX(objPOTCD, Keys.F1, M_L_VAR.cPOTCD, "", "RPT3", "", OBJ_OH.SelectedValue)
        End If

        If sender.Equals(objTEAM.btnTitle) = True Then
            M_L_CODE.OBJ_KCODE_GARRORIX(objTEAM, Keys.F1, M_L_VAR.cTEAM, "", "RPT2", "", "")
        End If

        If sender.Equals(objPERSON.btnTitle) = True Then
            M_L_CODE.OBJ_SANO_GARRORIX(objPERSON, Keys.F1, "3", "")
        End If

        If sender.Equals(OBJPROD_PERSON.btnTitle) = True Then
            M_L_CODE.OBJ_SANO_GARRORIX(OBJPROD_PERSON, Keys.F1, "3", "")
        End If

        If sender.Equals(objAREA.btnTitle) = True Then
            M_L_CODE.OBJ_KCODE_GARRORIX(objAREA, Keys.F1, M_L_VAR.cAREA, "", "RPT2", "", "")
        End If

        If sender.Equals(objBUYER.btnTitle) = True Then
            M_L_CODE.OBJ_BUYER(objBUYER, "APP")
        End If

        If sender.Equals(objGCODE.btnTitle) = True Then
            M_L_CODE.OBJ_GCODE(objGCODE, Keys.F1, "APP", "")
        End If

        If sender.Equals(objFILENO.btnTitle) = True Then
            If M_L_CODE.OBJ_FILENO(objFILENO, Keys.Return, "4", True, objAREA.Code) = True Then
                M_L_CODE.INFO_FILENO(objFILENO.Code, Nothing, Nothing, Nothing, Nothing, objSTNO)
            End If
        End If

        ' For objSTNO, the sender is compared with its text box. It runs the same file-number
        ' lookup, again using objAREA's code.
        If sender.Equals(objSTNO.txtText) = True Then
            If M_L_CODE.OBJ_FILENO(objFILENO, Keys.Return, "4", True, objAREA.Code) = True Then
                M_L_CODE.INFO_FILENO(objFILENO.Code, Nothing, Nothing, Nothing, Nothing, objSTNO)
            End If
        End If

        ' The sales-division branch matches on the text box and calls OBJ_KCODE. The title-click
        ' handler makes the same call.
        If sender.Equals(OBJSALESDIVISION.txtText) = True Then
            M_L_CODE.OBJ_KCODE(OBJSALESDIVISION, Keys.F1, M_L_VAR.cSALESDIVISION, "", "")
        End If
    End Sub
    Private Sub vS1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles vS1.KeyDown
        ' Spreadsheet key handling is passed to M_SPREAD.vS_KeyDown, along with the grid and the
        ' original event data.
        M_SPREAD.vS_KeyDown(vS1, sender, e)
    End Sub

    Private Sub vS1_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs)
        Dim lngRow As Long
        Dim lngCol As Long

        lngRow = e.Row
        lngCol = e.Column

        If sender.Equals(vS1) = True Then
            If e.Button = System.Windows.Forms.MouseButtons.Left Then
            ElseIf e.Button = System.Windows.Forms.MouseButtons.Right Then

            End If
        End If
    End Sub
    ''' <summary>
    ''' Entering the grid turns on the third toolbar flag and the fifth.
    ''' </summary>
    Private Sub vS1_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim lngCurrentRow As Long
        lngCurrentRow = vS1.ActiveSheet.ActiveRow.Index

        TLS_SET(tlsMain, Nothing, New Boolean() {False, False, True, False, True}, Nothing)

    End Sub
    ''' <summary>
    ''' Leaving the grid turns the third flag back off and keeps the fifth on.
    ''' </summary>
    Private Sub vS1_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs)
        TLS_SET(tlsMain, Nothing, New Boolean() {False, False, False, False, True}, Nothing)

    End Sub

    Private Sub vS1_ActiveSheetChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vS1.ActiveSheetChanged
        ' A sheet switch clears the top panel and the condition group, then rebuilds the left
        ' header.
        CTR_CLEAR(pnlTop)
        CTR_CLEAR(grpCond)
        LEFT_HEADER_SET()
        ' The shape named "rectangle1" is used only if the new sheet has one. When Pub.NAT is "3",
        ' SIGN_VIET.PNG is loaded from the startup folder. In both branches the shape is placed at
        ' SignBoxTopMargin.
        If IsNothing(vS1.ActiveSheet.GetShape("rectangle1")) = False Then
            If Pub.NAT = "3" Then
                CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Picture = System.Drawing.Image.FromFile(Application.StartupPath & "/SIGN_VIET.PNG")
                CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Top = SignBoxTopMargin
            Else
                CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Top = SignBoxTopMargin
            End If
        End If
        ' Whenever the shape exists, this block runs after the one above. It assigns SIGN.PNG and
        ' a Top of 25, so these are the values the shape keeps.
        If IsNothing(vS1.ActiveSheet.GetShape("rectangle1")) = False Then
            CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Picture = System.Drawing.Image.FromFile(Application.StartupPath & "/SIGN.PNG")
            CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Top = 25
        End If
    End Sub
End Class
