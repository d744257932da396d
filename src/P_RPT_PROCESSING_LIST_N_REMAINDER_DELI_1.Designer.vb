Partial Class P_RPT_PROCESSING_LIST_N_REMAINDER_DELI_2
    Inherits Calvenex.B_PFP1

    '참고: 다음 프로시저는 Windows Form 디자이너에 필요합니다.
    '수정하려면 Windows Form 디자이너를 사용하십시오.  
    '코드 편집기를 사용하여 수정하지 마십시오.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.PanelP11 = New Calvenex.PanelP1
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.vS1 = New Calvenex.SpreadP1
        Me.vS1_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.objPERSON = New Calvenex.TextSelect
        Me.objTEAM = New Calvenex.TextSelect
        Me.objPOTCD = New Calvenex.TextSelect
        Me.objFILENO = New Calvenex.TextSelect
        Me.Button1 = New System.Windows.Forms.Button
        Me.objJSEL = New System.Windows.Forms.ComboBox
        Me.objGCODE = New Calvenex.TextSelect
        Me.objBUYER = New Calvenex.TextSelect
        Me.objSTNO = New Calvenex.TextSelect
        Me.objAREA = New Calvenex.TextSelect
        Me.objDATE = New Calvenex.DateSelect
        Me.objCO = New Calvenex.ComboSelect
        Me.objprccd = New Calvenex.RadioSelect
        Me.OBJPSEL_CHK = New Calvenex.CheckSelect
        Me.OBJWCHK = New Calvenex.RadioSelect
        Me.OBJNDATE_CHK = New System.Windows.Forms.CheckBox
        Me.OBJDELI_STAN = New Calvenex.RadioSelect
        Me.OBJDELI_COMBO = New Calvenex.ComboSelect
        Me.OBJSHIP_WCHK = New Calvenex.RadioSelect
        Me.OBJPROD_PERSON = New Calvenex.TextSelect
        Me.objPERSON_CHK = New Calvenex.RadioSelect
        Me.OBJWEEK_CHK_SUB = New System.Windows.Forms.CheckBox
        Me.OBJWEEK_CHK = New System.Windows.Forms.CheckBox
        Me.OBJWEEK_CHK_ALL = New System.Windows.Forms.CheckBox
        Me.objORIGIN = New Calvenex.CheckSelect
        Me.Button2 = New System.Windows.Forms.Button
        Me.OBJ_OH = New System.Windows.Forms.ComboBox
        Me.objprccd1 = New Calvenex.RadioSelect
        Me.OBJSALESDIVISION = New Calvenex.TextSelect
        Dim InputMap1 As FarPoint.Win.Spread.InputMap = New FarPoint.Win.Spread.InputMap
        Dim InputMap2 As FarPoint.Win.Spread.InputMap = New FarPoint.Win.Spread.InputMap
        Me.pnlTop.SuspendLayout()
        Me.grpCond.SuspendLayout()
        Me.pnlMain.SuspendLayout()
        Me.PanelP11.SuspendLayout()
        CType(Me.vS1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.vS1_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlTop
        '
        Me.pnlTop.Controls.Add(Me.objprccd1)
        Me.pnlTop.Controls.Add(Me.Button2)
        Me.pnlTop.Controls.Add(Me.OBJ_OH)
        Me.pnlTop.Controls.Add(Me.objORIGIN)
        Me.pnlTop.Controls.Add(Me.OBJWEEK_CHK_SUB)
        Me.pnlTop.Controls.Add(Me.OBJWEEK_CHK_ALL)
        Me.pnlTop.Controls.Add(Me.OBJWEEK_CHK)
        Me.pnlTop.Controls.Add(Me.OBJSHIP_WCHK)
        Me.pnlTop.Controls.Add(Me.OBJDELI_STAN)
        Me.pnlTop.Controls.Add(Me.OBJNDATE_CHK)
        Me.pnlTop.Controls.Add(Me.OBJWCHK)
        Me.pnlTop.Controls.Add(Me.objprccd)
        Me.pnlTop.Controls.Add(Me.objCO)
        Me.pnlTop.Controls.Add(Me.objDATE)
        Me.pnlTop.Controls.Add(Me.OBJPSEL_CHK)
        Me.pnlTop.Controls.Add(Me.objBUYER)
        Me.pnlTop.Controls.Add(Me.objGCODE)
        Me.pnlTop.Controls.Add(Me.objFILENO)
        Me.pnlTop.Controls.Add(Me.objSTNO)
        Me.pnlTop.Controls.Add(Me.OBJDELI_COMBO)
        Me.pnlTop.Size = New System.Drawing.Size(1584, 141)
        Me.pnlTop.Controls.SetChildIndex(Me.OBJDELI_COMBO, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.objSTNO, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.objFILENO, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.objGCODE, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.objBUYER, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.OBJPSEL_CHK, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.objDATE, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.objCO, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.btnCond, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.btnSearch, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.objprccd, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.OBJWCHK, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.OBJNDATE_CHK, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.OBJDELI_STAN, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.OBJSHIP_WCHK, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.OBJWEEK_CHK, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.OBJWEEK_CHK_ALL, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.OBJWEEK_CHK_SUB, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.objORIGIN, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.OBJ_OH, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.Button2, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.objprccd1, 0)
        '
        'btnSearch
        '
        Me.btnSearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSearch.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnSearch.Location = New System.Drawing.Point(1493, 3)
        Me.btnSearch.Size = New System.Drawing.Size(88, 135)
        '
        'btnCond
        '
        Me.btnCond.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnCond.Location = New System.Drawing.Point(3, 3)
        Me.btnCond.Size = New System.Drawing.Size(95, 135)
        '
        'grpCond
        '
        Me.grpCond.Controls.Add(Me.OBJSALESDIVISION)
        Me.grpCond.Controls.Add(Me.objPERSON_CHK)
        Me.grpCond.Controls.Add(Me.objPERSON)
        Me.grpCond.Controls.Add(Me.objTEAM)
        Me.grpCond.Controls.Add(Me.objPOTCD)
        Me.grpCond.Controls.Add(Me.objAREA)
        Me.grpCond.Controls.Add(Me.Button1)
        Me.grpCond.Controls.Add(Me.objJSEL)
        Me.grpCond.Controls.Add(Me.OBJPROD_PERSON)
        Me.grpCond.Location = New System.Drawing.Point(98, 172)
        Me.grpCond.Size = New System.Drawing.Size(310, 208)
        '
        'pnlMain
        '
        Me.pnlMain.Controls.Add(Me.vS1)
        Me.pnlMain.Controls.Add(Me.PanelP11)
        Me.pnlMain.Location = New System.Drawing.Point(0, 169)
        Me.pnlMain.Size = New System.Drawing.Size(1584, 397)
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
        Me.vS1.Size = New System.Drawing.Size(1584, 397)
        Me.vS1.TabIndex = 9
        InputMap1.Parent = InputMap2
        InputMap1.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.[Return], System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextColumn)
        InputMap1.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Left, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToPreviousColumn)
        InputMap1.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Right, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextColumn)
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToPreviousRow)
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextRow)
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Left, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToPreviousColumnVisual)
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Right, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextColumnVisual)
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToPreviousRow)
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToNextRow)
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Left, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToPreviousColumnVisual)
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Right, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToNextColumnVisual)
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToPreviousRow)
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToNextRow)
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Left, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToPreviousColumnVisual)
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Right, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToNextColumnVisual)
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)), FarPoint.Win.Spread.SpreadActions.ExtendToPreviousRow)
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)), FarPoint.Win.Spread.SpreadActions.ExtendToNextRow)
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Left, CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)), FarPoint.Win.Spread.SpreadActions.ExtendToPreviousColumnVisual)
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Right, CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)), FarPoint.Win.Spread.SpreadActions.ExtendToNextColumnVisual)
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Prior, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToPreviousPageOfRows)
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Next, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextPageOfRows)
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Prior, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToPreviousPageOfColumns)
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Next, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToNextPageOfColumns)
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Prior, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToPreviousPageOfRows)
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Next, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToNextPageOfRows)
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Prior, CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)), FarPoint.Win.Spread.SpreadActions.ExtendToPreviousPageOfColumns)
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Next, CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)), FarPoint.Win.Spread.SpreadActions.ExtendToNextPageOfColumns)
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Home, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToFirstColumn)
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.[End], System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToLastColumn)
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Home, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToFirstCell)
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.[End], System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToLastCell)
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Home, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToFirstColumn)
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.[End], System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToLastColumn)
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Home, CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)), FarPoint.Win.Spread.SpreadActions.ExtendToFirstCell)
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.[End], CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)), FarPoint.Win.Spread.SpreadActions.ExtendToLastCell)
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Space, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.SelectColumn)
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Space, CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)), FarPoint.Win.Spread.SpreadActions.SelectSheet)
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Escape, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.CancelEditing)
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.[Return], System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.StopEditing)
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Tab, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextColumnWrap)
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Tab, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.MoveToPreviousColumnWrap)
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.F2, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.ClearCell)
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.F3, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.DateTimeNow)
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.F4, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.ShowSubEditor)
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.Alt), FarPoint.Win.Spread.SpreadActions.ComboShowList)
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, System.Windows.Forms.Keys.Alt), FarPoint.Win.Spread.SpreadActions.ComboShowList)
        Me.vS1.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap1)
        '
        'vS1_Sheet1
        '
        Me.vS1_Sheet1.Reset()
        Me.vS1_Sheet1.SheetName = "Sheet1"
        '
        'objPERSON
        '
        Me.objPERSON.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.objPERSON.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.objPERSON.ButtonEnabled = True
        Me.objPERSON.ButtonTitle = "수주담당"
        Me.objPERSON.Location = New System.Drawing.Point(13, 125)
        Me.objPERSON.Margin = New System.Windows.Forms.Padding(1)
        Me.objPERSON.Name = "objPERSON"
        Me.objPERSON.Size = New System.Drawing.Size(287, 25)
        Me.objPERSON.TabIndex = 31
        Me.objPERSON.TextBoxConnection = Nothing
        Me.objPERSON.TextBoxSource = Nothing
        Me.objPERSON.TextBoxSQL = Nothing
        Me.objPERSON.TextForeColor = System.Drawing.Color.Empty
        '
        'objTEAM
        '
        Me.objTEAM.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.objTEAM.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.objTEAM.ButtonEnabled = True
        Me.objTEAM.ButtonTitle = "팀"
        Me.objTEAM.Location = New System.Drawing.Point(13, 70)
        Me.objTEAM.Margin = New System.Windows.Forms.Padding(1)
        Me.objTEAM.Name = "objTEAM"
        Me.objTEAM.Size = New System.Drawing.Size(287, 25)
        Me.objTEAM.TabIndex = 30
        Me.objTEAM.TextBoxConnection = Nothing
        Me.objTEAM.TextBoxSource = Nothing
        Me.objTEAM.TextBoxSQL = Nothing
        Me.objTEAM.TextForeColor = System.Drawing.Color.Empty
        '
        'objPOTCD
        '
        Me.objPOTCD.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.objPOTCD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.objPOTCD.ButtonEnabled = True
        Me.objPOTCD.ButtonTitle = "부서"
        Me.objPOTCD.Location = New System.Drawing.Point(13, 43)
        Me.objPOTCD.Margin = New System.Windows.Forms.Padding(1)
        Me.objPOTCD.Name = "objPOTCD"
        Me.objPOTCD.Size = New System.Drawing.Size(287, 25)
        Me.objPOTCD.TabIndex = 29
        Me.objPOTCD.TextBoxConnection = Nothing
        Me.objPOTCD.TextBoxSource = Nothing
        Me.objPOTCD.TextBoxSQL = Nothing
        Me.objPOTCD.TextForeColor = System.Drawing.Color.Empty
        '
        'objFILENO
        '
        Me.objFILENO.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.objFILENO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.objFILENO.ButtonEnabled = True
        Me.objFILENO.ButtonTitle = "ORDER #"
        Me.objFILENO.Location = New System.Drawing.Point(98, 55)
        Me.objFILENO.Margin = New System.Windows.Forms.Padding(1)
        Me.objFILENO.Name = "objFILENO"
        Me.objFILENO.Size = New System.Drawing.Size(344, 25)
        Me.objFILENO.TabIndex = 33
        Me.objFILENO.TextBoxConnection = Nothing
        Me.objFILENO.TextBoxSource = Nothing
        Me.objFILENO.TextBoxSQL = Nothing
        Me.objFILENO.TextForeColor = System.Drawing.Color.Empty
        '
        'Button1
        '
        Me.Button1.Enabled = False
        Me.Button1.Location = New System.Drawing.Point(13, 154)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(79, 20)
        Me.Button1.TabIndex = 60
        Me.Button1.Text = "작업기준"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'objJSEL
        '
        Me.objJSEL.FormattingEnabled = True
        Me.objJSEL.Location = New System.Drawing.Point(93, 154)
        Me.objJSEL.Name = "objJSEL"
        Me.objJSEL.Size = New System.Drawing.Size(208, 20)
        Me.objJSEL.TabIndex = 59
        '
        'objGCODE
        '
        Me.objGCODE.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.objGCODE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.objGCODE.ButtonEnabled = True
        Me.objGCODE.ButtonTitle = "Vendor"
        Me.objGCODE.Location = New System.Drawing.Point(445, 55)
        Me.objGCODE.Margin = New System.Windows.Forms.Padding(1)
        Me.objGCODE.Name = "objGCODE"
        Me.objGCODE.Size = New System.Drawing.Size(345, 25)
        Me.objGCODE.TabIndex = 29
        Me.objGCODE.TextBoxConnection = Nothing
        Me.objGCODE.TextBoxSource = Nothing
        Me.objGCODE.TextBoxSQL = Nothing
        Me.objGCODE.TextForeColor = System.Drawing.Color.Empty
        '
        'objBUYER
        '
        Me.objBUYER.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.objBUYER.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.objBUYER.ButtonEnabled = True
        Me.objBUYER.ButtonTitle = "Buyer"
        Me.objBUYER.Location = New System.Drawing.Point(98, 109)
        Me.objBUYER.Margin = New System.Windows.Forms.Padding(1)
        Me.objBUYER.Name = "objBUYER"
        Me.objBUYER.Size = New System.Drawing.Size(345, 25)
        Me.objBUYER.TabIndex = 62
        Me.objBUYER.TextBoxConnection = Nothing
        Me.objBUYER.TextBoxSource = Nothing
        Me.objBUYER.TextBoxSQL = Nothing
        Me.objBUYER.TextForeColor = System.Drawing.Color.Empty
        '
        'objSTNO
        '
        Me.objSTNO.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.objSTNO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.objSTNO.ButtonTitle = "S/#"
        Me.objSTNO.Location = New System.Drawing.Point(444, 55)
        Me.objSTNO.Margin = New System.Windows.Forms.Padding(1)
        Me.objSTNO.Name = "objSTNO"
        Me.objSTNO.Size = New System.Drawing.Size(564, 25)
        Me.objSTNO.TabIndex = 30
        Me.objSTNO.TextBoxConnection = Nothing
        Me.objSTNO.TextBoxSource = Nothing
        Me.objSTNO.TextBoxSQL = Nothing
        Me.objSTNO.TextForeColor = System.Drawing.Color.Empty
        Me.objSTNO.Visible = False
        '
        'objAREA
        '
        Me.objAREA.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.objAREA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.objAREA.ButtonEnabled = True
        Me.objAREA.ButtonTitle = "영업구분"
        Me.objAREA.Location = New System.Drawing.Point(13, 16)
        Me.objAREA.Margin = New System.Windows.Forms.Padding(1)
        Me.objAREA.Name = "objAREA"
        Me.objAREA.Size = New System.Drawing.Size(287, 25)
        Me.objAREA.TabIndex = 31
        Me.objAREA.TextBoxConnection = Nothing
        Me.objAREA.TextBoxSource = Nothing
        Me.objAREA.TextBoxSQL = Nothing
        Me.objAREA.TextForeColor = System.Drawing.Color.Empty
        '
        'objDATE
        '
        Me.objDATE.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.objDATE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.objDATE.ButtonEnabled = False
        Me.objDATE.ButtonTitle = "검색일자"
        Me.objDATE.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.objDATE.Location = New System.Drawing.Point(98, 4)
        Me.objDATE.Margin = New System.Windows.Forms.Padding(1)
        Me.objDATE.Name = "objDATE"
        Me.objDATE.SDATE = New Date(2006, 9, 15, 0, 0, 0, 0)
        Me.objDATE.Size = New System.Drawing.Size(182, 25)
        Me.objDATE.TabIndex = 69
        '
        'objCO
        '
        Me.objCO.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.objCO.ButtonTitle = "C/O"
        Me.objCO.CausesValidation = False
        Me.objCO.Data = ""
        Me.objCO.Location = New System.Drawing.Point(445, 109)
        Me.objCO.Margin = New System.Windows.Forms.Padding(1)
        Me.objCO.Name = "objCO"
        Me.objCO.Size = New System.Drawing.Size(257, 27)
        Me.objCO.TabIndex = 78
        '
        'objprccd
        '
        Me.objprccd.ButtonTitle = "공정구분"
        Me.objprccd.Data = "원사;제직;염색;플랫;포일;핫멜트;완성;전체"
        Me.objprccd.Location = New System.Drawing.Point(98, 82)
        Me.objprccd.Margin = New System.Windows.Forms.Padding(1)
        Me.objprccd.Name = "objprccd"
        Me.objprccd.SelectIndex = 1
        Me.objprccd.Size = New System.Drawing.Size(563, 25)
        Me.objprccd.TabIndex = 30
        '
        'OBJPSEL_CHK
        '
        Me.OBJPSEL_CHK.AllChecked = False
        Me.OBJPSEL_CHK.ButtonEnabled = False
        Me.OBJPSEL_CHK.ButtonTitle = "작업구분"
        Me.OBJPSEL_CHK.ColumnWidth = 80
        Me.OBJPSEL_CHK.Data = "본작업 정작지;샘플;본작업 가작지"
        Me.OBJPSEL_CHK.Location = New System.Drawing.Point(98, 31)
        Me.OBJPSEL_CHK.Margin = New System.Windows.Forms.Padding(1)
        Me.OBJPSEL_CHK.Name = "OBJPSEL_CHK"
        Me.OBJPSEL_CHK.Size = New System.Drawing.Size(604, 25)
        Me.OBJPSEL_CHK.TabIndex = 63
        '
        'OBJWCHK
        '
        Me.OBJWCHK.ButtonTitle = "VN_진행.완료"
        Me.OBJWCHK.Data = "진행;완료;전체"
        Me.OBJWCHK.Location = New System.Drawing.Point(704, 32)
        Me.OBJWCHK.Margin = New System.Windows.Forms.Padding(1)
        Me.OBJWCHK.Name = "OBJWCHK"
        Me.OBJWCHK.SelectIndex = 3
        Me.OBJWCHK.Size = New System.Drawing.Size(304, 25)
        Me.OBJWCHK.TabIndex = 79
        Me.OBJWCHK.Visible = False
        '
        'OBJNDATE_CHK
        '
        Me.OBJNDATE_CHK.AutoSize = True
        Me.OBJNDATE_CHK.Location = New System.Drawing.Point(284, 8)
        Me.OBJNDATE_CHK.Name = "OBJNDATE_CHK"
        Me.OBJNDATE_CHK.Size = New System.Drawing.Size(72, 16)
        Me.OBJNDATE_CHK.TabIndex = 106
        Me.OBJNDATE_CHK.Text = "납기조건"
        Me.OBJNDATE_CHK.UseVisualStyleBackColor = True
        '
        'OBJDELI_STAN
        '
        Me.OBJDELI_STAN.ButtonTitle = "납기기준"
        Me.OBJDELI_STAN.Data = "일별;주별;월별;전체"
        Me.OBJDELI_STAN.Location = New System.Drawing.Point(377, 4)
        Me.OBJDELI_STAN.Margin = New System.Windows.Forms.Padding(1)
        Me.OBJDELI_STAN.Name = "OBJDELI_STAN"
        Me.OBJDELI_STAN.SelectIndex = 3
        Me.OBJDELI_STAN.Size = New System.Drawing.Size(390, 26)
        Me.OBJDELI_STAN.TabIndex = 107
        Me.OBJDELI_STAN.Visible = False
        '
        'OBJDELI_COMBO
        '
        Me.OBJDELI_COMBO.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.OBJDELI_COMBO.ButtonTitle = "주별"
        Me.OBJDELI_COMBO.CausesValidation = False
        Me.OBJDELI_COMBO.Data = ""
        Me.OBJDELI_COMBO.Location = New System.Drawing.Point(691, 4)
        Me.OBJDELI_COMBO.Margin = New System.Windows.Forms.Padding(1)
        Me.OBJDELI_COMBO.Name = "OBJDELI_COMBO"
        Me.OBJDELI_COMBO.Size = New System.Drawing.Size(317, 26)
        Me.OBJDELI_COMBO.TabIndex = 108
        Me.OBJDELI_COMBO.Visible = False
        '
        'OBJSHIP_WCHK
        '
        Me.OBJSHIP_WCHK.ButtonTitle = "선적상태"
        Me.OBJSHIP_WCHK.Data = "진행;완료;전체"
        Me.OBJSHIP_WCHK.Location = New System.Drawing.Point(704, 32)
        Me.OBJSHIP_WCHK.Margin = New System.Windows.Forms.Padding(1)
        Me.OBJSHIP_WCHK.Name = "OBJSHIP_WCHK"
        Me.OBJSHIP_WCHK.SelectIndex = 3
        Me.OBJSHIP_WCHK.Size = New System.Drawing.Size(304, 25)
        Me.OBJSHIP_WCHK.TabIndex = 109
        '
        'OBJPROD_PERSON
        '
        Me.OBJPROD_PERSON.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.OBJPROD_PERSON.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.OBJPROD_PERSON.ButtonEnabled = True
        Me.OBJPROD_PERSON.ButtonTitle = "생산담당"
        Me.OBJPROD_PERSON.Location = New System.Drawing.Point(13, 97)
        Me.OBJPROD_PERSON.Margin = New System.Windows.Forms.Padding(1)
        Me.OBJPROD_PERSON.Name = "OBJPROD_PERSON"
        Me.OBJPROD_PERSON.Size = New System.Drawing.Size(287, 25)
        Me.OBJPROD_PERSON.TabIndex = 61
        Me.OBJPROD_PERSON.TextBoxConnection = Nothing
        Me.OBJPROD_PERSON.TextBoxSource = Nothing
        Me.OBJPROD_PERSON.TextBoxSQL = Nothing
        Me.OBJPROD_PERSON.TextForeColor = System.Drawing.Color.Empty
        '
        'objPERSON_CHK
        '
        Me.objPERSON_CHK.ButtonTitle = "담당 선택"
        Me.objPERSON_CHK.Data = "생산담당; 영업담당"
        Me.objPERSON_CHK.Location = New System.Drawing.Point(13, 178)
        Me.objPERSON_CHK.Margin = New System.Windows.Forms.Padding(1)
        Me.objPERSON_CHK.Name = "objPERSON_CHK"
        Me.objPERSON_CHK.SelectIndex = 1
        Me.objPERSON_CHK.Size = New System.Drawing.Size(288, 25)
        Me.objPERSON_CHK.TabIndex = 110
        Me.objPERSON_CHK.Visible = False
        '
        'OBJWEEK_CHK_SUB
        '
        Me.OBJWEEK_CHK_SUB.AutoSize = True
        Me.OBJWEEK_CHK_SUB.Location = New System.Drawing.Point(532, 11)
        Me.OBJWEEK_CHK_SUB.Name = "OBJWEEK_CHK_SUB"
        Me.OBJWEEK_CHK_SUB.Size = New System.Drawing.Size(60, 16)
        Me.OBJWEEK_CHK_SUB.TabIndex = 123
        Me.OBJWEEK_CHK_SUB.Text = "주차별"
        Me.OBJWEEK_CHK_SUB.UseVisualStyleBackColor = True
        Me.OBJWEEK_CHK_SUB.Visible = False
        '
        'OBJWEEK_CHK
        '
        Me.OBJWEEK_CHK.AutoSize = True
        Me.OBJWEEK_CHK.Enabled = False
        Me.OBJWEEK_CHK.Location = New System.Drawing.Point(377, 11)
        Me.OBJWEEK_CHK.Name = "OBJWEEK_CHK"
        Me.OBJWEEK_CHK.Size = New System.Drawing.Size(72, 16)
        Me.OBJWEEK_CHK.TabIndex = 122
        Me.OBJWEEK_CHK.Text = "주별조건"
        Me.OBJWEEK_CHK.UseVisualStyleBackColor = True
        Me.OBJWEEK_CHK.Visible = False
        '
        'OBJWEEK_CHK_ALL
        '
        Me.OBJWEEK_CHK_ALL.AutoSize = True
        Me.OBJWEEK_CHK_ALL.Checked = True
        Me.OBJWEEK_CHK_ALL.CheckState = System.Windows.Forms.CheckState.Checked
        Me.OBJWEEK_CHK_ALL.Enabled = False
        Me.OBJWEEK_CHK_ALL.Location = New System.Drawing.Point(455, 11)
        Me.OBJWEEK_CHK_ALL.Name = "OBJWEEK_CHK_ALL"
        Me.OBJWEEK_CHK_ALL.Size = New System.Drawing.Size(48, 16)
        Me.OBJWEEK_CHK_ALL.TabIndex = 124
        Me.OBJWEEK_CHK_ALL.Text = "전체"
        Me.OBJWEEK_CHK_ALL.UseVisualStyleBackColor = True
        Me.OBJWEEK_CHK_ALL.Visible = False
        '
        'objORIGIN
        '
        Me.objORIGIN.AllChecked = False
        Me.objORIGIN.ButtonEnabled = False
        Me.objORIGIN.ButtonTitle = "국내/해외"
        Me.objORIGIN.ColumnWidth = 80
        Me.objORIGIN.Data = "국내;해외"
        Me.objORIGIN.Location = New System.Drawing.Point(704, 109)
        Me.objORIGIN.Margin = New System.Windows.Forms.Padding(1)
        Me.objORIGIN.Name = "objORIGIN"
        Me.objORIGIN.Size = New System.Drawing.Size(304, 25)
        Me.objORIGIN.TabIndex = 87
        Me.objORIGIN.Visible = False
        '
        'Button2
        '
        Me.Button2.Enabled = False
        Me.Button2.Location = New System.Drawing.Point(706, 111)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(79, 20)
        Me.Button2.TabIndex = 129
        Me.Button2.Text = "사업부"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'OBJ_OH
        '
        Me.OBJ_OH.FormattingEnabled = True
        Me.OBJ_OH.Location = New System.Drawing.Point(786, 111)
        Me.OBJ_OH.Name = "OBJ_OH"
        Me.OBJ_OH.Size = New System.Drawing.Size(208, 20)
        Me.OBJ_OH.TabIndex = 128
        '
        'objprccd1
        '
        Me.objprccd1.ButtonTitle = "공정구분"
        Me.objprccd1.Data = "원사;제직;배색;염색;플랫;포일;핫멜트;셋팅;텐타;기모;덤블;컴팩;검사;선적"
        Me.objprccd1.Location = New System.Drawing.Point(98, 82)
        Me.objprccd1.Margin = New System.Windows.Forms.Padding(1)
        Me.objprccd1.Name = "objprccd1"
        Me.objprccd1.SelectIndex = 1
        Me.objprccd1.Size = New System.Drawing.Size(1289, 25)
        Me.objprccd1.TabIndex = 135
        '
        'OBJSALESDIVISION
        '
        Me.OBJSALESDIVISION.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.OBJSALESDIVISION.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.OBJSALESDIVISION.ButtonEnabled = True
        Me.OBJSALESDIVISION.ButtonTitle = "과"
        Me.OBJSALESDIVISION.Location = New System.Drawing.Point(13, 98)
        Me.OBJSALESDIVISION.Margin = New System.Windows.Forms.Padding(1)
        Me.OBJSALESDIVISION.Name = "OBJSALESDIVISION"
        Me.OBJSALESDIVISION.Size = New System.Drawing.Size(287, 25)
        Me.OBJSALESDIVISION.TabIndex = 111
        Me.OBJSALESDIVISION.TextBoxConnection = Nothing
        Me.OBJSALESDIVISION.TextBoxSource = Nothing
        Me.OBJSALESDIVISION.TextBoxSQL = Nothing
        Me.OBJSALESDIVISION.TextForeColor = System.Drawing.Color.Empty
        '
        'P_RPT_PROCESSING_LIST_N_REMAINDER_DELI_2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(1584, 566)
        Me.Name = "P_RPT_PROCESSING_LIST_N_REMAINDER_DELI_2"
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
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
