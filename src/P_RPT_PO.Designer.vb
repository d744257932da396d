<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class P_RPT_PO
    Inherits Calvenex.B_PFP1

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    '참고: 다음 프로시저는 Windows Form 디자이너에 필요합니다.
    '수정하려면 Windows Form 디자이너를 사용하십시오.  
    '코드 편집기를 사용하여 수정하지 마십시오.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.PanelP11 = New Calvenex.PanelP1()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.vS1 = New Calvenex.SpreadP1()
        Me.vS1_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.objSTNO = New Calvenex.TextSelect()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.objJSEL = New System.Windows.Forms.ComboBox()
        Me.GUBUN1 = New Calvenex.RadioSelect()
        Me.GUBUN2 = New Calvenex.RadioSelect()
        Me.CALVENEX_Dedicate = New System.Windows.Forms.Panel()
        Me.GUBUN3 = New Calvenex.RadioSelect()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.OBJ_OH = New System.Windows.Forms.ComboBox()
        Me.objDATE = New Calvenex.DateSelect()
        Me.Panel2_1 = New System.Windows.Forms.Panel()
        Me.OBJPSEL = New Calvenex.CheckSelect()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.objPERSON = New Calvenex.TextSelect()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.OBJGCODE = New Calvenex.TextSelect()
        Me.objBUYER = New Calvenex.TextSelect()
        Me.objGCODE_SALES = New Calvenex.TextSelect()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel_Master = New System.Windows.Forms.Panel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.objTEAM = New Calvenex.ComboSelect()
        Me.objPART = New Calvenex.ComboSelect()
        Me.objDEPT = New Calvenex.ComboSelect()
        Dim InputMap1 As FarPoint.Win.Spread.InputMap = New FarPoint.Win.Spread.InputMap()
        InputMap1.Parent = New FarPoint.Win.Spread.InputMap()
        Me.pnlTop.SuspendLayout()
        Me.grpCond.SuspendLayout()
        Me.pnlMain.SuspendLayout()
        Me.PanelP11.SuspendLayout()
        CType(Me.vS1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.vS1_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CALVENEX_Dedicate.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel2_1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel_Master.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlTop
        '
        Me.pnlTop.AutoSize = True
        Me.pnlTop.Controls.Add(Me.Panel_Master)
        Me.pnlTop.Controls.Add(Me.CALVENEX_Dedicate)
        Me.pnlTop.Size = New System.Drawing.Size(1584, 241)
        Me.pnlTop.Controls.SetChildIndex(Me.CALVENEX_Dedicate, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.Panel_Master, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.btnCond, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.btnSearch, 0)
        '
        'btnSearch
        '
        Me.btnSearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSearch.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnSearch.Location = New System.Drawing.Point(1493, 3)
        Me.btnSearch.Size = New System.Drawing.Size(88, 235)
        Me.btnSearch.TabIndex = 56
        '
        'btnCond
        '
        Me.btnCond.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnCond.Location = New System.Drawing.Point(3, 3)
        Me.btnCond.Size = New System.Drawing.Size(95, 235)
        Me.btnCond.TabIndex = 55
        '
        'grpCond
        '
        Me.grpCond.AutoSize = True
        Me.grpCond.Controls.Add(Me.Panel6)
        Me.grpCond.Location = New System.Drawing.Point(98, 153)
        Me.grpCond.Size = New System.Drawing.Size(319, 138)
        '
        'pnlMain
        '
        Me.pnlMain.Controls.Add(Me.vS1)
        Me.pnlMain.Controls.Add(Me.PanelP11)
        Me.pnlMain.Location = New System.Drawing.Point(0, 269)
        Me.pnlMain.Size = New System.Drawing.Size(1584, 297)
        '
        'PanelP11
        '
        Me.PanelP11.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.PanelP11.Controls.Add(Me.ProgressBar1)
        Me.PanelP11.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.PanelP11.Location = New System.Drawing.Point(41, 215)
        Me.PanelP11.Name = "PanelP11"
        Me.PanelP11.Padding = New System.Windows.Forms.Padding(1)
        Me.PanelP11.Size = New System.Drawing.Size(726, 77)
        Me.PanelP11.TabIndex = 8
        '
        'ProgressBar1
        '
        Me.ProgressBar1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.ProgressBar1.Location = New System.Drawing.Point(22, 25)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(697, 31)
        Me.ProgressBar1.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.ProgressBar1.TabIndex = 9
        '
        'vS1
        '
        Me.vS1.AccessibleDescription = ""
        Me.vS1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.vS1.Location = New System.Drawing.Point(0, 0)
        Me.vS1.Name = "vS1"
        Me.vS1.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.vS1_Sheet1})
        Me.vS1.Size = New System.Drawing.Size(1584, 297)
        Me.vS1.TabIndex = 9
        InputMap1.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Return, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextColumn)
        InputMap1.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Left, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToPreviousColumn)
        InputMap1.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Right, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextColumn)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToPreviousRow)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextRow)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Left, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToPreviousColumnVisual)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Right, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextColumnVisual)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToPreviousRow)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToNextRow)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Left, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToPreviousColumnVisual)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Right, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToNextColumnVisual)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToPreviousRow)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToNextRow)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Left, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToPreviousColumnVisual)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Right, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToNextColumnVisual)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ExtendToPreviousRow)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ExtendToNextRow)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Left, System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ExtendToPreviousColumnVisual)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Right, System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ExtendToNextColumnVisual)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Prior, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToPreviousPageOfRows)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Next, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextPageOfRows)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Prior, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToPreviousPageOfColumns)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Next, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToNextPageOfColumns)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Prior, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToPreviousPageOfRows)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Next, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToNextPageOfRows)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Prior, System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ExtendToPreviousPageOfColumns)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Next, System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ExtendToNextPageOfColumns)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Home, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToFirstColumn)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.[End], System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToLastColumn)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Home, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToFirstCell)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.[End], System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToLastCell)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Home, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToFirstColumn)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.[End], System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToLastColumn)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Home, System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ExtendToFirstCell)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.[End], System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ExtendToLastCell)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Space, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.SelectColumn)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Space, System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.SelectSheet)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Escape, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.CancelEditing)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Return, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.StopEditing)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Tab, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextColumnWrap)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Tab, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.MoveToPreviousColumnWrap)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.F2, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.ClearCell)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.F3, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.DateTimeNow)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.F4, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.ShowSubEditor)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.Alt), FarPoint.Win.Spread.SpreadActions.ComboShowList)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, System.Windows.Forms.Keys.Alt), FarPoint.Win.Spread.SpreadActions.ComboShowList)
        Me.vS1.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap1)
        '
        'vS1_Sheet1
        '
        Me.vS1_Sheet1.Reset()
        Me.vS1_Sheet1.SheetName = "Sheet1"
        '
        'objSTNO
        '
        Me.objSTNO.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.objSTNO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.objSTNO.ButtonTitle = "S/#"
        Me.objSTNO.Dock = System.Windows.Forms.DockStyle.Top
        Me.objSTNO.Location = New System.Drawing.Point(5, 30)
        Me.objSTNO.Margin = New System.Windows.Forms.Padding(1)
        Me.objSTNO.Name = "objSTNO"
        Me.objSTNO.Size = New System.Drawing.Size(384, 25)
        Me.objSTNO.TabIndex = 3
        Me.objSTNO.TextBoxConnection = Nothing
        Me.objSTNO.TextBoxSource = Nothing
        Me.objSTNO.TextBoxSQL = Nothing
        Me.objSTNO.TextForeColor = System.Drawing.Color.Empty
        Me.objSTNO.Visible = False
        '
        'Button1
        '
        Me.Button1.Enabled = False
        Me.Button1.Location = New System.Drawing.Point(3, 3)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(74, 20)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "작업기준"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'objJSEL
        '
        Me.objJSEL.FormattingEnabled = True
        Me.objJSEL.Location = New System.Drawing.Point(83, 3)
        Me.objJSEL.Name = "objJSEL"
        Me.objJSEL.Size = New System.Drawing.Size(298, 20)
        Me.objJSEL.TabIndex = 3
        '
        'GUBUN1
        '
        Me.GUBUN1.ButtonTitle = "구분1"
        Me.GUBUN1.Data = "작지접수;작지오더;차이"
        Me.GUBUN1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GUBUN1.Location = New System.Drawing.Point(5, 23)
        Me.GUBUN1.Margin = New System.Windows.Forms.Padding(5)
        Me.GUBUN1.Name = "GUBUN1"
        Me.GUBUN1.SelectIndex = 1
        Me.GUBUN1.Size = New System.Drawing.Size(1372, 25)
        Me.GUBUN1.TabIndex = 2
        '
        'GUBUN2
        '
        Me.GUBUN2.ButtonTitle = "구분2"
        Me.GUBUN2.Data = "부서별;바이어별;벤더별;업체별"
        Me.GUBUN2.Dock = System.Windows.Forms.DockStyle.Top
        Me.GUBUN2.Location = New System.Drawing.Point(5, 48)
        Me.GUBUN2.Margin = New System.Windows.Forms.Padding(1)
        Me.GUBUN2.Name = "GUBUN2"
        Me.GUBUN2.SelectIndex = 1
        Me.GUBUN2.Size = New System.Drawing.Size(1372, 25)
        Me.GUBUN2.TabIndex = 3
        Me.ttpMain.SetToolTip(Me.GUBUN2, "CALVENEX 계정만 보이는 검색조건입니다.")
        '
        'CALVENEX_Dedicate
        '
        Me.CALVENEX_Dedicate.AutoSize = True
        Me.CALVENEX_Dedicate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CALVENEX_Dedicate.Controls.Add(Me.GUBUN3)
        Me.CALVENEX_Dedicate.Controls.Add(Me.GUBUN2)
        Me.CALVENEX_Dedicate.Controls.Add(Me.GUBUN1)
        Me.CALVENEX_Dedicate.Controls.Add(Me.Label1)
        Me.CALVENEX_Dedicate.Location = New System.Drawing.Point(104, 128)
        Me.CALVENEX_Dedicate.Margin = New System.Windows.Forms.Padding(5)
        Me.CALVENEX_Dedicate.Name = "CALVENEX_Dedicate"
        Me.CALVENEX_Dedicate.Padding = New System.Windows.Forms.Padding(5)
        Me.CALVENEX_Dedicate.Size = New System.Drawing.Size(1384, 105)
        Me.CALVENEX_Dedicate.TabIndex = 150
        Me.ttpMain.SetToolTip(Me.CALVENEX_Dedicate, "CALVENEX 계정만 보이는 검색조건입니다.")
        Me.CALVENEX_Dedicate.Visible = False
        '
        'GUBUN3
        '
        Me.GUBUN3.ButtonTitle = "구분3"
        Me.GUBUN3.Data = "편직;염색;날염;가공;검사;완성;생산"
        Me.GUBUN3.Dock = System.Windows.Forms.DockStyle.Top
        Me.GUBUN3.Location = New System.Drawing.Point(5, 73)
        Me.GUBUN3.Margin = New System.Windows.Forms.Padding(1)
        Me.GUBUN3.Name = "GUBUN3"
        Me.GUBUN3.SelectIndex = 1
        Me.GUBUN3.Size = New System.Drawing.Size(1372, 25)
        Me.GUBUN3.TabIndex = 4
        Me.ttpMain.SetToolTip(Me.GUBUN3, "CALVENEX 계정만 보이는 검색조건입니다.")
        '
        'Label1
        '
        Me.Label1.AllowDrop = True
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Location = New System.Drawing.Point(5, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(1372, 18)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "<CALVENEX 전용 검색조건>"
        Me.ttpMain.SetToolTip(Me.Label1, "CALVENEX 계정만 보이는 검색조건입니다.")
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Panel7)
        Me.Panel1.Controls.Add(Me.objDATE)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1.Location = New System.Drawing.Point(5, 5)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Padding = New System.Windows.Forms.Padding(5)
        Me.Panel1.Size = New System.Drawing.Size(315, 111)
        Me.Panel1.TabIndex = 110
        '
        'Panel7
        '
        Me.Panel7.AutoSize = True
        Me.Panel7.Controls.Add(Me.Button2)
        Me.Panel7.Controls.Add(Me.OBJ_OH)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel7.Location = New System.Drawing.Point(5, 30)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(305, 26)
        Me.Panel7.TabIndex = 136
        Me.Panel7.Visible = False
        '
        'Button2
        '
        Me.Button2.Enabled = False
        Me.Button2.Location = New System.Drawing.Point(3, 2)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(74, 20)
        Me.Button2.TabIndex = 134
        Me.Button2.Text = "사업부"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'OBJ_OH
        '
        Me.OBJ_OH.FormattingEnabled = True
        Me.OBJ_OH.Location = New System.Drawing.Point(83, 3)
        Me.OBJ_OH.Name = "OBJ_OH"
        Me.OBJ_OH.Size = New System.Drawing.Size(219, 20)
        Me.OBJ_OH.TabIndex = 133
        '
        'objDATE
        '
        Me.objDATE.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.objDATE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.objDATE.ButtonEnabled = False
        Me.objDATE.ButtonTitle = "검색일자"
        Me.objDATE.Dock = System.Windows.Forms.DockStyle.Top
        Me.objDATE.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.objDATE.Location = New System.Drawing.Point(5, 5)
        Me.objDATE.Margin = New System.Windows.Forms.Padding(1)
        Me.objDATE.Name = "objDATE"
        Me.objDATE.SDATE = New Date(2010, 10, 4, 0, 0, 0, 0)
        Me.objDATE.Size = New System.Drawing.Size(305, 25)
        Me.objDATE.TabIndex = 114
        '
        'Panel2_1
        '
        Me.Panel2_1.AutoSize = True
        Me.Panel2_1.Controls.Add(Me.Button1)
        Me.Panel2_1.Controls.Add(Me.objJSEL)
        Me.Panel2_1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2_1.Location = New System.Drawing.Point(5, 55)
        Me.Panel2_1.Name = "Panel2_1"
        Me.Panel2_1.Size = New System.Drawing.Size(384, 26)
        Me.Panel2_1.TabIndex = 112
        Me.Panel2_1.Visible = False
        '
        'OBJPSEL
        '
        Me.OBJPSEL.AllChecked = False
        Me.OBJPSEL.ButtonEnabled = False
        Me.OBJPSEL.ButtonTitle = "작업구분"
        Me.OBJPSEL.ColumnWidth = 80
        Me.OBJPSEL.Data = "본작업;샘플"
        Me.OBJPSEL.Dock = System.Windows.Forms.DockStyle.Top
        Me.OBJPSEL.Location = New System.Drawing.Point(5, 5)
        Me.OBJPSEL.Margin = New System.Windows.Forms.Padding(10)
        Me.OBJPSEL.Name = "OBJPSEL"
        Me.OBJPSEL.Size = New System.Drawing.Size(384, 25)
        Me.OBJPSEL.TabIndex = 113
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Panel2_1)
        Me.Panel2.Controls.Add(Me.objSTNO)
        Me.Panel2.Controls.Add(Me.OBJPSEL)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel2.Location = New System.Drawing.Point(320, 5)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Padding = New System.Windows.Forms.Padding(5)
        Me.Panel2.Size = New System.Drawing.Size(394, 111)
        Me.Panel2.TabIndex = 111
        '
        'objPERSON
        '
        Me.objPERSON.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.objPERSON.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.objPERSON.ButtonEnabled = True
        Me.objPERSON.ButtonTitle = "담당자"
        Me.objPERSON.Dock = System.Windows.Forms.DockStyle.Top
        Me.objPERSON.Location = New System.Drawing.Point(5, 55)
        Me.objPERSON.Margin = New System.Windows.Forms.Padding(1)
        Me.objPERSON.Name = "objPERSON"
        Me.objPERSON.Size = New System.Drawing.Size(305, 25)
        Me.objPERSON.TabIndex = 6
        Me.objPERSON.TextBoxConnection = Nothing
        Me.objPERSON.TextBoxSource = Nothing
        Me.objPERSON.TextBoxSQL = Nothing
        Me.objPERSON.TextForeColor = System.Drawing.Color.Empty
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.objPERSON)
        Me.Panel3.Controls.Add(Me.OBJGCODE)
        Me.Panel3.Controls.Add(Me.objBUYER)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel3.Location = New System.Drawing.Point(714, 5)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Padding = New System.Windows.Forms.Padding(5)
        Me.Panel3.Size = New System.Drawing.Size(315, 111)
        Me.Panel3.TabIndex = 113
        '
        'OBJGCODE
        '
        Me.OBJGCODE.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.OBJGCODE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.OBJGCODE.ButtonEnabled = True
        Me.OBJGCODE.ButtonTitle = "Vender"
        Me.OBJGCODE.Dock = System.Windows.Forms.DockStyle.Top
        Me.OBJGCODE.Location = New System.Drawing.Point(5, 30)
        Me.OBJGCODE.Margin = New System.Windows.Forms.Padding(1)
        Me.OBJGCODE.Name = "OBJGCODE"
        Me.OBJGCODE.Size = New System.Drawing.Size(305, 25)
        Me.OBJGCODE.TabIndex = 121
        Me.OBJGCODE.TextBoxConnection = Nothing
        Me.OBJGCODE.TextBoxSource = Nothing
        Me.OBJGCODE.TextBoxSQL = Nothing
        Me.OBJGCODE.TextForeColor = System.Drawing.Color.Empty
        Me.OBJGCODE.TextMaxLength = 50
        Me.OBJGCODE.Visible = False
        '
        'objBUYER
        '
        Me.objBUYER.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.objBUYER.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.objBUYER.ButtonEnabled = True
        Me.objBUYER.ButtonTitle = "바이어"
        Me.objBUYER.Dock = System.Windows.Forms.DockStyle.Top
        Me.objBUYER.Location = New System.Drawing.Point(5, 5)
        Me.objBUYER.Margin = New System.Windows.Forms.Padding(1)
        Me.objBUYER.Name = "objBUYER"
        Me.objBUYER.Size = New System.Drawing.Size(305, 25)
        Me.objBUYER.TabIndex = 122
        Me.objBUYER.TextBoxConnection = Nothing
        Me.objBUYER.TextBoxSource = Nothing
        Me.objBUYER.TextBoxSQL = Nothing
        Me.objBUYER.TextForeColor = System.Drawing.Color.Empty
        Me.objBUYER.TextMaxLength = 50
        '
        'objGCODE_SALES
        '
        Me.objGCODE_SALES.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.objGCODE_SALES.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.objGCODE_SALES.ButtonEnabled = True
        Me.objGCODE_SALES.ButtonTitle = "작지업체"
        Me.objGCODE_SALES.Dock = System.Windows.Forms.DockStyle.Top
        Me.objGCODE_SALES.Location = New System.Drawing.Point(5, 5)
        Me.objGCODE_SALES.Margin = New System.Windows.Forms.Padding(1)
        Me.objGCODE_SALES.Name = "objGCODE_SALES"
        Me.objGCODE_SALES.Size = New System.Drawing.Size(305, 25)
        Me.objGCODE_SALES.TabIndex = 120
        Me.objGCODE_SALES.TextBoxConnection = Nothing
        Me.objGCODE_SALES.TextBoxSource = Nothing
        Me.objGCODE_SALES.TextBoxSQL = Nothing
        Me.objGCODE_SALES.TextForeColor = System.Drawing.Color.Empty
        Me.objGCODE_SALES.TextMaxLength = 50
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.Panel5)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel4.Location = New System.Drawing.Point(1029, 5)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Padding = New System.Windows.Forms.Padding(5)
        Me.Panel4.Size = New System.Drawing.Size(350, 111)
        Me.Panel4.TabIndex = 114
        '
        'Panel5
        '
        Me.Panel5.AutoSize = True
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel5.Location = New System.Drawing.Point(5, 5)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(340, 0)
        Me.Panel5.TabIndex = 115
        '
        'Panel_Master
        '
        Me.Panel_Master.AutoSize = True
        Me.Panel_Master.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Master.Controls.Add(Me.Panel4)
        Me.Panel_Master.Controls.Add(Me.Panel3)
        Me.Panel_Master.Controls.Add(Me.Panel2)
        Me.Panel_Master.Controls.Add(Me.Panel1)
        Me.Panel_Master.Location = New System.Drawing.Point(104, 5)
        Me.Panel_Master.Name = "Panel_Master"
        Me.Panel_Master.Padding = New System.Windows.Forms.Padding(5)
        Me.Panel_Master.Size = New System.Drawing.Size(1393, 123)
        Me.Panel_Master.TabIndex = 115
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.objTEAM)
        Me.Panel6.Controls.Add(Me.objPART)
        Me.Panel6.Controls.Add(Me.objDEPT)
        Me.Panel6.Controls.Add(Me.objGCODE_SALES)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel6.Location = New System.Drawing.Point(1, 15)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Padding = New System.Windows.Forms.Padding(5)
        Me.Panel6.Size = New System.Drawing.Size(315, 122)
        Me.Panel6.TabIndex = 114
        '
        'objTEAM
        '
        Me.objTEAM.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.objTEAM.ButtonTitle = "팀"
        Me.objTEAM.CausesValidation = False
        Me.objTEAM.Data = ""
        Me.objTEAM.Dock = System.Windows.Forms.DockStyle.Top
        Me.objTEAM.Location = New System.Drawing.Point(5, 80)
        Me.objTEAM.Margin = New System.Windows.Forms.Padding(1)
        Me.objTEAM.Name = "objTEAM"
        Me.objTEAM.Size = New System.Drawing.Size(305, 25)
        Me.objTEAM.TabIndex = 123
        '
        'objPART
        '
        Me.objPART.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.objPART.ButtonTitle = "부서"
        Me.objPART.CausesValidation = False
        Me.objPART.Data = ""
        Me.objPART.Dock = System.Windows.Forms.DockStyle.Top
        Me.objPART.Location = New System.Drawing.Point(5, 55)
        Me.objPART.Margin = New System.Windows.Forms.Padding(1)
        Me.objPART.Name = "objPART"
        Me.objPART.Size = New System.Drawing.Size(305, 25)
        Me.objPART.TabIndex = 122
        '
        'objDEPT
        '
        Me.objDEPT.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.objDEPT.ButtonTitle = "사업부"
        Me.objDEPT.CausesValidation = False
        Me.objDEPT.Data = ""
        Me.objDEPT.Dock = System.Windows.Forms.DockStyle.Top
        Me.objDEPT.Location = New System.Drawing.Point(5, 30)
        Me.objDEPT.Margin = New System.Windows.Forms.Padding(1)
        Me.objDEPT.Name = "objDEPT"
        Me.objDEPT.Size = New System.Drawing.Size(305, 25)
        Me.objDEPT.TabIndex = 121
        '
        'P_RPT_PO
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(1584, 566)
        Me.Name = "P_RPT_PO"
        Me.Text = ""
        Me.Controls.SetChildIndex(Me.pnlTop, 0)
        Me.Controls.SetChildIndex(Me.pnlMain, 0)
        Me.Controls.SetChildIndex(Me.grpCond, 0)
        Me.pnlTop.ResumeLayout(False)
        Me.pnlTop.PerformLayout()
        Me.grpCond.ResumeLayout(False)
        Me.pnlMain.ResumeLayout(False)
        Me.PanelP11.ResumeLayout(False)
        CType(Me.vS1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.vS1_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CALVENEX_Dedicate.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel2_1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel_Master.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents vS2 As Calvenex.SpreadP1
    Friend WithEvents PanelP11 As Calvenex.PanelP1
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents vS1 As Calvenex.SpreadP1
    Friend WithEvents vS1_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents objSTNO As Calvenex.TextSelect
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents objJSEL As System.Windows.Forms.ComboBox
    Friend WithEvents GUBUN2 As Calvenex.RadioSelect
    Friend WithEvents GUBUN1 As Calvenex.RadioSelect
    Friend WithEvents CALVENEX_Dedicate As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel_Master As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel2_1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents OBJPSEL As Calvenex.CheckSelect
    Friend WithEvents objDATE As Calvenex.DateSelect
    Friend WithEvents objPERSON As Calvenex.TextSelect
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents OBJ_OH As System.Windows.Forms.ComboBox
    Friend WithEvents objGCODE_SALES As Calvenex.TextSelect
    Friend WithEvents OBJGCODE As Calvenex.TextSelect
    Friend WithEvents objBUYER As Calvenex.TextSelect
    Friend WithEvents GUBUN3 As Calvenex.RadioSelect
    Friend WithEvents objTEAM As Calvenex.ComboSelect
    Friend WithEvents objPART As Calvenex.ComboSelect
    Friend WithEvents objDEPT As Calvenex.ComboSelect
End Class
