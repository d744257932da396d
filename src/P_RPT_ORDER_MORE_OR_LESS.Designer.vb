<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class P_RPT_ORDER_MORE_OR_LESS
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
        Me.objDATE = New Calvenex.DateSelect()
        Me.OBJPSEL = New Calvenex.CheckSelect()
        Me.OBJNDATE_CHK = New System.Windows.Forms.CheckBox()
        Me.OBJDELI_STAN = New Calvenex.RadioSelect()
        Me.OBJDELI_COMBO = New Calvenex.ComboSelect()
        Me.OBJWEEK_CHK_SUB = New System.Windows.Forms.CheckBox()
        Me.OBJWEEK_CHK = New System.Windows.Forms.CheckBox()
        Me.OBJWEEK_CHK_ALL = New System.Windows.Forms.CheckBox()
        Me.OBJ_ORDER_GUBN = New Calvenex.RadioSelect()
        Dim InputMap4 As FarPoint.Win.Spread.InputMap = New FarPoint.Win.Spread.InputMap()
        Dim InputMap5 As FarPoint.Win.Spread.InputMap = New FarPoint.Win.Spread.InputMap()
        InputMap4.Parent = InputMap5
        Me.pnlTop.SuspendLayout()
        Me.pnlMain.SuspendLayout()
        Me.PanelP11.SuspendLayout()
        CType(Me.vS1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.vS1_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlTop
        '
        Me.pnlTop.Controls.Add(Me.OBJ_ORDER_GUBN)
        Me.pnlTop.Controls.Add(Me.OBJWEEK_CHK_ALL)
        Me.pnlTop.Controls.Add(Me.OBJWEEK_CHK_SUB)
        Me.pnlTop.Controls.Add(Me.OBJWEEK_CHK)
        Me.pnlTop.Controls.Add(Me.OBJDELI_STAN)
        Me.pnlTop.Controls.Add(Me.OBJNDATE_CHK)
        Me.pnlTop.Controls.Add(Me.objDATE)
        Me.pnlTop.Controls.Add(Me.OBJPSEL)
        Me.pnlTop.Controls.Add(Me.OBJDELI_COMBO)
        Me.pnlTop.Size = New System.Drawing.Size(1584, 65)
        Me.pnlTop.Controls.SetChildIndex(Me.OBJDELI_COMBO, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.OBJPSEL, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.objDATE, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.OBJNDATE_CHK, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.OBJDELI_STAN, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.OBJWEEK_CHK, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.OBJWEEK_CHK_SUB, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.btnCond, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.btnSearch, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.OBJWEEK_CHK_ALL, 0)
        Me.pnlTop.Controls.SetChildIndex(Me.OBJ_ORDER_GUBN, 0)
        '
        'btnSearch
        '
        Me.btnSearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSearch.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnSearch.Location = New System.Drawing.Point(1493, 3)
        Me.btnSearch.Size = New System.Drawing.Size(88, 59)
        Me.btnSearch.TabIndex = 11
        '
        'btnCond
        '
        Me.btnCond.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnCond.Location = New System.Drawing.Point(3, 3)
        Me.btnCond.Size = New System.Drawing.Size(95, 59)
        '
        'grpCond
        '
        Me.grpCond.Location = New System.Drawing.Point(98, 120)
        Me.grpCond.Size = New System.Drawing.Size(10, 10)
        '
        'pnlMain
        '
        Me.pnlMain.Controls.Add(Me.vS1)
        Me.pnlMain.Controls.Add(Me.PanelP11)
        Me.pnlMain.Location = New System.Drawing.Point(0, 93)
        Me.pnlMain.Size = New System.Drawing.Size(1584, 473)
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
        Me.vS1.Size = New System.Drawing.Size(1584, 473)
        Me.vS1.TabIndex = 9
        InputMap4.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Enter, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextColumn)
        InputMap4.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Left, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToPreviousColumn)
        InputMap4.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Right, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextColumn)
        InputMap5.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToPreviousRow)
        InputMap5.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextRow)
        InputMap5.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Left, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToPreviousColumnVisual)
        InputMap5.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Right, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextColumnVisual)
        InputMap5.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToPreviousRow)
        InputMap5.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToNextRow)
        InputMap5.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Left, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToPreviousColumnVisual)
        InputMap5.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Right, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToNextColumnVisual)
        InputMap5.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToPreviousRow)
        InputMap5.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToNextRow)
        InputMap5.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Left, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToPreviousColumnVisual)
        InputMap5.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Right, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToNextColumnVisual)
        InputMap5.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)), FarPoint.Win.Spread.SpreadActions.ExtendToPreviousRow)
        InputMap5.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)), FarPoint.Win.Spread.SpreadActions.ExtendToNextRow)
        InputMap5.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Left, CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)), FarPoint.Win.Spread.SpreadActions.ExtendToPreviousColumnVisual)
        InputMap5.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Right, CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)), FarPoint.Win.Spread.SpreadActions.ExtendToNextColumnVisual)
        InputMap5.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.PageUp, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToPreviousPageOfRows)
        InputMap5.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.PageDown, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextPageOfRows)
        InputMap5.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.PageUp, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToPreviousPageOfColumns)
        InputMap5.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.PageDown, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToNextPageOfColumns)
        InputMap5.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.PageUp, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToPreviousPageOfRows)
        InputMap5.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.PageDown, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToNextPageOfRows)
        InputMap5.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.PageUp, CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)), FarPoint.Win.Spread.SpreadActions.ExtendToPreviousPageOfColumns)
        InputMap5.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.PageDown, CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)), FarPoint.Win.Spread.SpreadActions.ExtendToNextPageOfColumns)
        InputMap5.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Home, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToFirstColumn)
        InputMap5.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.End, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToLastColumn)
        InputMap5.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Home, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToFirstCell)
        InputMap5.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.End, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToLastCell)
        InputMap5.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Home, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToFirstColumn)
        InputMap5.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.End, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToLastColumn)
        InputMap5.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Home, CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)), FarPoint.Win.Spread.SpreadActions.ExtendToFirstCell)
        InputMap5.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.End, CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)), FarPoint.Win.Spread.SpreadActions.ExtendToLastCell)
        InputMap5.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Space, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.SelectColumn)
        InputMap5.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Space, CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)), FarPoint.Win.Spread.SpreadActions.SelectSheet)
        InputMap5.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Escape, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.CancelEditing)
        InputMap5.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Enter, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.StopEditing)
        InputMap5.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Tab, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextColumnWrap)
        InputMap5.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Tab, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.MoveToPreviousColumnWrap)
        InputMap5.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.F2, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.ClearCell)
        InputMap5.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.F3, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.DateTimeNow)
        InputMap5.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.F4, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.ShowSubEditor)
        InputMap5.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.Alt), FarPoint.Win.Spread.SpreadActions.ComboShowList)
        InputMap5.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, System.Windows.Forms.Keys.Alt), FarPoint.Win.Spread.SpreadActions.ComboShowList)
        Me.vS1.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap4)
        '
        'vS1_Sheet1
        '
        Me.vS1_Sheet1.Reset()
        Me.vS1_Sheet1.SheetName = "Sheet1"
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
        Me.objDATE.TabIndex = 1
        '
        'OBJPSEL
        '
        Me.OBJPSEL.AllChecked = False
        Me.OBJPSEL.ButtonEnabled = False
        Me.OBJPSEL.ButtonTitle = "작업구분"
        Me.OBJPSEL.ColumnWidth = 80
        Me.OBJPSEL.Data = "본작업;샘플"
        Me.OBJPSEL.Location = New System.Drawing.Point(98, 31)
        Me.OBJPSEL.Margin = New System.Windows.Forms.Padding(1)
        Me.OBJPSEL.Name = "OBJPSEL"
        Me.OBJPSEL.Size = New System.Drawing.Size(304, 25)
        Me.OBJPSEL.TabIndex = 4
        '
        'OBJNDATE_CHK
        '
        Me.OBJNDATE_CHK.AutoSize = True
        Me.OBJNDATE_CHK.Location = New System.Drawing.Point(284, 8)
        Me.OBJNDATE_CHK.Name = "OBJNDATE_CHK"
        Me.OBJNDATE_CHK.Size = New System.Drawing.Size(72, 16)
        Me.OBJNDATE_CHK.TabIndex = 2
        Me.OBJNDATE_CHK.Text = "납기조건"
        Me.OBJNDATE_CHK.UseVisualStyleBackColor = True
        '
        'OBJDELI_STAN
        '
        Me.OBJDELI_STAN.ButtonTitle = "납기기준"
        Me.OBJDELI_STAN.Data = "주별;전체"
        Me.OBJDELI_STAN.Location = New System.Drawing.Point(402, 4)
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
        Me.OBJDELI_COMBO.Location = New System.Drawing.Point(716, 4)
        Me.OBJDELI_COMBO.Margin = New System.Windows.Forms.Padding(1)
        Me.OBJDELI_COMBO.Name = "OBJDELI_COMBO"
        Me.OBJDELI_COMBO.Size = New System.Drawing.Size(317, 26)
        Me.OBJDELI_COMBO.TabIndex = 108
        Me.OBJDELI_COMBO.Visible = False
        '
        'OBJWEEK_CHK_SUB
        '
        Me.OBJWEEK_CHK_SUB.AutoSize = True
        Me.OBJWEEK_CHK_SUB.Location = New System.Drawing.Point(557, 11)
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
        Me.OBJWEEK_CHK.Location = New System.Drawing.Point(402, 11)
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
        Me.OBJWEEK_CHK_ALL.Location = New System.Drawing.Point(480, 11)
        Me.OBJWEEK_CHK_ALL.Name = "OBJWEEK_CHK_ALL"
        Me.OBJWEEK_CHK_ALL.Size = New System.Drawing.Size(60, 16)
        Me.OBJWEEK_CHK_ALL.TabIndex = 124
        Me.OBJWEEK_CHK_ALL.Text = "전체   "
        Me.OBJWEEK_CHK_ALL.UseVisualStyleBackColor = True
        Me.OBJWEEK_CHK_ALL.Visible = False
        '
        'OBJ_ORDER_GUBN
        '
        Me.OBJ_ORDER_GUBN.ButtonTitle = "오더구분"
        Me.OBJ_ORDER_GUBN.Data = "예비오더;작지오더;예비오더.작지오더"
        Me.OBJ_ORDER_GUBN.Enabled = False
        Me.OBJ_ORDER_GUBN.Location = New System.Drawing.Point(402, 5)
        Me.OBJ_ORDER_GUBN.Margin = New System.Windows.Forms.Padding(1)
        Me.OBJ_ORDER_GUBN.Name = "OBJ_ORDER_GUBN"
        Me.OBJ_ORDER_GUBN.SelectIndex = 3
        Me.OBJ_ORDER_GUBN.Size = New System.Drawing.Size(631, 25)
        Me.OBJ_ORDER_GUBN.TabIndex = 3
        '
        'P_RPT_ORDER_MORE_OR_LESS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(1584, 566)
        Me.Name = "P_RPT_ORDER_MORE_OR_LESS"
        Me.Text = ""
        Me.Controls.SetChildIndex(Me.pnlTop, 0)
        Me.Controls.SetChildIndex(Me.pnlMain, 0)
        Me.Controls.SetChildIndex(Me.grpCond, 0)
        Me.pnlTop.ResumeLayout(False)
        Me.pnlTop.PerformLayout()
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
    Friend WithEvents OBJPSEL As Calvenex.CheckSelect
    Friend WithEvents objDATE As Calvenex.DateSelect
    Friend WithEvents OBJNDATE_CHK As System.Windows.Forms.CheckBox
    Friend WithEvents OBJDELI_COMBO As Calvenex.ComboSelect
    Friend WithEvents OBJDELI_STAN As Calvenex.RadioSelect
    Friend WithEvents OBJPROD_PERSON As Calvenex.TextSelect
    Friend WithEvents OBJWEEK_CHK_ALL As System.Windows.Forms.CheckBox
    Friend WithEvents OBJWEEK_CHK_SUB As System.Windows.Forms.CheckBox
    Friend WithEvents OBJWEEK_CHK As System.Windows.Forms.CheckBox
    Friend WithEvents OBJ_ORDER_GUBN As Calvenex.RadioSelect

End Class
