<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class P_RPT_BUY_YARN_STOCK_INFORMATION
    Inherits Calvenex.B_PFP1

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.PanelP11 = New Calvenex.PanelP1()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.vS1 = New Calvenex.SpreadP1()
        Me.vS1_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.objDATE = New Calvenex.TermSelect()
        Me.objWCHK = New Calvenex.RadioSelect()
        Me.objPRCCD_EX = New Calvenex.TextSelect()
        Me.objTEAM = New Calvenex.TextSelect()
        Me.objPOTCD = New Calvenex.TextSelect()
        Me.objSTNO = New Calvenex.TextSelect()
        Me.objFILENO = New Calvenex.TextSelect()
        Me.objPERSON = New Calvenex.TextSelect()
        Me.objAREA = New Calvenex.TextSelect()
        Me.objPSEL = New Calvenex.CheckSelect()
        Me.objSCHK = New Calvenex.ComboSelect()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.objJSEL = New System.Windows.Forms.ComboBox()
        Me.objOrdChk = New Calvenex.RadioSelect()
        Me.objSGCODE = New Calvenex.MultiSelect()
        Me.objPRCCD = New Calvenex.MultiSelect()
        Me.objOutbound_Sel = New Calvenex.RadioSelect()
        Me.objOccur = New Calvenex.RadioSelect()
        Me.objWDCD = New Calvenex.TextSelect()
        Me.objBUYER_MULTI = New Calvenex.MultiSelect()
        Me.cboYSNAME = New System.Windows.Forms.ComboBox()
        Me.txtYSNAME = New Calvenex.NoneSelect()
        Me.objAPPCD_CHK = New Calvenex.ComboSelect()
        Me.objBSEL_INCLUDE = New Calvenex.RadioSelect()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.OBJ_OH = New System.Windows.Forms.ComboBox()
        Me.objCO = New Calvenex.ComboSelect()
        Me.objORIGIN = New Calvenex.CheckSelect()
        Dim InputMap3 As FarPoint.Win.Spread.InputMap = New FarPoint.Win.Spread.InputMap()
        InputMap3.Parent = New FarPoint.Win.Spread.InputMap()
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
        Me.pnlTop.Controls.Add(Me.objORIGIN)
        Me.pnlTop.Controls.Add(Me.objCO)
        Me.pnlTop.Controls.Add(Me.Button2)
        Me.pnlTop.Controls.Add(Me.OBJ_OH)
        Me.pnlTop.Controls.Add(Me.objBSEL_INCLUDE)
        Me.pnlTop.Controls.Add(Me.objAPPCD_CHK)
        Me.pnlTop.Controls.Add(Me.cboYSNAME)
        Me.pnlTop.Controls.Add(Me.txtYSNAME)
        Me.pnlTop.Controls.Add(Me.objOccur)
        Me.pnlTop.Controls.Add(Me.objOutbound_Sel)
        Me.pnlTop.Controls.Add(Me.objOrdChk)
        Me.pnlTop.Controls.Add(Me.objSCHK)
        Me.pnlTop.Controls.Add(Me.objPSEL)
        Me.pnlTop.Controls.Add(Me.objAREA)
        Me.pnlTop.Controls.Add(Me.objSTNO)
        Me.pnlTop.Controls.Add(Me.objFILENO)
        Me.pnlTop.Controls.Add(Me.objWCHK)
        Me.pnlTop.Controls.Add(Me.objDATE)
        Me.pnlTop.Size = New System.Drawing.Size(1784, 88)
        Me.pnlTop.Controls.SetChildIndex(Me.objDATE, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.objWCHK, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.objFILENO, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.objSTNO, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.objAREA, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.objPSEL, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.objSCHK, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.objOrdChk, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.objOutbound_Sel, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.objOccur, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.txtYSNAME, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.cboYSNAME, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.objAPPCD_CHK, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.objBSEL_INCLUDE, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.OBJ_OH, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.Button2, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.objCO, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.btnCond, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.btnSearch, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.objORIGIN, 0)
        '
        'btnSearch
        '
        Me.btnSearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSearch.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnSearch.Location = New System.Drawing.Point(1693, 3)
        Me.btnSearch.Size = New System.Drawing.Size(88, 82)
        '
        'btnCond
        '
        Me.btnCond.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnCond.Location = New System.Drawing.Point(3, 3)
        Me.btnCond.Size = New System.Drawing.Size(95, 82)
        '
        'grpCond
        '
        Me.grpCond.Controls.Add(Me.objBUYER_MULTI)
        Me.grpCond.Controls.Add(Me.objWDCD)
        Me.grpCond.Controls.Add(Me.objPRCCD)
        Me.grpCond.Controls.Add(Me.objSGCODE)
        Me.grpCond.Controls.Add(Me.Button1)
        Me.grpCond.Controls.Add(Me.objPERSON)
        Me.grpCond.Controls.Add(Me.objJSEL)
        Me.grpCond.Controls.Add(Me.objTEAM)
        Me.grpCond.Controls.Add(Me.objPOTCD)
        Me.grpCond.Controls.Add(Me.objPRCCD_EX)
        Me.grpCond.Location = New System.Drawing.Point(98, 116)
        Me.grpCond.Size = New System.Drawing.Size(312, 192)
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
        InputMap3.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Return, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextColumn)
        InputMap3.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Left, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToPreviousColumn)
        InputMap3.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Right, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextColumn)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToPreviousRow)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextRow)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Left, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToPreviousColumnVisual)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Right, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextColumnVisual)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToPreviousRow)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToNextRow)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Left, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToPreviousColumnVisual)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Right, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToNextColumnVisual)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToPreviousRow)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToNextRow)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Left, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToPreviousColumnVisual)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Right, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToNextColumnVisual)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)), FarPoint.Win.Spread.SpreadActions.ExtendToPreviousRow)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)), FarPoint.Win.Spread.SpreadActions.ExtendToNextRow)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Left, CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)), FarPoint.Win.Spread.SpreadActions.ExtendToPreviousColumnVisual)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Right, CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)), FarPoint.Win.Spread.SpreadActions.ExtendToNextColumnVisual)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Prior, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToPreviousPageOfRows)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Next, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextPageOfRows)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Prior, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToPreviousPageOfColumns)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Next, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToNextPageOfColumns)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Prior, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToPreviousPageOfRows)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Next, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToNextPageOfRows)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Prior, CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)), FarPoint.Win.Spread.SpreadActions.ExtendToPreviousPageOfColumns)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Next, CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)), FarPoint.Win.Spread.SpreadActions.ExtendToNextPageOfColumns)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Home, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToFirstColumn)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.End, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToLastColumn)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Home, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToFirstCell)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.End, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToLastCell)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Home, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToFirstColumn)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.End, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToLastColumn)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Home, CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)), FarPoint.Win.Spread.SpreadActions.ExtendToFirstCell)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.End, CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)), FarPoint.Win.Spread.SpreadActions.ExtendToLastCell)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Space, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.SelectColumn)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Space, CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)), FarPoint.Win.Spread.SpreadActions.SelectSheet)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Escape, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.CancelEditing)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Return, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.StopEditing)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Tab, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextColumnWrap)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Tab, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.MoveToPreviousColumnWrap)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.F2, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.ClearCell)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.F3, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.DateTimeNow)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.F4, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.ShowSubEditor)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.Alt), FarPoint.Win.Spread.SpreadActions.ComboShowList)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, System.Windows.Forms.Keys.Alt), FarPoint.Win.Spread.SpreadActions.ComboShowList)
        Me.vS1.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap3)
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
        Me.objDATE.Size = New System.Drawing.Size(180, 25)
        Me.objDATE.TabIndex = 12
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
        Me.objWCHK.TabIndex = 21
        '
        'objPRCCD_EX
        '
        Me.objPRCCD_EX.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.objPRCCD_EX.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.objPRCCD_EX.ButtonEnabled = True
        Me.objPRCCD_EX.ButtonTitle = "공정"
        Me.objPRCCD_EX.Location = New System.Drawing.Point(25, 132)
        Me.objPRCCD_EX.Margin = New System.Windows.Forms.Padding(1)
        Me.objPRCCD_EX.Name = "objPRCCD_EX"
        Me.objPRCCD_EX.Size = New System.Drawing.Size(287, 25)
        Me.objPRCCD_EX.TabIndex = 22
        Me.objPRCCD_EX.TextBoxConnection = Nothing
        Me.objPRCCD_EX.TextBoxSource = Nothing
        Me.objPRCCD_EX.TextBoxSQL = Nothing
        Me.objPRCCD_EX.TextForeColor = System.Drawing.Color.Empty
        Me.objPRCCD_EX.Visible = False
        '
        'objTEAM
        '
        Me.objTEAM.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.objTEAM.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.objTEAM.ButtonEnabled = True
        Me.objTEAM.ButtonTitle = "팀"
        Me.objTEAM.Location = New System.Drawing.Point(13, 45)
        Me.objTEAM.Margin = New System.Windows.Forms.Padding(1)
        Me.objTEAM.Name = "objTEAM"
        Me.objTEAM.Size = New System.Drawing.Size(287, 25)
        Me.objTEAM.TabIndex = 26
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
        Me.objPOTCD.TabIndex = 25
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
        Me.objSTNO.TabIndex = 25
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
        Me.objFILENO.TabIndex = 24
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
        Me.objPERSON.Location = New System.Drawing.Point(13, 75)
        Me.objPERSON.Margin = New System.Windows.Forms.Padding(1)
        Me.objPERSON.Name = "objPERSON"
        Me.objPERSON.Size = New System.Drawing.Size(287, 25)
        Me.objPERSON.TabIndex = 27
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
        Me.objAREA.TabIndex = 26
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
        Me.objPSEL.TabIndex = 27
        '
        'objSCHK
        '
        Me.objSCHK.ButtonTitle = "총괄구분"
        Me.objSCHK.Data = ""
        Me.objSCHK.Location = New System.Drawing.Point(1118, 60)
        Me.objSCHK.Margin = New System.Windows.Forms.Padding(1)
        Me.objSCHK.Name = "objSCHK"
        Me.objSCHK.Size = New System.Drawing.Size(394, 25)
        Me.objSCHK.TabIndex = 85
        Me.objSCHK.Visible = False
        '
        'Button1
        '
        Me.Button1.Enabled = False
        Me.Button1.Location = New System.Drawing.Point(13, 104)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(79, 20)
        Me.Button1.TabIndex = 90
        Me.Button1.Text = "작업기준"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'objJSEL
        '
        Me.objJSEL.FormattingEnabled = True
        Me.objJSEL.Location = New System.Drawing.Point(95, 104)
        Me.objJSEL.Name = "objJSEL"
        Me.objJSEL.Size = New System.Drawing.Size(204, 20)
        Me.objJSEL.TabIndex = 89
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
        Me.objOrdChk.TabIndex = 91
        '
        'objSGCODE
        '
        Me.objSGCODE.ButtonTitle = "외주처"
        Me.objSGCODE.CheckBoxEnabled = True
        Me.objSGCODE.CheckBoxTitle = "전체"
        Me.objSGCODE.Location = New System.Drawing.Point(25, 148)
        Me.objSGCODE.Margin = New System.Windows.Forms.Padding(1)
        Me.objSGCODE.Name = "objSGCODE"
        Me.objSGCODE.SelectTitle = "다중"
        Me.objSGCODE.Size = New System.Drawing.Size(287, 21)
        Me.objSGCODE.TabIndex = 56
        Me.objSGCODE.Visible = False
        '
        'objPRCCD
        '
        Me.objPRCCD.ButtonTitle = "공정"
        Me.objPRCCD.CheckBoxEnabled = True
        Me.objPRCCD.CheckBoxTitle = "전체"
        Me.objPRCCD.Location = New System.Drawing.Point(13, 171)
        Me.objPRCCD.Margin = New System.Windows.Forms.Padding(1)
        Me.objPRCCD.Name = "objPRCCD"
        Me.objPRCCD.SelectTitle = "다중"
        Me.objPRCCD.Size = New System.Drawing.Size(287, 25)
        Me.objPRCCD.TabIndex = 57
        Me.objPRCCD.Visible = False
        '
        'objOutbound_Sel
        '
        Me.objOutbound_Sel.ButtonTitle = "외주처기준"
        Me.objOutbound_Sel.Data = "출고처;구매처"
        Me.objOutbound_Sel.Location = New System.Drawing.Point(1118, 32)
        Me.objOutbound_Sel.Margin = New System.Windows.Forms.Padding(1)
        Me.objOutbound_Sel.Name = "objOutbound_Sel"
        Me.objOutbound_Sel.SelectIndex = 1
        Me.objOutbound_Sel.Size = New System.Drawing.Size(277, 25)
        Me.objOutbound_Sel.TabIndex = 95
        Me.objOutbound_Sel.Visible = False
        '
        'objOccur
        '
        Me.objOccur.ButtonTitle = "발생기준"
        Me.objOccur.Data = "발생;전체"
        Me.objOccur.Location = New System.Drawing.Point(1336, 3)
        Me.objOccur.Margin = New System.Windows.Forms.Padding(1)
        Me.objOccur.Name = "objOccur"
        Me.objOccur.SelectIndex = 2
        Me.objOccur.Size = New System.Drawing.Size(277, 25)
        Me.objOccur.TabIndex = 101
        Me.objOccur.Visible = False
        '
        'objWDCD
        '
        Me.objWDCD.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.objWDCD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.objWDCD.ButtonEnabled = True
        Me.objWDCD.ButtonTitle = "원단부위"
        Me.objWDCD.Location = New System.Drawing.Point(163, 121)
        Me.objWDCD.Margin = New System.Windows.Forms.Padding(1)
        Me.objWDCD.Name = "objWDCD"
        Me.objWDCD.Size = New System.Drawing.Size(287, 25)
        Me.objWDCD.TabIndex = 60
        Me.objWDCD.TextBoxConnection = Nothing
        Me.objWDCD.TextBoxSource = Nothing
        Me.objWDCD.TextBoxSQL = Nothing
        Me.objWDCD.TextForeColor = System.Drawing.Color.Empty
        Me.objWDCD.Visible = False
        '
        'objBUYER_MULTI
        '
        Me.objBUYER_MULTI.ButtonTitle = "BUYER"
        Me.objBUYER_MULTI.CheckBoxEnabled = True
        Me.objBUYER_MULTI.CheckBoxTitle = "전체"
        Me.objBUYER_MULTI.Location = New System.Drawing.Point(23, 159)
        Me.objBUYER_MULTI.Margin = New System.Windows.Forms.Padding(1)
        Me.objBUYER_MULTI.Name = "objBUYER_MULTI"
        Me.objBUYER_MULTI.SelectTitle = "다중"
        Me.objBUYER_MULTI.Size = New System.Drawing.Size(287, 25)
        Me.objBUYER_MULTI.TabIndex = 91
        Me.objBUYER_MULTI.Visible = False
        '
        'cboYSNAME
        '
        Me.cboYSNAME.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboYSNAME.FormattingEnabled = True
        Me.cboYSNAME.Location = New System.Drawing.Point(1198, 6)
        Me.cboYSNAME.Name = "cboYSNAME"
        Me.cboYSNAME.Size = New System.Drawing.Size(77, 20)
        Me.cboYSNAME.TabIndex = 110
        '
        'txtYSNAME
        '
        Me.txtYSNAME.ButtonTitle = "구분"
        Me.txtYSNAME.Location = New System.Drawing.Point(1118, 4)
        Me.txtYSNAME.Margin = New System.Windows.Forms.Padding(1)
        Me.txtYSNAME.Name = "txtYSNAME"
        Me.txtYSNAME.Size = New System.Drawing.Size(159, 25)
        Me.txtYSNAME.TabIndex = 109
        '
        'objAPPCD_CHK
        '
        Me.objAPPCD_CHK.ButtonTitle = "결제구분"
        Me.objAPPCD_CHK.Data = ""
        Me.objAPPCD_CHK.Location = New System.Drawing.Point(1423, 30)
        Me.objAPPCD_CHK.Margin = New System.Windows.Forms.Padding(1)
        Me.objAPPCD_CHK.Name = "objAPPCD_CHK"
        Me.objAPPCD_CHK.Size = New System.Drawing.Size(173, 25)
        Me.objAPPCD_CHK.TabIndex = 111
        Me.objAPPCD_CHK.Visible = False
        '
        'objBSEL_INCLUDE
        '
        Me.objBSEL_INCLUDE.ButtonTitle = "이동건"
        Me.objBSEL_INCLUDE.Data = "포함;미포함"
        Me.objBSEL_INCLUDE.Location = New System.Drawing.Point(1118, 33)
        Me.objBSEL_INCLUDE.Margin = New System.Windows.Forms.Padding(1)
        Me.objBSEL_INCLUDE.Name = "objBSEL_INCLUDE"
        Me.objBSEL_INCLUDE.SelectIndex = 1
        Me.objBSEL_INCLUDE.Size = New System.Drawing.Size(334, 25)
        Me.objBSEL_INCLUDE.TabIndex = 112
        Me.objBSEL_INCLUDE.Visible = False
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
        Me.OBJ_OH.Size = New System.Drawing.Size(195, 20)
        Me.OBJ_OH.TabIndex = 128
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
        Me.objCO.TabIndex = 130
        '
        'objORIGIN
        '
        Me.objORIGIN.AllChecked = False
        Me.objORIGIN.ButtonEnabled = False
        Me.objORIGIN.ButtonTitle = "C/O"
        Me.objORIGIN.ColumnWidth = 80
        Me.objORIGIN.Data = "국내;해외"
        Me.objORIGIN.Location = New System.Drawing.Point(1118, 57)
        Me.objORIGIN.Margin = New System.Windows.Forms.Padding(1)
        Me.objORIGIN.Name = "objORIGIN"
        Me.objORIGIN.Size = New System.Drawing.Size(334, 25)
        Me.objORIGIN.TabIndex = 131
        Me.objORIGIN.Visible = False
        '
        'P_RPT_BUY_YARN_STOCK_INFORMATION
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(1784, 566)
        Me.Name = "P_RPT_BUY_YARN_STOCK_INFORMATION"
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
    Friend WithEvents objSTNO As TextSelect
    Friend WithEvents objFILENO As TextSelect
    Friend WithEvents objTEAM As TextSelect
    Friend WithEvents objPOTCD As TextSelect
    Friend WithEvents objPRCCD_EX As TextSelect
    Friend WithEvents objPERSON As TextSelect
    Friend WithEvents objAREA As TextSelect
    Friend WithEvents objPSEL As CheckSelect
    Friend WithEvents objSCHK As ComboSelect
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents objJSEL As System.Windows.Forms.ComboBox
    Friend WithEvents objOrdChk As RadioSelect
    Friend WithEvents objSGCODE As MultiSelect
    Friend WithEvents objPRCCD As MultiSelect
    Friend WithEvents objOutbound_Sel As RadioSelect
    Friend WithEvents objOccur As RadioSelect
    Friend WithEvents objWDCD As TextSelect
    Friend WithEvents objBUYER_MULTI As MultiSelect
    Friend WithEvents cboYSNAME As System.Windows.Forms.ComboBox
    Friend WithEvents txtYSNAME As NoneSelect
    Friend WithEvents objAPPCD_CHK As ComboSelect
    Friend WithEvents objBSEL_INCLUDE As RadioSelect
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents OBJ_OH As System.Windows.Forms.ComboBox
    Friend WithEvents objCO As ComboSelect
    Friend WithEvents objORIGIN As CheckSelect
End Class
