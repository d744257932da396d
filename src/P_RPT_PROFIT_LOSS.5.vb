' Builds and prints a profit and loss report on the FarPoint Spread control vS1. XML_SET loads a
' saved sheet layout named by xREPORT_NAME and clears the rows from pROW down. DATA_CHECK gates a
' run on the user's permission, on a closing record for the month and on a work-type choice.
' HEADER_SETTING then writes the criteria block (through LEFT_HEADER_SET) and the title cell, both
' built from the period in objYEAR and objChk. The print button applies settings from the stored
' report record and prints the active sheet; the header code reads characters 6–7 of the
' year-month text as the two-digit month.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports CrystalDecisions.CrystalReports.Engine
Imports FarPoint.CalcEngine

Partial Public Class P_RPT_PROFIT_LOSS
    Inherits Calvenex.B_PFP1


    ''' <summary>
    ''' Writes the title to sheet row 10, column 5. setData takes the column before the row, which
    ''' is why Cells(coll, ii) below, row first, reaches the same cell.
    ''' </summary>
    Private Sub HEADER_SETTING(Optional ByVal xTITLE As String = "")

        LEFT_HEADER_SET()

        Dim xTestCode, xGubun, xGubunGroup As String
        Dim ii, coll As Integer
        Dim xTitleStr As String

        coll = 10
        ii = 5

        xTestCode = ""
        xGubun = ""
        xTitleStr = "손익보고서"

        ' The period label depends on objChk: 1 gives the month such as "05월", 2 a quarter, 3 a
        ' half year, and any other index the year total. Months are compared as two-character
        ' strings, so a month without a leading zero matches no quarter and leaves xGubun empty.
        Select Case objChk.SelectIndex
            Case 1
                xGubun = Mid(objYEAR.cboText.Text, 6, 2) & "월"
            Case 2
                If Mid(objYEAR.cboText.Text, 6, 2) = "01" Or Mid(objYEAR.cboText.Text, 6, 2) = "02" Or Mid(objYEAR.cboText.Text, 6, 2) = "03" Then
                    xGubun = "1분기"
                ElseIf Mid(objYEAR.cboText.Text, 6, 2) = "04" Or Mid(objYEAR.cboText.Text, 6, 2) = "05" Or Mid(objYEAR.cboText.Text, 6, 2) = "06" Then
                    xGubun = "2분기"
                ElseIf Mid(objYEAR.cboText.Text, 6, 2) = "07" Or Mid(objYEAR.cboText.Text, 6, 2) = "08" Or Mid(objYEAR.cboText.Text, 6, 2) = "09" Then
                    xGubun = "3분기"
                ElseIf Mid(objYEAR.cboText.Text, 6, 2) = "10" Or Mid(objYEAR.cboText.Text, 6, 2) = "11" Or Mid(objYEAR.cboText.Text, 6, 2) = "12" Then
                    xGubun = "4분기"
                End If
            Case 3
                If Mid(objYEAR.cboText.Text, 6, 2) = "01" Or Mid(objYEAR.cboText.Text, 6, 2) = "02" Or Mid(objYEAR.cboText.Text, 6, 2) = "03" Or Mid(objYEAR.cboText.Text, 6, 2) = "04" Or Mid(objYEAR.cboText.Text, 6, 2) = "05" Or Mid(objYEAR.cboText.Text, 6, 2) = "06" Then
                    xGubun = "상반기"
                Else
                    xGubun = "하반기"
                End If
            Case Else
                xGubun = "년계"
        End Select

        ' xTestCode is never empty, since it is either the code or the fixed label, each with a
        ' leading space, so the IIf below always takes the WORDCONV_LAN branch.
        xTestCode = IIf(objPOTCD.Data <> "", " " & objPOTCD.Data, " 편직부")

        ' If neither box is checked, xGubunGroup stays unset; DATA_CHECK refuses that case before
        ' a run.
        If OBJPSEL_CHK(0) = True And OBJPSEL_CHK(1) = True Then
            xGubunGroup = "샘플.본작업"
        ElseIf OBJPSEL_CHK(0) = True Then
            xGubunGroup = M_L_VAR.cPSEL_DTAIL1
        ElseIf OBJPSEL_CHK(1) = True Then
            xGubunGroup = M_L_VAR.cPSEL_DTAIL2
        End If

        ' Example: with both boxes checked, month mode and text "YYYY-05", the title reads
        ' "샘플.본작업" followed by the converted code, "05월" and "손익보고서", separated by spaces.
        M_SPREAD.setData(vS1, ii, coll, xGubunGroup & " " & IIf(xTestCode <> "", WORDCONV_LAN(xTestCode), "") & " " & xGubun & " " & xTitleStr)

        With vS1.Sheets(vS1.ActiveSheetIndex).Cells(coll, ii)
            .HorizontalAlignment = CellHorizontalAlignment.Left
            .VerticalAlignment = CellVerticalAlignment.Center
            ' The font size comes from REPORT_HEADER_FONT_SIZE, given the length of the title just
            ' stored, so the size follows how long the title is.
            .Font = New Font("굴림", M_L_CTRL.REPORT_HEADER_FONT_SIZE(Len(M_SPREAD.getData(vS1, ii, coll))), FontStyle.Bold Or FontStyle.Underline)
        End With


    End Sub

    Private Sub LEFT_HEADER_SET()

        vS1.Sheets(vS1.ActiveSheetIndex).Cells(0, 0, 4, 0).HorizontalAlignment = CellHorizontalAlignment.Left

        Dim xwsel As String
        xwsel = M_L_VAR.cPsel1

        Dim xYEAR As String
        xYEAR = objYEAR.cboText.Text

        Dim xdate1, xdate2 As String

        xdate1 = ""
        xdate2 = ""

        ' Sets the inclusive date range shown on the "조회일" line. An index outside 1–4 leaves both
        ' ends empty.
        Select Case objChk.SelectIndex
            Case 1
                xdate1 = xYEAR & "-01"
                ' Month mode: the first of the month plus one month, minus one day, gives the last
                ' day of the month. For February that is the 28th or the 29th, depending on the
                ' year.
                xdate2 = Format(DateAdd("d", -1, DateAdd("m", 1, xdate1)), "yyyy-MM-dd")
            Case 2
                ' Example: "YYYY-05" falls in 04–06, so the range is YYYY-04-01 to the day before
                ' YYYY-07-01, which is YYYY-06-30.
                If Mid(xYEAR, 6, 2) >= "01" And Mid(xYEAR, 6, 2) <= "03" Then
                    xdate1 = Mid(xYEAR, 1, 4) & "-01-01"
                    xdate2 = Format(DateAdd("d", -1, Mid(xYEAR, 1, 4) & "-04" & "-01"), "yyyy-MM-dd")
                ElseIf Mid(xYEAR, 6, 2) >= "04" And Mid(xYEAR, 6, 2) <= "06" Then
                    xdate1 = Mid(xYEAR, 1, 4) & "-04-01"
                    xdate2 = Format(DateAdd("d", -1, Mid(xYEAR, 1, 4) & "-07" & "-01"), "yyyy-MM-dd")
                ElseIf Mid(xYEAR, 6, 2) >= "07" And Mid(xYEAR, 6, 2) <= "09" Then
                    xdate1 = Mid(xYEAR, 1, 4) & "-07-01"
                    xdate2 = Format(DateAdd("d", -1, Mid(xYEAR, 1, 4) & "-10" & "-01"), "yyyy-MM-dd")
                ElseIf Mid(xYEAR, 6, 2) >= "10" And Mid(xYEAR, 6, 2) <= "12" Then
                    xdate1 = Mid(xYEAR, 1, 4) & "-10-01"
                    ' The end of the fourth quarter is one day before January 1 of the following
                    ' year.
                    xdate2 = Format(DateAdd("d", -1, DateAdd("yyyy", 1, Mid(xYEAR, 1, 4) & "-01-01")), "yyyy-MM-dd")
                End If
            Case 3
                If Mid(xYEAR, 6, 2) >= "01" And Mid(xYEAR, 6, 2) <= "06" Then
                    xdate1 = Mid(xYEAR, 1, 4) & "-01-01"
                    xdate2 = Format(DateAdd("d", -1, Mid(xYEAR, 1, 4) & "-07" & "-01"), "yyyy-MM-dd")
                Else
                    xdate1 = Mid(xYEAR, 1, 4) & "-07-01"
                    xdate2 = Format(DateAdd("d", -1, DateAdd("yyyy", 1, Mid(xYEAR, 1, 4) & "-01-01")), "yyyy-MM-dd")
                End If
            Case 4
                xdate1 = Mid(xYEAR, 1, 4) & "-01-01"
                xdate2 = Format(DateAdd("d", -1, DateAdd("yyyy", 1, Mid(xYEAR, 1, 4) & "-01-01")), "yyyy-MM-dd")
        End Select

        ' cPRGTAG must be set here, because the next line puts it into the first header row.
        M_L_VAR.cPRGTAG = PRGTAG

        ' Rows 0–14 of column 1 each hold one "label : value" line. Only the labels, and a few
        ' values, pass through WORDCONV_LAN.
        M_SPREAD.setData(vS1, 1, 0, WORDCONV_LAN("사업장") & " : " & M_L_VAR.cLeftHeader1 + " (" + M_L_VAR.cPRGTAG + ")")
        M_SPREAD.setData(vS1, 1, 1, WORDCONV_LAN("조회일") & " : " & M_G_CONV.DATE2STRINGDATE2(xdate1, "") & " ~ " & M_G_CONV.DATE2STRINGDATE2(xdate2, ""))
        M_SPREAD.setData(vS1, 1, 2, WORDCONV_LAN("작성일") & " : " & WORDCONV_LAN(M_G_DB.SQLServer_Now_Word()))
        ' The author shows cADMIN when the signed-in SAN equals cPEACESAN, and the user's own name
        ' otherwise.
        M_SPREAD.setData(vS1, 1, 3, WORDCONV_LAN("작성자") & " : " & IIf(M_L_VAR.Pub.SAN = M_L_VAR.cPEACESAN, M_L_VAR.cADMIN, M_L_VAR.Pub.NAM))

        M_SPREAD.setData(vS1, 1, 4, WORDCONV_LAN("기준①") & " : " & M_L_VAR.cPROFIT_LOSS)
        M_SPREAD.setData(vS1, 1, 5, WORDCONV_LAN("기준②") & " : " & M_L_VAR.cNATION3)
        M_SPREAD.setData(vS1, 1, 6, WORDCONV_LAN("기준③") & " : " & M_L_VAR.cJSEL4)
        M_SPREAD.setData(vS1, 1, 7, WORDCONV_LAN("기준④") & " : " & M_L_VAR.cOSEL3)
        M_SPREAD.setData(vS1, 1, 8, WORDCONV_LAN("구분①") & " : " & WORDCONV_LAN(xwsel))
        M_SPREAD.setData(vS1, 1, 9, WORDCONV_LAN("구분②") & " : " & M_L_VAR.cWSEL3)
        M_SPREAD.setData(vS1, 1, 10, WORDCONV_LAN("구분③") & " : " & M_L_VAR.cWCHK3)
        M_SPREAD.setData(vS1, 1, 11, WORDCONV_LAN("구분④") & " : " & M_L_VAR.cSCHK2)
        M_SPREAD.setData(vS1, 1, 12, WORDCONV_LAN("세부①") & " : " & M_L_VAR.cOCCUR1)
        M_SPREAD.setData(vS1, 1, 13, WORDCONV_LAN("세부②") & " : " & M_L_VAR.cDTL3)
        M_SPREAD.setData(vS1, 1, 14, WORDCONV_LAN("원산지") & " : 전체")

        vS1.Sheets(vS1.ActiveSheetIndex).Cells(9, 1).ForeColor = Color.LightGray
        vS1.Sheets(vS1.ActiveSheetIndex).Cells(13, 1).ForeColor = Color.LightGray

        ' Column 1 of the criteria block is packed tight with a 4-point font and no top padding.
        vS1.ActiveSheet.Cells(0, 1, 14, 1).CellPadding.Top = 0
        vS1.ActiveSheet.Cells(0, 1, 14, 1).Font = New Font("굴림", 4)
        vS1.ActiveSheet.Cells(0, 1, 14, 1).HorizontalAlignment = CellHorizontalAlignment.Left

    End Sub

    ''' <summary>
    ''' Runs three checks in order and returns False, with a message, at the first one that fails:
    ''' permission, month closing, then work-type choice. Any exception is logged and also gives
    ''' False.
    ''' </summary>
    Private Function DATA_CHECK() As Boolean
        Try
            DATA_CHECK = False

            ' This one SAN value is refused before any query runs.
            If Calvenex.M_L_VAR.Pub.SAN = "10000000" Then
                MsgBoxEx("권한이 없습니다.")
                Return False
            End If


            Dim xJDATE As String
            ' JDATE is yyyyMM, taken from characters 1–4 and 6–7 of the text. Single quotes are
            ' doubled so the value stays inside the SQL literal.
            xJDATE = Mid(objYEAR.cboText.Text, 1, 4) & Mid(objYEAR.cboText.Text, 6, 2)

            If T_PROFIT_LOSS.SEARCH_PROFIT_LOSS(True, " WHERE JDATE = '" & Replace(xJDATE, "'", "''") & "'") = False Then
                MsgBoxEx("해당월은 손익마감을 돌리지 않았습니다.")
                Return False
            End If

            If OBJPSEL_CHK(0) = False And OBJPSEL_CHK(1) = False Then
                MsgBoxEx("[작업구분]을 [선택]하여 주십시오.")
                OBJPSEL_CHK.Focus()
                Return False
            End If

            DATA_CHECK = True
        Catch ex As Exception
            MsgLogBox(ex)
            DATA_CHECK = False
        End Try
    End Function

    ''' <summary>
    ''' Only tsbMain5 acts. It applies the print settings and then prints the active sheet.
    ''' </summary>
    Public Overrides Sub tlbMain_Click(ByVal btn As System.Windows.Forms.ToolStripSplitButton)

        Dim lng_ACTIVE_ROW As Integer = vS1.ActiveSheet.ActiveRow.Index

        If btn.Equals(tsbMain1) Then


        ElseIf btn.Equals(tsbMain2) Then


        ElseIf btn.Equals(tsbMain3) Then


        ElseIf btn.Equals(tsbMain5) Then
            ' If the report record is not found, the settings step exits early, and the sheet
            ' still prints with whatever PrintInfo it already had.
            Call form_print_setting_VS1()
            vS1.PrintSheet(vS1.ActiveSheetIndex)
        End If
    End Sub

    ''' <summary>
    ''' A failure to open is shown in a message box rather than thrown, so the caller goes on with
    ''' the sheet that is currently loaded.
    ''' </summary>
    Private Sub OpenSpreadFile(ByVal filename As String)
        Dim path As String = filename

        Try
            vS1.Open(path)
        Catch ex As System.Exception
            MsgBoxEx(ex.Message).ToString()
        End Try
    End Sub

    Private Sub form_print_setting_VS1()

        Try

            ' Looks up the report record by xREPORT_NAME, with quotes doubled. The margins,
            ' orientation, centering and repeat rows set below come from D_REPORT.
            If Not T_REPORT.SEARCH_REPORT(True, " WHERE REPORT_NAME = '" & Replace(xREPORT_NAME, "'", "''") & "' ") Then
                Exit Sub
            End If

            ' The smart print rules may shrink the scale from 1.0 down to 0.1 in steps of 0.01,
            ' fit columns to their contents and switch to landscape. SmartPrintPagesWide = 1 keeps
            ' every column on one page width, while up to 500 pages may run down.
            Dim spmrs As New SmartPrintRulesCollection()
            spmrs.Add(New ScaleRule(ResetOption.None, 1.0F, 0.1F, 0.01F))
            spmrs.Add(New BestFitColumnRule(ResetOption.None))
            spmrs.Add(New LandscapeRule(ResetOption.None))
            pi.SmartPrintRules = spmrs

            With pi

                .ZoomFactor = 1.0
                .FirstPageNumber = 1
                .PrintType = PrintType.All
                .PageOrder = PrintPageOrder.OverThenDown
                .BestFitCols = False
                .BestFitRows = False
                .PageStart = -1
                .PageEnd = -1

                .Preview = True

                .ShowBorder = False
                .ShowGrid = False
                .ShowColor = True
                .ShowShadows = True

                .ShowColumnHeader = PrintHeader.On
                .ShowRowHeader = PrintHeader.On
                .ShowColumnFooter = PrintHeader.Off
                .ShowColumnFooterEachPage = True
                .ShowTitle = PrintTitle.Off
                .ShowSubtitle = PrintTitle.Off
                .ShowPrintDialog = False

                .UseMax = True
                .UseSmartPrint = True
                .Opacity = 255
                .PrintNotes = PrintNotes.Never
                .PrintShapes = True

                .RepeatColStart = -1
                .RepeatColEnd = -1
                ' Rows from 0 to D_REPORT.REPEATROWEND repeat at the top of each printed page.
                .RepeatRowStart = 0
                .SmartPrintPagesTall = 500
                .SmartPrintPagesWide = 1
                .HeaderHeight = -1
                .FooterHeight = 10

                .PrintToPdf = False
                .PdfWriteMode = PdfWriteMode.Append
                .PdfWriteTo = PdfWriteTo.NewFile

                .Margin.Top = D_REPORT.MARGIN_TOP
                .Margin.Bottom = D_REPORT.MARGIN_BOTTON
                .RepeatRowEnd = D_REPORT.REPEATROWEND
                .Orientation = D_REPORT.ORIENTATION
                .Centering = D_REPORT.CENTERING


                ' Spread footer codes: /r aligns the text right, /fz sets an 8-point size, and /p
                ' and /pc give the page number and the page count.
                .Footer = "/r /fz" & """" & "8" & """" & " Page /p of /pc"

                .ShowPrintDialog = True

            End With

            vS1.Sheets(vS1.ActiveSheetIndex).PrintInfo = pi


        Catch ex As Exception
            MsgLogBox(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Loads the layout file StartupPath\REPORT_XML\&lt;xREPORT_NAME&gt;.xml into vS1. If that
    ''' folder does not exist, the method does nothing.
    ''' </summary>
    Private Sub XML_SET(Optional ByVal NonXML As String = "")

        Dim xFilePath As String = ""
        Dim xFileName As String

        If System.IO.Directory.Exists(Application.StartupPath + "\REPORT_XML\") Then
            xFilePath = Application.StartupPath + "\REPORT_XML\" + xREPORT_NAME

            If xFilePath = "" Then
                MsgBox("레포트가 없습니다.  확인 바랍니다.")
                Exit Sub
            End If

            xFileName = xFilePath + ".xml"

            OpenSpreadFile(xFileName)

            '이부분 때문에 동적으로 변해야될 부분 삭제
            vS1.ActiveSheet.ClearRange(pROW, 0, 1, vS1.ActiveSheet.ColumnCount, True)
            ' Row pROW was cleared of data only, so its formatting stays. Every row after it is
            ' cleared of data and formatting both, leaving the loaded layout above pROW untouched.
            vS1.ActiveSheet.ClearRange(pROW + 1, 0, vS1.ActiveSheet.RowCount, vS1.ActiveSheet.ColumnCount, False)
            '--------------------------------------------------------------------------------------------------

            If Not Information.IsNothing(vS1.ActiveSheet.GetShape("rectangle1")) Then
                ' When the layout has a shape named "rectangle1", SIGN.PNG from the startup folder
                ' is stretched across it as a background image.
                DirectCast(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.ElementWindowless).BackgroundImage = New FarPoint.Win.Picture(Image.FromFile(Application.StartupPath & "/SIGN.PNG"))
                DirectCast(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.ElementWindowless).BackgroundImage.Style = FarPoint.Win.RenderStyle.Stretch
            End If
            ' Rows 0–10 of column 0 get a 4.5-point font.
            vS1.Sheets(vS1.ActiveSheetIndex).Cells(0, 0, 10, 0).Font = New Font("굴림", 4.5)

        End If


    End Sub

End Class
