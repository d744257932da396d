' Validates the search inputs of the sales/buying report before a query runs. It first derives the
' STNO and PONO fields from the style input, splitting it into style and PO parts for two
' objGUBUN4 choices. It then applies the filter checks required by the active spread sheet. It
' returns True only when every check passes. On failure it shows a message, usually focuses the
' offending control, and returns False, so callers should read STNO and PONO only after a True
' result.
#Region "IMPORT"
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
#End Region '-->선언부 END

Partial Public Class P_RPT_SALES_BUYING
    Inherits B_PFP1

#Region "변수선언 AREA"
#End Region

#Region "함수선언 AREA"
    ''' <summary>
    ''' Checks run top to bottom, and the first failing check ends the method. Later checks are not
    ''' reached, so only one message is ever shown per call.
    ''' </summary>
    Private Function DATA_CHECK() As Boolean
        ' Starts with two empty elements so that chkStr(0) can be assigned in the mPRCCD branch
        ' without any split having happened.
        Dim chkStr() As String = {"", ""}
        Try
            If objSTYLE.Data <> "" Then
                ' Only objGUBUN4 indices 1 and 7 expect a PO part inside the style text. Every
                ' other index takes the whole text as STNO, and PONO keeps its previous value.
                If objGUBUN4.SelectIndex = 1 Or objGUBUN4.SelectIndex = 7 Then
                    chkStr = M_G_STRING.GET_SPLIT_STYLE(objSTYLE.Data, "^(")
                    ' At least two parts means a PO part was found, and it is cleaned by
                    ' REPLACE_SYMBOL2 before use.
                    If chkStr.Length >= 2 Then
                        PONO = M_G_STRING.REPLACE_SYMBOL2(chkStr(1).ToString)
                    Else
                        ' When OBJ_STYLE2 returns True, the style data is split again and
                        ' chkStr(1) is read directly. If that split still yields fewer than two
                        ' parts, the indexing throws, and the Catch below returns False.
                        If M_L_CODE.OBJ_STYLE2(objSTYLE, "") Then
                            chkStr = M_G_STRING.GET_SPLIT_STYLE(objSTYLE.Data, "^(")
                            PONO = M_G_STRING.REPLACE_SYMBOL2(chkStr(1).ToString)
                        ElseIf mPRCCD = "업무" Then ' 업무일 경우
                            chkStr(0) = objSTYLE.Data.ToString
                            PONO = "없음"
                        Else
                            ' Returns before STNO is assigned, so STNO keeps whatever it held from
                            ' an earlier call.
                            MsgBox("PONO가 필요 합니다.")
                            Return False
                        End If
                    End If
                    STNO = chkStr(0).ToString
                Else
                    STNO = objSTYLE.Data.ToString
                End If
            Else
                ' An empty style clears both fields, so values from a previous search do not leak
                ' into this one.
                STNO = "" : PONO = ""
            End If

            ' Each sheet from 1 to 6 demands one more filter than the sheet before: company, then
            ' division, department, team and person. Sheet 5 repeats the checks of sheet 4. For
            ' example, on sheet 4 with a company and division chosen but no department, the
            ' department message shows, objPART gets focus, and the team is never checked.
            Select Case vS1.ActiveSheetIndex
                Case 1
                    If objGCODE.Code = "" Then
                        MsgBoxEx("[업체]를 [선택]하여 주십시오.", M_CTR._MSG_STYLE.Critical, Nothing, Nothing, Nothing, "", "", "")
                        objGCODE.Focus()
                        Return False
                    End If
                Case 2
                    If objGCODE.Code = "" Then
                        MsgBoxEx("[업체]를 [선택]하여 주십시오.", M_CTR._MSG_STYLE.Critical, Nothing, Nothing, Nothing, "", "", "")
                        objGCODE.Focus()
                        Return False
                    ElseIf Trim(Me.objDEPT.cboText.SelectedValue) = "" Then
                        MsgBoxEx("[사업부]를 [선택]하여 주십시오.", M_CTR._MSG_STYLE.Critical, Nothing, Nothing, Nothing, "", "", "")
                        objDEPT.Focus()
                        Return False
                    End If
                Case 3
                    If objGCODE.Code = "" Then
                        MsgBoxEx("[업체]를 [선택]하여 주십시오.", M_CTR._MSG_STYLE.Critical, Nothing, Nothing, Nothing, "", "", "")
                        objGCODE.Focus()
                        Return False
                    ElseIf Trim(Me.objDEPT.cboText.SelectedValue) = "" Then
                        MsgBoxEx("[사업부]를 [선택]하여 주십시오.", M_CTR._MSG_STYLE.Critical, Nothing, Nothing, Nothing, "", "", "")
                        objDEPT.Focus()
                        Return False
                    ElseIf objPART.cboText.SelectedValue = "" Then
                        MsgBoxEx("[부서]를 [선택]하여 주십시오.", M_CTR._MSG_STYLE.Critical, Nothing, Nothing, Nothing, "", "", "")
                        objPART.Focus()
                        Return False
                    End If
                Case 4
                    If objGCODE.Code = "" Then
                        MsgBoxEx("[업체]를 [선택]하여 주십시오.", M_CTR._MSG_STYLE.Critical, Nothing, Nothing, Nothing, "", "", "")
                        objGCODE.Focus()
                        Return False
                    ElseIf Trim(Me.objDEPT.cboText.SelectedValue) = "" Then
                        MsgBoxEx("[사업부]를 [선택]하여 주십시오.", M_CTR._MSG_STYLE.Critical, Nothing, Nothing, Nothing, "", "", "")
                        objDEPT.Focus()
                        Return False
                    ElseIf objPART.cboText.SelectedValue = "" Then
                        MsgBoxEx("[부서]를 [선택]하여 주십시오.", M_CTR._MSG_STYLE.Critical, Nothing, Nothing, Nothing, "", "", "")
                        objPART.Focus()
                        Return False
                    ElseIf objTEAM.cboText.SelectedValue = "" Then
                        MsgBoxEx("[팀]을 [선택]하여 주십시오.", M_CTR._MSG_STYLE.Critical, Nothing, Nothing, Nothing, "", "", "")
                        objTEAM.Focus()
                        Return False
                    End If
                Case 5
                    If objGCODE.Code = "" Then
                        MsgBoxEx("[업체]를 [선택]하여 주십시오.", M_CTR._MSG_STYLE.Critical, Nothing, Nothing, Nothing, "", "", "")
                        objGCODE.Focus()
                        Return False
                    ElseIf Trim(Me.objDEPT.cboText.SelectedValue) = "" Then
                        MsgBoxEx("[사업부]를 [선택]하여 주십시오.", M_CTR._MSG_STYLE.Critical, Nothing, Nothing, Nothing, "", "", "")
                        objDEPT.Focus()
                        Return False
                    ElseIf objPART.cboText.SelectedValue = "" Then
                        MsgBoxEx("[부서]를 [선택]하여 주십시오.", M_CTR._MSG_STYLE.Critical, Nothing, Nothing, Nothing, "", "", "")
                        objPART.Focus()
                        Return False
                    ElseIf objTEAM.cboText.SelectedValue = "" Then
                        MsgBoxEx("[팀]을 [선택]하여 주십시오.", M_CTR._MSG_STYLE.Critical, Nothing, Nothing, Nothing, "", "", "")
                        objTEAM.Focus()
                        Return False
                    End If
                Case 6
                    If objGCODE.Code = "" Then
                        MsgBoxEx("[업체]를 [선택]하여 주십시오.", M_CTR._MSG_STYLE.Critical, Nothing, Nothing, Nothing, "", "", "")
                        objGCODE.Focus()
                        Return False
                    ElseIf Trim(Me.objDEPT.cboText.SelectedValue) = "" Then
                        MsgBoxEx("[사업부]를 [선택]하여 주십시오.", M_CTR._MSG_STYLE.Critical, Nothing, Nothing, Nothing, "", "", "")
                        objDEPT.Focus()
                        Return False
                    ElseIf objPART.cboText.SelectedValue = "" Then
                        MsgBoxEx("[부서]를 [선택]하여 주십시오.", M_CTR._MSG_STYLE.Critical, Nothing, Nothing, Nothing, "", "", "")
                        objPART.Focus()
                        Return False
                    ElseIf objTEAM.cboText.SelectedValue = "" Then
                        MsgBoxEx("[팀]을 [선택]하여 주십시오.", M_CTR._MSG_STYLE.Critical, Nothing, Nothing, Nothing, "", "", "")
                        objTEAM.Focus()
                        Return False
                    ElseIf objPERSON.Data = "" Then
                        MsgBoxEx("[담당]을 [선택]하여 주십시오.", M_CTR._MSG_STYLE.Critical, Nothing, Nothing, Nothing, "", "", "")
                        objPERSON.Focus()
                        Return False
                    End If
                ' Sheet 7 needs no company and relies on the STNO derived above. It also rejects
                ' having both work-type options of objPSEL ticked at once.
                Case 7
                    ' This path returns without setting focus, unlike the other failures.
                    If STNO = "" Then
                        MsgBoxEx("[스타일]을 [입력]하여 주십시오.", M_CTR._MSG_STYLE.Critical, Nothing, Nothing, Nothing, "", "", "")
                        Return False
                    ElseIf objPSEL(0) = True And objPSEL(1) = True Then
                        MsgBoxEx("[작업구분]을 본작업,샘플 중 한개만 선택하여 주십시오. ", M_CTR._MSG_STYLE.Critical, Nothing, Nothing, Nothing, "", "", "")
                        objPSEL.Focus()
                        Return False
                    End If
            End Select

            ' Also reached for sheet 0 or any index not listed, since those have no checks.
            Return True
        Catch ex As Exception
            MsgLogBox(ex)
            Return False
        End Try
    End Function

#End Region

End Class
