' Base Windows form that other screens inherit to get a collapsible search-condition panel,
' keyboard shortcuts, toolbar dispatch and Excel export and printing of a Spread grid. Toolbar and
' menu clicks all pass through tsbMain_ButtonClick, which routes by the sender's name and type to
' the overridable tlbMain_Click or tlbSub_Click. The public objPRT field is shared state:
' grpCondHide stores its first control there, and tlbSub_Click converts it to an FpSpread for
' export and print. A derived form should therefore call grpCondHide with its grid first before
' any sub button is used.
Option Explicit On

Imports FarPoint.Win.Spread.CellType.NumberCellType
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Excel

''' <summary>
''' B_PFP0 Form에 대한 요약 설명입니다.
''' This is base form-control entered all kind of function for running form
''' 포함 기능 : Spread 관련 기능, Event 제어 기능, Form제어 기능
''' Include the major function : Spread function, Event handler, Form handler
''' </summary>
''' <remarks></remarks>
''' 
Public Class B_PFP1
    '--- property variable define part
    '--- Define form basic variable
    Protected prg As E_PRG             '<--- program infomation
    ''' <summary>
    ''' Declared without a type, so it holds any object; tlbSub_Click converts it to FpSpread at run
    ''' time, so it must hold a Spread grid whenever a sub button is pressed.
    ''' </summary>
    Public objPRT           '<--- property subject 
    '
#Region "FORM 기본 코드 "
    '
    '-- form constructor --' 
    '
    Public Sub New()
        ' 이 호출은 디자이너에 필요합니다.
        InitializeComponent()

        '---
        '---- tooltip text 
        ttpMain.SetToolTip(btnCond, "검색조건창을 보이거나 숨깁니다 [Ctrl + A]")
        ttpMain.SetToolTip(grpCond, "검색조건을 선택합니다")
        ttpMain.SetToolTip(btnSearch, "선택되어진 검색조건으로 데이터를 검색합니다 [Ctrl + S]")

        '----
        grpCond.Visible = True

    End Sub

    Private Sub B_PFP1_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' The designer also creates this form, so runtime setup such as FRM_SET runs only outside
        ' design mode.
        If Me.DesignMode = False Then
            ' when after closed child-form after return to this fom 
            ' no use action on Flag='N'
            M_L_CTRL.FRM_SET(Me)
            ' The constructor leaves grpCond visible, so this moves focus to the panel's TabIndex
            ' 0 control when the form opens.
            grdCondShow()
            '
        End If
    End Sub
#End Region
    '
#Region " form event program code about form handler "
    'cond-group 'Hide'
    Private Sub grpCond_Hide(sender As System.Object, e As System.EventArgs) Handles btnSearch.Click
        ' Runs on btnSearch clicks and also on GotFocus of every control registered through
        ' grpCondHide, so moving into the result area collapses the panel.
        grpCond.Visible = False
        '
        Dim myTextCellType As EditBaseCellType
        '
        myTextCellType = M_CTR.TextCellType1
        '
        myTextCellType.ShrinkToFit = True
        ' These settings go on the object returned by M_CTR.TextCellType1, so any cell using that
        ' same instance shows static, shrink-to-fit, read-only text.
        myTextCellType.Static = True
        myTextCellType.ReadOnly = True
        '
    End Sub

    ''' <summary>
    ''' tbuSub3.Click is also routed to tsbMain_ButtonClick, which calls tlbSub_Click only if the
    ''' sender's runtime type is ToolStripSplitButton or ToolStripMenuItem.
    ''' </summary>
    Private Sub tbuSub3_Click(sender As System.Object, e As System.EventArgs) Handles tbuSub3.Click
        Me.Close()
    End Sub
    '
#End Region
    '
