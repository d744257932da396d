' Chooses which stock report layout the form uses from the value picked in objLOC.cboText, then
' relabels two header cells on the first spreadsheet sheet to match. It also prints the active
' sheet from the toolbar and loads a spread file into vS1. SET_XML assigns the shared field
' xREPORT_NAME, then calls FORM_INIT, and only after that call writes the labels into row pROW -
' 2. The form's own Text decides between the plain report names and their _GONGJUNG variants. The
' same Text check also decides which columns the labels go into.
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType

Partial Public Class P_RPT_REALSTOCK_NEW
    Inherits B_PFP1

    ''' <summary>
    ''' Sorts the combo value into five groups (001–004, 005–006, 007–009, 010–011, 012–014), and
    ''' any other value falls back to the first group's report name. The whole body is guarded by
    ''' SelectedIndex &gt; 0, so nothing happens when the first entry (index 0) is selected or when
    ''' nothing is selected (index -1). The always parameter is not read and has no effect.
    ''' </summary>
    Private Function SET_XML(ByVal always As Boolean) As String
        If objLOC.cboText.SelectedIndex > 0 Then
            ' The form title containing "공정" selects the _GONGJUNG report names here and, further
            ' down, the narrower column positions for the header labels.
            If InStr(Text, "공정") >= 1 Then
                ' For example, value "008" fails the first two tests and matches the third, giving
                ' F_RPT_REALSTOCK_INVEST_DYE_NEW_GONGJUNG.
                If objLOC.cboText.SelectedValue = "001" Or objLOC.cboText.SelectedValue = "002" Or objLOC.cboText.SelectedValue = "003" Or objLOC.cboText.SelectedValue = "004" Then
                    xREPORT_NAME = "F_RPT_REALSTOCK_INVEST_YARN_NEW_GONGJUNG"
                ElseIf objLOC.cboText.SelectedValue = "005" Or objLOC.cboText.SelectedValue = "006" Then
                    xREPORT_NAME = "F_RPT_REALSTOCK_INVEST_YARN2_NEW_GONGJUNG"
                ElseIf objLOC.cboText.SelectedValue = "007" Or objLOC.cboText.SelectedValue = "008" Or objLOC.cboText.SelectedValue = "009" Then
                    xREPORT_NAME = "F_RPT_REALSTOCK_INVEST_DYE_NEW_GONGJUNG"
                ElseIf objLOC.cboText.SelectedValue = "010" Or objLOC.cboText.SelectedValue = "011" Then
                    xREPORT_NAME = "F_RPT_REALSTOCK_INVEST_PRINT_NEW_GONGJUNG"
                ElseIf objLOC.cboText.SelectedValue = "012" Or objLOC.cboText.SelectedValue = "013" Or objLOC.cboText.SelectedValue = "014" Then
                    xREPORT_NAME = "F_RPT_REALSTOCK_INVEST_PROCESS_NEW_GONGJUNG"
                Else
                    ' Values outside 001–014 still get a report name, so FORM_INIT below runs for
                    ' any entry past index 0.
                    xREPORT_NAME = "F_RPT_REALSTOCK_INVEST_YARN_NEW_GONGJUNG"
                End If
            ElseIf objLOC.cboText.SelectedValue = "001" Or objLOC.cboText.SelectedValue = "002" Or objLOC.cboText.SelectedValue = "003" Or objLOC.cboText.SelectedValue = "004" Then
                xREPORT_NAME = "F_RPT_REALSTOCK_INVEST_YARN_NEW"
            ElseIf objLOC.cboText.SelectedValue = "005" Or objLOC.cboText.SelectedValue = "006" Then
                xREPORT_NAME = "F_RPT_REALSTOCK_INVEST_YARN2_NEW"
            ElseIf objLOC.cboText.SelectedValue = "007" Or objLOC.cboText.SelectedValue = "008" Or objLOC.cboText.SelectedValue = "009" Then
                xREPORT_NAME = "F_RPT_REALSTOCK_INVEST_DYE_NEW"
            ElseIf objLOC.cboText.SelectedValue = "010" Or objLOC.cboText.SelectedValue = "011" Then
                xREPORT_NAME = "F_RPT_REALSTOCK_INVEST_PRINT_NEW"
            ElseIf objLOC.cboText.SelectedValue = "012" Or objLOC.cboText.SelectedValue = "013" Or objLOC.cboText.SelectedValue = "014" Then
                xREPORT_NAME = "F_RPT_REALSTOCK_INVEST_PROCESS_NEW"
            Else
                xREPORT_NAME = "F_RPT_REALSTOCK_INVEST_YARN_NEW"
            End If

            ' xREPORT_NAME is assigned before this call, and the header labels below are written
            ' only after it returns.
            FORM_INIT()

            ' Labels are rewritten only while the first sheet is active, and other sheets are left
            ' as FORM_INIT set them.
            If vS1.ActiveSheetIndex = 0 Then
                If InStr(Text, "공정") >= 1 Then
                    If objLOC.cboText.SelectedValue = "001" Or objLOC.cboText.SelectedValue = "002" Or objLOC.cboText.SelectedValue = "003" Or objLOC.cboText.SelectedValue = "004" Then
                        ' This first label goes into row pROW - 2 at a column that depends on the
                        ' group. In the titled layout each column is one less than in the plain
                        ' layout, or two less for 001–004, so value "001" puts it in column 10
                        ' here and column 12 below. Unlisted values get no label.
                        M_SPREAD.setData(vS1, 10, pROW - 2, "원사(SOI)", "", False)
                    ElseIf objLOC.cboText.SelectedValue = "005" Or objLOC.cboText.SelectedValue = "006" Then
                        M_SPREAD.setData(vS1, 9, pROW - 2, "원단(VAI MOC)", "", False)
                    ElseIf objLOC.cboText.SelectedValue = "007" Or objLOC.cboText.SelectedValue = "008" Or objLOC.cboText.SelectedValue = "009" Then
                        M_SPREAD.setData(vS1, 11, pROW - 2, "원단(VAI MOC)", "", False)
                    ElseIf objLOC.cboText.SelectedValue = "010" Or objLOC.cboText.SelectedValue = "011" Then
                        M_SPREAD.setData(vS1, 12, pROW - 2, "원단(VAI MOC)", "", False)
                    ElseIf objLOC.cboText.SelectedValue = "012" Or objLOC.cboText.SelectedValue = "013" Or objLOC.cboText.SelectedValue = "014" Then
                        M_SPREAD.setData(vS1, 13, pROW - 2, "원단(VAI MOC)", "", False)
                    End If

                    ' The second label depends on the individual value, not just the group.
                    ' 001–003 share one text and 004 has its own, while 005–014 each pick their
                    ' own column and text. For example, "009" writes into column 13 and "010" into
                    ' column 11.
                    If objLOC.cboText.SelectedValue = "001" Or objLOC.cboText.SelectedValue = "002" Or objLOC.cboText.SelectedValue = "003" Then
                        M_SPREAD.setData(vS1, 9, pROW - 2, "렉,팔레트NO", "", False)
                    ElseIf objLOC.cboText.SelectedValue = "004" Then
                        M_SPREAD.setData(vS1, 9, pROW - 2, "팔레트NO", "", False)
                    ElseIf objLOC.cboText.SelectedValue = "005" Then
                        M_SPREAD.setData(vS1, 8, pROW - 2, "호기 NO", "", False)
                    ElseIf objLOC.cboText.SelectedValue = "006" Then
                        M_SPREAD.setData(vS1, 8, pROW - 2, "렉,구르마 NO", "", False)
                    ElseIf objLOC.cboText.SelectedValue = "009" Then
                        M_SPREAD.setData(vS1, 13, pROW - 2, "호기 NO", "", False)
                    ElseIf objLOC.cboText.SelectedValue = "010" Then
                        M_SPREAD.setData(vS1, 11, pROW - 2, "호기 NO", "", False)
                    ElseIf objLOC.cboText.SelectedValue = "012" Or objLOC.cboText.SelectedValue = "013" Then
                        M_SPREAD.setData(vS1, 12, pROW - 2, "호기 NO", "", False)
                    ElseIf objLOC.cboText.SelectedValue = "011" Then
                        M_SPREAD.setData(vS1, 11, pROW - 2, "구르마 NO", "", False)
                    ElseIf objLOC.cboText.SelectedValue = "007" Or objLOC.cboText.SelectedValue = "008" Then
                        M_SPREAD.setData(vS1, 10, pROW - 2, "렉,구르마 NO", "", False)
                    ElseIf objLOC.cboText.SelectedValue = "014" Then
                        M_SPREAD.setData(vS1, 12, pROW - 2, "렉,구르마 NO", "", False)
                    End If
                Else
                    ' This is the plain layout, with the same value groups as the titled branch
                    ' but the columns shifted right. For example, 005–006 use column 10 instead of
                    ' 9, and 001–004 use column 12 instead of 10.
                    If objLOC.cboText.SelectedValue = "001" Or objLOC.cboText.SelectedValue = "002" Or objLOC.cboText.SelectedValue = "003" Or objLOC.cboText.SelectedValue = "004" Then
                        M_SPREAD.setData(vS1, 12, pROW - 2, "원사(SOI)", "", False)
                    ElseIf objLOC.cboText.SelectedValue = "005" Or objLOC.cboText.SelectedValue = "006" Then
                        M_SPREAD.setData(vS1, 10, pROW - 2, "원단(VAI MOC)", "", False)
                    ElseIf objLOC.cboText.SelectedValue = "007" Or objLOC.cboText.SelectedValue = "008" Or objLOC.cboText.SelectedValue = "009" Then
                        M_SPREAD.setData(vS1, 12, pROW - 2, "원단(VAI MOC)", "", False)
                    ElseIf objLOC.cboText.SelectedValue = "010" Or objLOC.cboText.SelectedValue = "011" Then
                        M_SPREAD.setData(vS1, 13, pROW - 2, "원단(VAI MOC)", "", False)
                    ElseIf objLOC.cboText.SelectedValue = "012" Or objLOC.cboText.SelectedValue = "013" Or objLOC.cboText.SelectedValue = "014" Then
                        M_SPREAD.setData(vS1, 14, pROW - 2, "원단(VAI MOC)", "", False)
                    End If

                    ' For example, "011" writes its label into column 12 here, against column 11
                    ' in the titled layout. "014" moves from column 12 to 13.
                    If objLOC.cboText.SelectedValue = "001" Or objLOC.cboText.SelectedValue = "002" Or objLOC.cboText.SelectedValue = "003" Then
                        M_SPREAD.setData(vS1, 11, pROW - 2, "렉,팔레트NO", "", False)
                    ElseIf objLOC.cboText.SelectedValue = "004" Then
                        M_SPREAD.setData(vS1, 11, pROW - 2, "팔레트NO", "", False)
                    ElseIf objLOC.cboText.SelectedValue = "005" Then
                        M_SPREAD.setData(vS1, 9, pROW - 2, "호기 NO", "", False)
                    ElseIf objLOC.cboText.SelectedValue = "006" Then
                        M_SPREAD.setData(vS1, 9, pROW - 2, "렉,구르마 NO", "", False)
                    ElseIf objLOC.cboText.SelectedValue = "009" Then
                        M_SPREAD.setData(vS1, 14, pROW - 2, "호기 NO", "", False)
                    ElseIf objLOC.cboText.SelectedValue = "010" Then
                        M_SPREAD.setData(vS1, 12, pROW - 2, "호기 NO", "", False)
                    ElseIf objLOC.cboText.SelectedValue = "012" Or objLOC.cboText.SelectedValue = "013" Then
                        M_SPREAD.setData(vS1, 13, pROW - 2, "호기 NO", "", False)
                    ElseIf objLOC.cboText.SelectedValue = "011" Then
                        M_SPREAD.setData(vS1, 12, pROW - 2, "구르마 NO", "", False)
                    ElseIf objLOC.cboText.SelectedValue = "007" Or objLOC.cboText.SelectedValue = "008" Then
                        M_SPREAD.setData(vS1, 11, pROW - 2, "렉,구르마 NO", "", False)
                    ElseIf objLOC.cboText.SelectedValue = "014" Then
                        M_SPREAD.setData(vS1, 13, pROW - 2, "렉,구르마 NO", "", False)
                    End If
                End If
            End If
        End If
    End Function

    ''' <summary>
    ''' Only tsbMain5 has an action; tsbMain1–3 and every other button fall through without doing
    ''' anything. The active row index is read from the active sheet before the button is checked.
    ''' </summary>
    Public Overrides Sub tlbMain_Click(ByVal btn As System.Windows.Forms.ToolStripSplitButton)
        Dim selRow As Integer
        selRow = vS1.ActiveSheet.ActiveRow.Index

        If btn.Equals(tsbMain1) Then

        ElseIf btn.Equals(tsbMain2) Then

        ElseIf btn.Equals(tsbMain3) Then

        ElseIf btn.Equals(tsbMain5) Then
            ' Print settings are applied first so they are in place when PrintSheet runs. Passing
            ' ActiveSheetIndex limits printing to the sheet currently shown.
            form_print_setting_VS1()
            vS1.PrintSheet(vS1.ActiveSheetIndex) '이걸로하면 설정화면(출력되는화면)보여준다. print만 하면 바로프린트한다.


        End If
    End Sub

    '메뉴 클릭 버튼 처리
    Public Overrides Sub cmsMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub


#Region " 파일 열기 - OpenFile() "

    '파일 열기
    Private Sub OpenSpreadFile(ByVal filename As String)
        Dim fname As String

        fname = filename

        ' Any exception from opening the file, such as a missing or unreadable path, is caught
        ' here and shown through M_CTR.MsgBoxEx. The failure therefore never reaches the caller.
        Try
            vS1.Open(fname)

        Catch ex As Exception
            Dim msg As String = ex.Message
            M_CTR.MsgBoxEx(msg)

        End Try

    End Sub

#End Region
End Class
