<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class P_RPT_BUY_YARN_STOCK_IDATE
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
        Me.objDATE = New Calvenex.TermSelect()
        Me.objWCHK = New Calvenex.RadioSelect()
        Me.objTEAM = New Calvenex.TextSelect()
        Me.objPOTCD = New Calvenex.TextSelect()
        Me.objSTNO = New Calvenex.TextSelect()
        Me.objFILENO = New Calvenex.TextSelect()
        Me.objPERSON = New Calvenex.TextSelect()
        Me.objAREA = New Calvenex.TextSelect()
        Me.objPSEL = New Calvenex.CheckSelect()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.objJSEL = New System.Windows.Forms.ComboBox()
        Me.objOrdChk = New Calvenex.RadioSelect()
        Me.objSGCODE = New Calvenex.MultiSelect()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.OBJ_OH = New System.Windows.Forms.ComboBox()
        Me.objCO = New Calvenex.ComboSelect()
        Me.objSALESDIVISION = New Calvenex.TextSelect()
        Me.objYCODE = New Calvenex.MultiSelect()
        Me.objSTORAGEGUBUN = New Calvenex.RadioSelect()
        Dim InputMap1 As FarPoint.Win.Spread.InputMap = New FarPoint.Win.Spread.InputMap()
        InputMap1.Parent = New FarPoint.Win.Spread.InputMap()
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
        Me.pnlTop.Controls.Add(Me.objSTORAGEGUBUN)
        Me.pnlTop.Controls.Add(Me.objYCODE)
        Me.pnlTop.Controls.Add(Me.objSGCODE)
        Me.pnlTop.Controls.Add(Me.Button1)
        Me.pnlTop.Controls.Add(Me.objCO)
        Me.pnlTop.Controls.Add(Me.objJSEL)
        Me.pnlTop.Controls.Add(Me.Button2)
        Me.pnlTop.Controls.Add(Me.OBJ_OH)
        Me.pnlTop.Controls.Add(Me.objOrdChk)
        Me.pnlTop.Controls.Add(Me.objPSEL)
        Me.pnlTop.Controls.Add(Me.objAREA)
        Me.pnlTop.Controls.Add(Me.objSTNO)
        Me.pnlTop.Controls.Add(Me.objFILENO)
        Me.pnlTop.Controls.Add(Me.objWCHK)
        Me.pnlTop.Controls.Add(Me.objDATE)
        Me.pnlTop.Size = New System.Drawing.Size(1784, 122)
        Me.pnlTop.Controls.SetChildIndex(Me.objDATE, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.objWCHK, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.objFILENO, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.objSTNO, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.objAREA, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.objPSEL, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.objOrdChk, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.OBJ_OH, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.Button2, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.objJSEL, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.objCO, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.btnCond, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.Button1, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.btnSearch, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.objSGCODE, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.objYCODE, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.objSTORAGEGUBUN, 0)
        '
        'btnSearch
        '
        Me.btnSearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSearch.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnSearch.Location = New System.Drawing.Point(1693, 4)
        Me.btnSearch.Size = New System.Drawing.Size(88, 114)
        Me.btnSearch.TabIndex = 14
        '
        'btnCond
        '
        Me.btnCond.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnCond.Location = New System.Drawing.Point(3, 4)
        Me.btnCond.Size = New System.Drawing.Size(95, 114)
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
        Me.pnlMain.Location = New System.Drawing.Point(0, 150)
        Me.pnlMain.Size = New System.Drawing.Size(1784, 416)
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
        Me.vS1.Size = New System.Drawing.Size(1784, 416)
        Me.vS1.TabIndex = 9
        InputMap1.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Enter, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextColumn)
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
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift), System.Windows.Forms.Keys)), FarPoint.Win.Spread.SpreadActions.ExtendToPreviousRow)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift), System.Windows.Forms.Keys)), FarPoint.Win.Spread.SpreadActions.ExtendToNextRow)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Left, CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift), System.Windows.Forms.Keys)), FarPoint.Win.Spread.SpreadActions.ExtendToPreviousColumnVisual)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Right, CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift), System.Windows.Forms.Keys)), FarPoint.Win.Spread.SpreadActions.ExtendToNextColumnVisual)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.PageUp, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToPreviousPageOfRows)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.PageDown, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextPageOfRows)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.PageUp, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToPreviousPageOfColumns)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.PageDown, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToNextPageOfColumns)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.PageUp, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToPreviousPageOfRows)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.PageDown, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToNextPageOfRows)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.PageUp, CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)), FarPoint.Win.Spread.SpreadActions.ExtendToPreviousPageOfColumns)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.PageDown, CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)), FarPoint.Win.Spread.SpreadActions.ExtendToNextPageOfColumns)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Home, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToFirstColumn)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.[End], System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToLastColumn)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Home, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToFirstCell)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.[End], System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToLastCell)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Home, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToFirstColumn)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.[End], System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToLastColumn)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Home, CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)), FarPoint.Win.Spread.SpreadActions.ExtendToFirstCell)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.[End], CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)), FarPoint.Win.Spread.SpreadActions.ExtendToLastCell)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Space, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.SelectColumn)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Space, CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)), FarPoint.Win.Spread.SpreadActions.SelectSheet)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Escape, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.CancelEditing)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Enter, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.StopEditing)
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
        Me.objWCHK.Size = New System.Drawing.Size(277, 25)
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
        'objSTNO
        '
        Me.objSTNO.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.objSTNO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.objSTNO.ButtonTitle = "S/#"
        Me.objSTNO.Location = New System.Drawing.Point(782, 30)
        Me.objSTNO.Margin = New System.Windows.Forms.Padding(1)
        Me.objSTNO.Name = "objSTNO"
        Me.objSTNO.Size = New System.Drawing.Size(334, 25)
        Me.objSTNO.TabIndex = 7
        Me.objSTNO.TextBoxConnection = Nothing
        Me.objSTNO.TextBoxSource = Nothing
        Me.objSTNO.TextBoxSQL = Nothing
        Me.objSTNO.TextForeColor = System.Drawing.Color.Empty
        '
        'objFILENO
        '
        Me.objFILENO.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.objFILENO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.objFILENO.ButtonEnabled = True
        Me.objFILENO.ButtonTitle = "ORDER #"
        Me.objFILENO.Location = New System.Drawing.Point(782, 4)
        Me.objFILENO.Margin = New System.Windows.Forms.Padding(1)
        Me.objFILENO.Name = "objFILENO"
        Me.objFILENO.Size = New System.Drawing.Size(334, 25)
        Me.objFILENO.TabIndex = 3
        Me.objFILENO.TextBoxConnection = Nothing
        Me.objFILENO.TextBoxSource = Nothing
        Me.objFILENO.TextBoxSQL = Nothing
        Me.objFILENO.TextForeColor = System.Drawing.Color.Empty
        '
        'objPERSON
        '
        Me.objPERSON.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.objPERSON.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.objPERSON.ButtonEnabled = True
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
        'objAREA
        '
        Me.objAREA.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.objAREA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.objAREA.ButtonEnabled = True
        Me.objAREA.ButtonTitle = "영업구분"
        Me.objAREA.Location = New System.Drawing.Point(498, 30)
        Me.objAREA.Margin = New System.Windows.Forms.Padding(1)
        Me.objAREA.Name = "objAREA"
        Me.objAREA.Size = New System.Drawing.Size(277, 25)
        Me.objAREA.TabIndex = 6
        Me.objAREA.TextBoxConnection = Nothing
        Me.objAREA.TextBoxSource = Nothing
        Me.objAREA.TextBoxSQL = Nothing
        Me.objAREA.TextForeColor = System.Drawing.Color.Empty
        '
        'objPSEL
        '
        Me.objPSEL.AllChecked = False
        Me.objPSEL.ButtonEnabled = False
        Me.objPSEL.ButtonTitle = "작업구분"
        Me.objPSEL.ColumnWidth = 80
        Me.objPSEL.Data = "본작업 정작지;샘플;본작업 가작지"
        Me.objPSEL.Location = New System.Drawing.Point(102, 30)
        Me.objPSEL.Margin = New System.Windows.Forms.Padding(1)
        Me.objPSEL.Name = "objPSEL"
        Me.objPSEL.Size = New System.Drawing.Size(394, 25)
        Me.objPSEL.TabIndex = 5
        '
        'Button1
        '
        Me.Button1.Enabled = False
        Me.Button1.Location = New System.Drawing.Point(1125, 6)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(79, 20)
        Me.Button1.TabIndex = 90
        Me.Button1.Text = "작업기준"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'objJSEL
        '
        Me.objJSEL.FormattingEnabled = True
        Me.objJSEL.Location = New System.Drawing.Point(1207, 6)
        Me.objJSEL.Name = "objJSEL"
        Me.objJSEL.Size = New System.Drawing.Size(204, 23)
        Me.objJSEL.TabIndex = 4
        '
        'objOrdChk
        '
        Me.objOrdChk.ButtonTitle = "구분"
        Me.objOrdChk.Data = "Position;Special;전체"
        Me.objOrdChk.Location = New System.Drawing.Point(102, 60)
        Me.objOrdChk.Margin = New System.Windows.Forms.Padding(1)
        Me.objOrdChk.Name = "objOrdChk"
        Me.objOrdChk.SelectIndex = 3
        Me.objOrdChk.Size = New System.Drawing.Size(394, 25)
        Me.objOrdChk.TabIndex = 9
        '
        'objSGCODE
        '
        Me.objSGCODE.ButtonTitle = "방직처"
        Me.objSGCODE.CheckBoxEnabled = True
        Me.objSGCODE.CheckBoxTitle = "전체"
        Me.objSGCODE.Location = New System.Drawing.Point(1125, 30)
        Me.objSGCODE.Margin = New System.Windows.Forms.Padding(1)
        Me.objSGCODE.Name = "objSGCODE"
        Me.objSGCODE.SelectTitle = "다중"
        Me.objSGCODE.Size = New System.Drawing.Size(286, 25)
        Me.objSGCODE.TabIndex = 8
        '
        'Button2
        '
        Me.Button2.Enabled = False
        Me.Button2.Location = New System.Drawing.Point(500, 62)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(74, 20)
        Me.Button2.TabIndex = 129
        Me.Button2.Text = "사업부"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'OBJ_OH
        '
        Me.OBJ_OH.FormattingEnabled = True
        Me.OBJ_OH.Location = New System.Drawing.Point(580, 62)
        Me.OBJ_OH.Name = "OBJ_OH"
        Me.OBJ_OH.Size = New System.Drawing.Size(195, 23)
        Me.OBJ_OH.TabIndex = 10
        '
        'objCO
        '
        Me.objCO.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.objCO.ButtonTitle = "C/O"
        Me.objCO.CausesValidation = False
        Me.objCO.Data = ""
        Me.objCO.Location = New System.Drawing.Point(782, 57)
        Me.objCO.Margin = New System.Windows.Forms.Padding(1)
        Me.objCO.Name = "objCO"
        Me.objCO.Size = New System.Drawing.Size(334, 27)
        Me.objCO.TabIndex = 11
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
        'objYCODE
        '
        Me.objYCODE.ButtonTitle = "원사"
        Me.objYCODE.CheckBoxEnabled = True
        Me.objYCODE.CheckBoxTitle = "전체"
        Me.objYCODE.Location = New System.Drawing.Point(1125, 57)
        Me.objYCODE.Margin = New System.Windows.Forms.Padding(1)
        Me.objYCODE.Name = "objYCODE"
        Me.objYCODE.SelectTitle = "다중"
        Me.objYCODE.Size = New System.Drawing.Size(286, 26)
        Me.objYCODE.TabIndex = 12
        Me.objYCODE.Visible = False
        '
        'objSTORAGEGUBUN
        '
        Me.objSTORAGEGUBUN.ButtonTitle = "원사구분"
        Me.objSTORAGEGUBUN.Data = "구매원사;선염원사;전체"
        Me.objSTORAGEGUBUN.Location = New System.Drawing.Point(102, 89)
        Me.objSTORAGEGUBUN.Margin = New System.Windows.Forms.Padding(1)
        Me.objSTORAGEGUBUN.Name = "objSTORAGEGUBUN"
        Me.objSTORAGEGUBUN.SelectIndex = 3
        Me.objSTORAGEGUBUN.Size = New System.Drawing.Size(252, 25)
        Me.objSTORAGEGUBUN.TabIndex = 13
        '
        'P_RPT_BUY_YARN_STOCK_IDATE
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(120.0!, 120.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(1784, 566)
        Me.Name = "P_RPT_BUY_YARN_STOCK_IDATE"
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
    Friend WithEvents vS2 As Calvenex.SpreadP1
    Friend WithEvents PanelP11 As Calvenex.PanelP1
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents vS1 As Calvenex.SpreadP1
    Friend WithEvents vS1_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents objDATE As Calvenex.TermSelect
    Friend WithEvents objWCHK As Calvenex.RadioSelect
    Friend WithEvents objSTNO As Calvenex.TextSelect
    Friend WithEvents objFILENO As Calvenex.TextSelect
    Friend WithEvents objTEAM As Calvenex.TextSelect
    Friend WithEvents objPOTCD As Calvenex.TextSelect
    Friend WithEvents objPERSON As Calvenex.TextSelect
    Friend WithEvents objAREA As Calvenex.TextSelect
    Friend WithEvents objPSEL As Calvenex.CheckSelect
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents objJSEL As System.Windows.Forms.ComboBox
    Friend WithEvents objOrdChk As Calvenex.RadioSelect
    Friend WithEvents objSGCODE As Calvenex.MultiSelect
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents OBJ_OH As System.Windows.Forms.ComboBox
    Friend WithEvents objCO As Calvenex.ComboSelect
    Friend WithEvents objSALESDIVISION As Calvenex.TextSelect
    Friend WithEvents objYCODE As Calvenex.MultiSelect
    Friend WithEvents objSTORAGEGUBUN As Calvenex.RadioSelect
End Class