#Region "Form CONTRL or Base grid CONTROL"

    ' Button Clicked 
    Private Sub btnCond_Click(sender As System.Object, e As System.EventArgs) Handles btnCond.Click
        '
        ' case of button control
        If sender.Equals(btnCond) Then
            ' Toggles the panel; when it reopens, focus returns to its first field.
            If grpCond.Visible = False Then
                grpCond.Visible = True
                grdCondShow()
            Else
                grpCond.Visible = False
            End If
        Else
            grpCond.Visible = False
        End If
        '
    End Sub
    '
    Private Sub B_PFP_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        '
        Select Case e.KeyCode
            ' PerformClick raises the button's own Click, so Alt+X closes the form through the
            ' same handlers as a mouse click.
            Case Keys.X
                If e.Alt = True Then
                    Me.tbuSub3.PerformClick()   '종료
                End If
            Case Keys.A
                If e.Control = True Then
                    Me.btnCond.PerformClick() '검색조건
                End If
            Case Keys.S
                If e.Control = True Then
                    Me.btnSearch.PerformClick()
                End If
            Case Keys.F5
                ' F5 to F9 map to tsbMain1 to tsbMain5 and call tlbMain_Click directly, but only
                ' for a button that is both visible and enabled.
                If Me.tsbMain1.Visible = True And Me.tsbMain1.Enabled = True Then
                    Call tlbMain_Click(Me.tsbMain1)
                End If
            Case Keys.F6
                If Me.tsbMain2.Visible = True And Me.tsbMain2.Enabled = True Then
                    Call tlbMain_Click(Me.tsbMain2)
                End If
            Case Keys.F7
                If Me.tsbMain3.Visible = True And Me.tsbMain3.Enabled = True Then
                    Call tlbMain_Click(Me.tsbMain3)
                End If
            Case Keys.F8
                If Me.tsbMain4.Visible = True And Me.tsbMain4.Enabled = True Then
                    Call tlbMain_Click(Me.tsbMain4)
                End If
            Case Keys.F9
                If Me.tsbMain5.Visible = True And Me.tsbMain5.Enabled = True Then
                    Call tlbMain_Click(Me.tsbMain5)
                End If
        End Select

    End Sub

    ' btn Clicked
    Private Sub tsbMain_ButtonClick(sender As Object, e As System.EventArgs) _
       Handles tsbSub1.ButtonClick, tsbSub11.Click, tsbSub111.Click, tsbSub12.Click, _
       tsbMain1.ButtonClick, tsbMain2.ButtonClick, tsbMain3.ButtonClick, _
       tsbMain4.ButtonClick, tsbMain5.ButtonClick, tbuSub3.Click, tbuSub2.Click
        '
        Select Case Mid(sender.Name, 4, 3)
            ' Three characters from position 4 of the name pick the group, e.g. "tsbMain1" gives
            ' "Mai" and "tsbSub11" gives "Sub".
            Case "Mai"      '메인 버튼
                Call tlbMain_Click(CType(sender, ToolStripSplitButton))
                Exit Sub
            Case "Sub"      '보조 버튼
                ' Sub senders are split buttons or menu items, so the runtime type name picks the
                ' cast; any other type falls through and nothing happens.
                Select Case sender.GetType.Name
                    Case "ToolStripSplitButton"
                        Call tlbSub_Click(CType(sender, ToolStripSplitButton))
                        Exit Sub
                    Case "ToolStripMenuItem"
                        Call tlbSub_Click(CType(sender, ToolStripMenuItem))
                        Exit Sub
                End Select
        End Select

    End Sub

    'current control on Control-Container
    Public Sub grdCondShow()
        ' Each child with TabIndex 0 receives focus in turn, so if several share that index, the
        ' last one in the collection keeps it.
        If grpCond.Visible = True Then
            For Each ctr As Control In grpCond.Controls
                If grpCond.Contains(ctr) = True Then
                    If ctr.TabIndex = 0 Then
                        ctr.Focus()
                    End If
                End If
            Next
        End If

    End Sub
    '
    Public Sub grpCondHide(ByVal ParamArray ctr() As Control)
        ' An empty argument list gives UBound = -1, so nothing is registered. For
        ' grpCondHide(spdMain, txtX), objPRT becomes spdMain and focusing either control hides the
        ' panel. Calling it again adds the handler a second time.
        If Not ctr Is Nothing And UBound(ctr) + 1 > 0 Then
            Dim annum As Integer
            For annum = 0 To UBound(ctr)
                If annum = 0 Then
                    objPRT = ctr(annum)
                End If
                AddHandler ctr(annum).GotFocus, AddressOf grpCond_Hide
            Next

        End If

    End Sub
    '


    Public Sub CMS_SET(ByRef cms As ContextMenuStrip, ByRef ctr As Control, ByVal ParamArray Items() As String)
        ' context menu strip
        Try
            ' Clearing first makes the new items start at index 0, so Items(annum) on the handler
            ' line is always the item just added.
            cms.Items.Clear()
            ctr.ContextMenuStrip = cms

            Dim annum As Integer
            If Not Items Is Nothing And UBound(Items) + 1 > 0 Then
                For annum = 0 To UBound(Items)
                    cms.Items.Add(Items(annum))
                    AddHandler cms.Items(annum).Click, AddressOf cmsMenu_Click
                Next
            End If
        Catch ex As Exception
            ' Errors are shown through M_CTR.MsgLogBox and not rethrown, so the caller continues
            ' normally.
            Call M_CTR.MsgLogBox(ex)
        End Try

    End Sub
    ''' <summary>
    ''' Shared click target for every item added by CMS_SET; derived forms override it and can tell
    ''' items apart through sender.
    ''' </summary>
    Public Overridable Sub cmsMenu_Click(sender As Object, e As System.EventArgs)
        ' The Event Process to Be Continued
    End Sub
#End Region
    '
