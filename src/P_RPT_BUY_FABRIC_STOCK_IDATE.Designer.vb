<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class P_RPT_BUY_FABRIC_STOCK_IDATE
    Inherits B_PFP1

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
        Me.objDATE = New Calvenex.TermSelect()
        Me.objWCHK = New Calvenex.RadioSelect()
        Me.objTEAM = New Calvenex.TextSelect()
        Me.objPOTCD = New Calvenex.TextSelect()
        Me.objPERSON = New Calvenex.TextSelect()
        Me.objPSEL = New Calvenex.CheckSelect()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.objJSEL = New System.Windows.Forms.ComboBox()
        Me.objSALESDIVISION = New Calvenex.TextSelect()
        Me.objSTYLE = New Calvenex.TextSelect()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.OBJ_OH = New System.Windows.Forms.ComboBox()
        Me.objPRCCD = New Calvenex.RadioSelect()
        Dim InputMap1 As FarPoint.Win.Spread.InputMap = New FarPoint.Win.Spread.InputMap()
        Dim InputMap2 As FarPoint.Win.Spread.InputMap = New FarPoint.Win.Spread.InputMap()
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
        Me.pnlTop.Controls.Add(Me.objPRCCD)
        Me.pnlTop.Controls.Add(Me.OBJ_OH)
        Me.pnlTop.Controls.Add(Me.Button2)
        Me.pnlTop.Controls.Add(Me.objSTYLE)
        Me.pnlTop.Controls.Add(Me.Button1)
        Me.pnlTop.Controls.Add(Me.objJSEL)
        Me.pnlTop.Controls.Add(Me.objPSEL)
        Me.pnlTop.Controls.Add(Me.objWCHK)
        Me.pnlTop.Controls.Add(Me.objDATE)
        Me.pnlTop.Size = New System.Drawing.Size(1784, 88)
        Me.pnlTop.Controls.SetChildIndex(Me.objDATE, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.objWCHK, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.objPSEL, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.objJSEL, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.Button1, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.objSTYLE, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.btnCond, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.btnSearch, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.Button2, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.OBJ_OH, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.objPRCCD, 0)
        '
        'btnSearch
        '
        Me.btnSearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSearch.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnSearch.Location = New System.Drawing.Point(1693, 4)
        Me.btnSearch.Size = New System.Drawing.Size(88, 80)
        Me.btnSearch.TabIndex = 8
        '
        'btnCond
        '
        Me.btnCond.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnCond.Location = New System.Drawing.Point(3, 4)
        Me.btnCond.Size = New System.Drawing.Size(95, 80)
        '
        'grpCond
        '
        Me.grpCond.Controls.Add(Me.objSALESDIVISION)
        Me.grpCond.Controls.Add(Me.objPERSON)
        Me.grpCond.Controls.Add(Me.objTEAM)
        Me.grpCond.Controls.Add(Me.objPOTCD)
        Me.grpCond.Location = New System.Drawing.Point(98, 116)
        Me.grpCond.Size = New System.Drawing.Size(312, 134)
        '
        'pnlMain
        '
        Me.pnlMain.Controls.Add(Me.vS1)
        Me.pnlMain.Controls.Add(Me.PanelP11)
        Me.pnlMain.Location = New System.Drawing.Point(0, 116)
        Me.pnlMain.Size = New System.Drawing.Size(1784, 450)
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
        Me.vS1.Size = New System.Drawing.Size(1784, 450)
        Me.vS1.TabIndex = 9
        InputMap1.Parent = InputMap2
        InputMap1.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Enter, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextColumn)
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
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ExtendToPreviousRow)
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ExtendToNextRow)
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Left, System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ExtendToPreviousColumnVisual)
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Right, System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ExtendToNextColumnVisual)
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.PageUp, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToPreviousPageOfRows)
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.PageDown, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextPageOfRows)
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.PageUp, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToPreviousPageOfColumns)
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.PageDown, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToNextPageOfColumns)
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.PageUp, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToPreviousPageOfRows)
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.PageDown, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToNextPageOfRows)
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.PageUp, System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ExtendToPreviousPageOfColumns)
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.PageDown, System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ExtendToNextPageOfColumns)
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Home, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToFirstColumn)
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.End, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToLastColumn)
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Home, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToFirstCell)
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.End, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToLastCell)
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Home, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToFirstColumn)
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.End, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToLastColumn)
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Home, System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ExtendToFirstCell)
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.End, System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ExtendToLastCell)
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Space, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.SelectColumn)
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Space, System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.SelectSheet)
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Escape, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.CancelEditing)
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Enter, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.StopEditing)
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Tab, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextColumnWrap)
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Tab, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.MoveToPreviousColumnWrap)
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.F2, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.ClearCell)
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.F3, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.DateTimeNow)
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.F4, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.ShowSubEditor)
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.Alt), FarPoint.Win.Spread.SpreadActions.ComboShowList)
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, System.Windows.Forms.Keys.Alt), FarPoint.Win.Spread.SpreadActions.ComboShowList)
        Me.vS1.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap1)
        '
        'vS1_Sheet1
        '
        Me.vS1_Sheet1.Reset()
        Me.vS1_Sheet1.SheetName = "Sheet1"
        '
        'objDATE
        '
        Me.objDATE.ButtonEnabled = False
        Me.objDATE.ButtonTitle = "검색일자"
        Me.objDATE.EDATE = New Date(2006, 9, 15, 0, 0, 0, 0)
        Me.objDATE.Location = New System.Drawing.Point(102, 4)
        Me.objDATE.Margin = New System.Windows.Forms.Padding(1)
        Me.objDATE.Name = "objDATE"
        Me.objDATE.SDATE = New Date(2006, 9, 15, 0, 0, 0, 0)
        Me.objDATE.Size = New System.Drawing.Size(179, 25)
        Me.objDATE.TabIndex = 1
        '
        'objWCHK
        '
        Me.objWCHK.ButtonTitle = "구분"
        Me.objWCHK.Data = "진행;완료;전체"
        Me.objWCHK.Location = New System.Drawing.Point(498, 4)
        Me.objWCHK.Margin = New System.Windows.Forms.Padding(1)
        Me.objWCHK.Name = "objWCHK"
        Me.objWCHK.SelectIndex = 3
        Me.objWCHK.Size = New System.Drawing.Size(334, 25)
        Me.objWCHK.TabIndex = 2
        '
        'objTEAM
        '
        Me.objTEAM.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.objTEAM.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.objTEAM.ButtonEnabled = True
        Me.objTEAM.ButtonTitle = "팀"
        Me.objTEAM.Location = New System.Drawing.Point(13, 42)
        Me.objTEAM.Margin = New System.Windows.Forms.Padding(1)
        Me.objTEAM.Name = "objTEAM"
        Me.objTEAM.Size = New System.Drawing.Size(287, 25)
        Me.objTEAM.TabIndex = 2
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
        Me.objPOTCD.Location = New System.Drawing.Point(13, 15)
        Me.objPOTCD.Margin = New System.Windows.Forms.Padding(1)
        Me.objPOTCD.Name = "objPOTCD"
        Me.objPOTCD.Size = New System.Drawing.Size(287, 25)
        Me.objPOTCD.TabIndex = 1
        Me.objPOTCD.TextBoxConnection = Nothing
        Me.objPOTCD.TextBoxSource = Nothing
        Me.objPOTCD.TextBoxSQL = Nothing
        Me.objPOTCD.TextForeColor = System.Drawing.Color.Empty
        '
        'objPERSON
        '
        Me.objPERSON.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.objPERSON.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.objPERSON.ButtonTitle = "담당자"
        Me.objPERSON.Location = New System.Drawing.Point(13, 97)
        Me.objPERSON.Margin = New System.Windows.Forms.Padding(1)
        Me.objPERSON.Name = "objPERSON"
        Me.objPERSON.Size = New System.Drawing.Size(287, 25)
        Me.objPERSON.TabIndex = 4
        Me.objPERSON.TextBoxConnection = Nothing
        Me.objPERSON.TextBoxSource = Nothing
        Me.objPERSON.TextBoxSQL = Nothing
        Me.objPERSON.TextForeColor = System.Drawing.Color.Empty
        '
        'objPSEL
        '
        Me.objPSEL.AllChecked = False
        Me.objPSEL.ButtonEnabled = False
        Me.objPSEL.ButtonTitle = "작업구분"
        Me.objPSEL.ColumnWidth = 80
        Me.objPSEL.Data = "본작업;샘플"
        Me.objPSEL.Location = New System.Drawing.Point(102, 30)
        Me.objPSEL.Margin = New System.Windows.Forms.Padding(1)
        Me.objPSEL.Name = "objPSEL"
        Me.objPSEL.Size = New System.Drawing.Size(394, 25)
        Me.objPSEL.TabIndex = 4
        '
        'Button1
        '
        Me.Button1.Enabled = False
        Me.Button1.Location = New System.Drawing.Point(498, 30)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(79, 25)
        Me.Button1.TabIndex = 90
        Me.Button1.Text = "작업기준"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'objJSEL
        '
        Me.objJSEL.FormattingEnabled = True
        Me.objJSEL.Location = New System.Drawing.Point(578, 32)
        Me.objJSEL.Name = "objJSEL"
        Me.objJSEL.Size = New System.Drawing.Size(252, 23)
        Me.objJSEL.TabIndex = 5
        '
        'objSALESDIVISION
        '
        Me.objSALESDIVISION.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.objSALESDIVISION.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.objSALESDIVISION.ButtonEnabled = True
        Me.objSALESDIVISION.ButtonTitle = "과"
        Me.objSALESDIVISION.Location = New System.Drawing.Point(13, 69)
        Me.objSALESDIVISION.Margin = New System.Windows.Forms.Padding(1)
        Me.objSALESDIVISION.Name = "objSALESDIVISION"
        Me.objSALESDIVISION.Size = New System.Drawing.Size(287, 26)
        Me.objSALESDIVISION.TabIndex = 3
        Me.objSALESDIVISION.TextBoxConnection = Nothing
        Me.objSALESDIVISION.TextBoxSource = Nothing
        Me.objSALESDIVISION.TextBoxSQL = Nothing
        Me.objSALESDIVISION.TextForeColor = System.Drawing.Color.Empty
        Me.objSALESDIVISION.TextMaxLength = 50
        '
        'objSTYLE
        '
        Me.objSTYLE.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.objSTYLE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.objSTYLE.ButtonEnabled = True
        Me.objSTYLE.ButtonTitle = "S/#"
        Me.objSTYLE.Location = New System.Drawing.Point(498, 59)
        Me.objSTYLE.Margin = New System.Windows.Forms.Padding(1)
        Me.objSTYLE.Name = "objSTYLE"
        Me.objSTYLE.Size = New System.Drawing.Size(334, 25)
        Me.objSTYLE.TabIndex = 7
        Me.objSTYLE.TextBoxConnection = Nothing
        Me.objSTYLE.TextBoxSource = Nothing
        Me.objSTYLE.TextBoxSQL = Nothing
        Me.objSTYLE.TextForeColor = System.Drawing.Color.Empty
        '
        'Button2
        '
        Me.Button2.Enabled = False
        Me.Button2.Location = New System.Drawing.Point(103, 60)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(79, 23)
        Me.Button2.TabIndex = 134
        Me.Button2.Text = "사업부"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'OBJ_OH
        '
        Me.OBJ_OH.FormattingEnabled = True
        Me.OBJ_OH.Location = New System.Drawing.Point(182, 61)
        Me.OBJ_OH.Name = "OBJ_OH"
        Me.OBJ_OH.Size = New System.Drawing.Size(314, 23)
        Me.OBJ_OH.TabIndex = 6
        '
        'objPRCCD
        '
        Me.objPRCCD.ButtonTitle = "공정"
        Me.objPRCCD.Data = "염색;날염;전체"
        Me.objPRCCD.Location = New System.Drawing.Point(834, 4)
        Me.objPRCCD.Margin = New System.Windows.Forms.Padding(1)
        Me.objPRCCD.Name = "objPRCCD"
        Me.objPRCCD.SelectIndex = 3
        Me.objPRCCD.Size = New System.Drawing.Size(334, 25)
        Me.objPRCCD.TabIndex = 3
        Me.objPRCCD.Visible = False
        '
        'P_RPT_BUY_FABRIC_STOCK_IDATE
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(120.0!, 120.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(1784, 566)
        Me.Name = "P_RPT_BUY_FABRIC_STOCK_IDATE"
        Me.Text = ""
        Me.Controls.SetChildIndex(Me.pnlTop, 0)
        Me.Controls.SetChildIndex(Me.pnlMain, 0)
        Me.Controls.SetChildIndex(Me.grpCond, 0)
        Me.pnlTop.ResumeLayout(False)
        Me.grpCond.ResumeLayout(False)
        Me.pnlMain.ResumeLayout(False)
        Me.PanelP11.ResumeLayout(False)
        CType(Me.vS1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.vS1_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents vS2 As SpreadP1
    Friend WithEvents PanelP11 As PanelP1
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents vS1 As SpreadP1
    Friend WithEvents vS1_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents objDATE As TermSelect
    Friend WithEvents objWCHK As RadioSelect
    Friend WithEvents objTEAM As TextSelect
    Friend WithEvents objPOTCD As TextSelect
    Friend WithEvents objPERSON As TextSelect
    Friend WithEvents objPSEL As CheckSelect
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents objJSEL As System.Windows.Forms.ComboBox
    Friend WithEvents objSALESDIVISION As TextSelect
    Friend WithEvents objSTYLE As TextSelect
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents OBJ_OH As System.Windows.Forms.ComboBox
    Friend WithEvents objPRCCD As RadioSelect
End Class