#Region "Form event Region. Menu bar Button and Sub Button"
    ' All main menu buttons clicked
    Public Overridable Sub tlbMain_Click(btn As ToolStripSplitButton)

    End Sub
    ' All sub menu buttons clicked
    Public Overridable Sub tlbSub_Click(btn As Object)

        '
        Dim inf As FarPoint.Win.Spread.FpSpread = objPRT
        '
        ' Excell 내보냄 
        If btn.Equals(Me.tsbSub1) = True Then
            '
            SetSpdTExcelExport(inf, Replace(Replace(Replace(Replace(Me.Text, "[", " "), "]", ""), _
                                           "/", " "), "_", ""), "", "")
        End If
        '
        '  MS Excel
        If btn.Equals(Me.tsbSub111) Then
            ' Holds the Excel executable path from EXCELPATH; it stays Nothing when no Excel
            ' install is found.
            Dim str_return As String = Nothing
            '
            With Me.sfdMain1
                .DefaultExt = "xls"
                .Filter = "Excel 파일|*.xls"
                .FilterIndex = 0
                .AddExtension = True
                .InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
                .FileName = Me.Text & "_" & M_G_DB.SQLServer_Now & ".xls"
                .Title = "Excel 변환"
            End With
            '
            inf.ActiveSheet.Protect = False
            ' Page setup is applied to the active sheet before the dialog opens, so it stays on
            ' the grid even if the user cancels.
            inf.ActiveSheet.PrintInfo.Centering = FarPoint.Win.Spread.Centering.Horizontal
            inf.ActiveSheet.PrintInfo.Margin.Top = 50
            inf.ActiveSheet.PrintInfo.Orientation = PrintOrientation.Landscape

            If Me.sfdMain1.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' SaveExcel returns False on failure, in which case the user gets no follow-up
                ' prompt.
                If inf.SaveExcel(sfdMain1.FileName, FarPoint.Win.Spread.Model.IncludeHeaders.ColumnHeadersCustomOnly) Then

                    ' The reply is compared with M_CTR._MSG_RESULT.Yes, not the standard
                    ' MsgBoxResult.
                    If MsgBoxEx("저장되었습니다." & vbCrLf & vbCrLf & "Excel로 불러 오시겠습니까?", MsgBoxStyle.YesNo, _
                                "Excel 변환", Nothing, Nothing, "", "", "") = M_CTR._MSG_RESULT.Yes Then

                        str_return = EXCELPATH()

                        If Not IsNothing(str_return) Then

                            ' The file name is wrapped in quotes so a path containing spaces
                            ' reaches Excel as one argument.
                            Dim f As Process = Process.Start(str_return, """" & sfdMain1.FileName & """")

                        Else

                            MsgBoxEx("설치된 Excel이 없습니다.", MsgBoxStyle.OkOnly, "Excel 설치 오류", Nothing, Nothing, "", "", "")

                        End If

                    End If

                End If

            End If

            '    
        End If
        '
        'Print
        If btn.Equals(Me.tsbSub12) Then
            ' The print range follows the current selection from anchor to lead cell; a drag from
            ' B3 to D10 gives columns 1 to 3 and rows 2 to 9, zero-based.
            Dim prtInfo As New PrintInfo
            '
            prtInfo.ColStart = inf.ActiveSheet.Models.Selection.AnchorColumn
            prtInfo.ColEnd = inf.ActiveSheet.Models.Selection.LeadColumn
            prtInfo.RowStart = inf.ActiveSheet.Models.Selection.AnchorRow
            prtInfo.RowEnd = inf.ActiveSheet.Models.Selection.LeadRow
            '
            prtInfo.PrintType = PrintType.CellRange
            ' Spread header codes: /fn sets the font, /fz the size, /fb1 bold, /c centers the form
            ' title and /n ends the line.
            prtInfo.Header = "/fn" & Chr(34) & "굴림" & Chr(34) & "/fz" & Chr(34) & "14.25" & Chr(34) & "/fb1/fi0/fu0/fk0/c" & Me.Text & "/n"
            prtInfo.Centering = FarPoint.Win.Spread.Centering.Horizontal
            With prtInfo
                .Margin.Top = 20
                .ShowColumnHeaders = True
                .ShowRowHeaders = True
                .ShowGrid = True
                .ShowBorder = True
                .ShowShadows = True
                .ShowColor = True
                .UseMax = True
                .BestFitCols = True
                .Opacity = 50
                .Preview = True
            End With
            ' The settings are attached to sheet 0, and PrintSheet(0) prints that sheet with a
            ' preview because Preview is True.
            inf.Sheets(0).PrintInfo = prtInfo
            inf.PrintSheet(0)
        End If

    End Sub
    ' same function - make EXcel Target type
    Public Overridable Sub SetSpdTExcelExport(ByVal spd_Control As FarPoint.Win.Spread.FpSpread, _
                                 ByVal HeadTitle As String, _
                                 ByVal Lspace As String, _
                                 ByVal Tspace As String, _
                                 Optional ByVal bln_FlagLine As Boolean = True)
        '-----------------------------------------------------------------'
        ' Excel로 변환 한 다음 파일을 연다.                              '
        '-----------------------------------------------------------------'
        modExcel.ExportExcel(spd_Control, HeadTitle, Lspace, Tspace)

    End Sub
#End Region


End Class
