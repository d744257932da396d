' Stand-in for FarPoint Spread for Windows Forms: what FpSpread does with the mouse and the keyboard
' (hit-testing, the active cell and selection, CellClick/CellDoubleClick with Row or Column -1 on the
' headers, LeaveCell, ButtonClicked, sheet tabs, key actions from the input maps) and in-cell
' editing with a text box or a combo box ending in Change, written from the program's calls.
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread.CellType

Namespace FarPoint.Win.Spread

    Partial Public Class FpSpread

        Private Const HitNone As Integer = 0, HitCell As Integer = 1, HitColHead As Integer = 2, HitRowHead As Integer = 3, HitCorner As Integer = 4, HitTab As Integer = 5

        Private m_PressedRow As Integer = -1, m_PressedCol As Integer = -1
        Private m_Dragging As Boolean
        Private m_FocusRaised As Boolean

        ' The editors: one text box and one combo box, shown over the cell being edited.
        Private m_TextEditor As EditTextBox
        Private m_ComboEditor As EditComboBox
        Private m_Editor As Control
        Private m_EditSheet As SheetView
        Private m_EditRow As Integer = -1, m_EditCol As Integer = -1

        Private Class EditTextBox
            Inherits TextBox
            Protected Overrides Function IsInputKey(ByVal keyData As Keys) As Boolean
                Return IsNavigationKey(keyData) OrElse MyBase.IsInputKey(keyData)
            End Function
        End Class

        Private Class EditComboBox
            Inherits ComboBox
            Protected Overrides Function IsInputKey(ByVal keyData As Keys) As Boolean
                Return IsNavigationKey(keyData) OrElse MyBase.IsInputKey(keyData)
            End Function
        End Class

        Private Shared Function IsNavigationKey(ByVal keyData As Keys) As Boolean
            Select Case keyData And Keys.KeyCode
                Case Keys.Enter, Keys.Tab, Keys.Escape, Keys.Up, Keys.Down, Keys.Left, Keys.Right, Keys.PageUp, Keys.PageDown, Keys.Home, Keys.End
                    Return True
            End Select
            Return False
        End Function

        Private Sub InitEditors()
            m_TextEditor = New EditTextBox With {.Visible = False, .BorderStyle = BorderStyle.None, .AutoSize = False}
            m_ComboEditor = New EditComboBox With {.Visible = False, .DropDownStyle = ComboBoxStyle.DropDownList}
            For Each ed As Control In New Control() {m_TextEditor, m_ComboEditor}
                AddHandler ed.KeyDown, AddressOf Editor_KeyDown
                AddHandler ed.GotFocus, AddressOf Editor_GotFocus
                AddHandler ed.LostFocus, AddressOf Editor_LostFocus
                AddHandler ed.MouseUp, Sub(s, e) OnMouseUp(New MouseEventArgs(e.Button, e.Clicks, e.X + ed.Left, e.Y + ed.Top, e.Delta))
                Controls.Add(ed)
            Next
            AddHandler m_ComboEditor.SelectionChangeCommitted, Sub(s, e) EndEdit(True)
        End Sub

#Region "Hit-testing"
        ''' <summary>What is at a point: a cell (row, column), a column header (column), a row header (row), the corner or a sheet tab (row = sheet).</summary>
        Private Function HitTest(ByVal p As Point, ByRef row As Integer, ByRef col As Integer) As Integer
            row = -1 : col = -1
            Dim sv = ActiveSheet
            If sv Is Nothing Then Return HitNone
            Arrange()
            If m_TabRect.Contains(p) Then
                For i = 0 To m_TabRects.Count - 1
                    If m_TabRects(i).Contains(p) Then row = i : Return HitTab
                Next
                Return HitNone
            End If
            Dim d = sv.Data
            If p.X >= m_X0 AndAlso p.X < m_DataRect.Right Then col = IndexAt(p.X - m_X0, m_FrozenCols, m_FrozenW, m_Left, d.ColumnCount, Function(i) ColW(d, i))
            If p.Y >= m_Y0 AndAlso p.Y < m_DataRect.Bottom Then row = IndexAt(p.Y - m_Y0, m_FrozenRows, m_FrozenH, m_Top, d.RowCount, Function(i) RowH(d, i))
            Dim inHeadX = p.X >= m_Inner.X AndAlso p.X < m_X0, inHeadY = p.Y >= m_Inner.Y AndAlso p.Y < m_Y0
            If inHeadX AndAlso inHeadY Then Return HitCorner
            If inHeadY AndAlso col >= 0 Then row = -1 : Return HitColHead
            If inHeadX AndAlso row >= 0 Then col = -1 : Return HitRowHead
            If row >= 0 AndAlso col >= 0 Then
                ' A click anywhere on a span or merge is a click on its first cell.
                Dim b = BlockOf(d, AreaData, row, col)
                row = b.Row : col = b.Column
                Return HitCell
            End If
            row = -1 : col = -1
            Return HitNone
        End Function

        ' The row (or column) at offset pos from the first cell: frozen ones first, then from first on.
        Private Shared Function IndexAt(ByVal pos As Integer, ByVal frozen As Integer, ByVal frozenSize As Integer, ByVal first As Integer, ByVal count As Integer, ByVal size As Func(Of Integer, Integer)) As Integer
            Dim i As Integer = 0, at As Integer = 0
            If pos >= frozenSize Then i = first : at = frozenSize
            While i < count
                If i = frozen AndAlso at < frozenSize Then Return -1
                Dim s = size(i)
                If pos < at + s Then Return i
                at += s : i += 1
            End While
            Return -1
        End Function
#End Region

#Region "Active cell and selection"
        Private Shared Function Selection(ByVal sv As SheetView) As SheetSelection
            Return DirectCast(sv.Models.Selection, SheetSelection)
        End Function

        ''' <summary>Moves the active cell as the user does: ends editing, raises LeaveCell (which may cancel), scrolls it into view.</summary>
        Private Function MoveActiveCell(ByVal row As Integer, ByVal col As Integer) As Boolean
            Dim sv = ActiveSheet
            If sv Is Nothing OrElse row < 0 OrElse col < 0 OrElse row >= sv.RowCount OrElse col >= sv.ColumnCount Then Return False
            EndEdit(True)
            Dim r0 = sv.ActiveRowIndex, c0 = sv.ActiveColumnIndex
            If r0 <> row OrElse c0 <> col Then
                Dim e As New LeaveCellEventArgs(r0, c0, row, col)
                OnLeaveCell(e)
                If e.Cancel Then Return False
            End If
            sv.SetActiveCell(row, col)
            ShowCell(row, col)
            Return True
        End Function

        ''' <summary>Moves the lead of the selection (Shift+arrow, Shift+click, dragging); other modes just move.</summary>
        Private Sub ExtendSelection(ByVal row As Integer, ByVal col As Integer)
            Dim sv = ActiveSheet
            ' In MultiSelect and ExtendedSelect, FarPoint lets Shift and Ctrl select several whole
            ' rows. Here every mode other than Normal only moves the active cell, so no multi-row
            ' selection arises.
            If sv.OperationMode <> OperationMode.Normal Then MoveActiveCell(row, col) : Return
            row = Math.Max(Math.Min(row, sv.RowCount - 1), 0) : col = Math.Max(Math.Min(col, sv.ColumnCount - 1), 0)
            Dim sel = Selection(sv)
            sel.SetBlock(sv.ActiveRowIndex, sv.ActiveColumnIndex, row, col)
            ShowCell(row, col)
            Invalidate()
        End Sub

        ''' <summary>Scrolls so that the cell is in view.</summary>
        Private Sub ShowCell(ByVal row As Integer, ByVal col As Integer)
            Dim sv = ActiveSheet
            Arrange()
            Dim d = sv.Data
            If row >= m_FrozenRows Then
                If row < m_Top Then
                    ViewportTopRow = row
                Else
                    Dim t = m_Top, y = m_Y0 + m_FrozenH
                    For i = m_Top To row : y += RowH(d, i) : Next
                    While y > m_DataRect.Bottom AndAlso t < row
                        y -= RowH(d, t) : t += 1
                    End While
                    ViewportTopRow = t
                End If
            End If
            If col >= m_FrozenCols Then
                If col < m_Left Then
                    ViewportLeftColumn = col
                Else
                    Dim l = m_Left, x = m_X0 + m_FrozenW
                    For i = m_Left To col : x += ColW(d, i) : Next
                    While x > m_DataRect.Right AndAlso l < col
                        x -= ColW(d, l) : l += 1
                    End While
                    ViewportLeftColumn = l
                End If
            End If
            Invalidate()
        End Sub

        ' The next visible row/column from i in direction dir; i itself when there is none.
        Private Shared Function NextVisible(ByVal i As Integer, ByVal dir As Integer, ByVal count As Integer, ByVal size As Func(Of Integer, Integer)) As Integer
            Dim j = i + dir
            While j >= 0 AndAlso j < count
                If size(j) > 0 Then Return j
                j += dir
            End While
            Return i
        End Function
#End Region

#Region "Mouse"
        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            If Not ContainsFocus AndAlso CanFocus Then Focus()
            MyBase.OnMouseDown(e)
            Dim sv = ActiveSheet
            If sv Is Nothing OrElse e.Clicks > 1 Then Return
            Dim row, col As Integer
            Dim hit = HitTest(e.Location, row, col)
            If hit <> HitCell OrElse row <> m_EditRow OrElse col <> m_EditCol Then EndEdit(True)
            Dim left = e.Button = MouseButtons.Left
            Select Case hit
                Case HitTab
                    ActiveSheetIndex = row
                    Return
                Case HitCell
                    If left Then
                        If (ModifierKeys And Keys.Shift) <> 0 Then
                            ExtendSelection(row, col)
                        ElseIf MoveActiveCell(row, col) Then
                            m_Dragging = sv.OperationMode = OperationMode.Normal
                            ClickCellType(sv, row, col)
                        End If
                    End If
                Case HitColHead
                    If left AndAlso sv.OperationMode = OperationMode.Normal AndAlso (SelectionBlockOptions And SelectionBlockOptions.Columns) <> 0 AndAlso sv.RowCount > 0 Then
                        If MoveActiveCell(0, col) Then Selection(sv).SetBlock(0, col, sv.RowCount - 1, col)
                    End If
                Case HitRowHead
                    If left AndAlso MoveActiveCell(row, Math.Max(sv.ActiveColumnIndex, 0)) AndAlso sv.OperationMode = OperationMode.Normal AndAlso (SelectionBlockOptions And SelectionBlockOptions.Rows) <> 0 Then
                        Selection(sv).SetBlock(row, 0, row, sv.ColumnCount - 1)
                    End If
                Case HitNone
                    Return
            End Select
            Invalidate()
            OnCellClick(New CellClickEventArgs(row, col, e.Button, e.X, e.Y))
        End Sub

        ''' <summary>A click on a check box toggles it, on a button presses it (ButtonClicked comes on release).</summary>
        Private Sub ClickCellType(ByVal sv As SheetView, ByVal row As Integer, ByVal col As Integer)
            Dim st = sv.Data.StyleAt(row, col)
            If sv.OperationMode = OperationMode.ReadOnly OrElse (st.Locked AndAlso sv.Protect) Then Return
            If TypeOf st.CellType Is CheckBoxCellType Then
                sv.SetValue(row, col, Not CheckBoxCellType.IsChecked(sv.GetValue(row, col)))
                OnButtonClicked(New EditorNotifyEventArgs(row, col, Nothing))
                OnChange(New ChangeEventArgs(row, col))
            ElseIf TypeOf st.CellType Is ButtonCellType Then
                m_PressedRow = row : m_PressedCol = col
                Invalidate()
            End If
        End Sub

        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            If Not m_Dragging OrElse e.Button <> MouseButtons.Left Then Return
            Dim row, col As Integer
            If HitTest(e.Location, row, col) = HitCell Then
                Dim sel = Selection(ActiveSheet)
                If sel.LeadRow <> row OrElse sel.LeadColumn <> col Then ExtendSelection(row, col)
            End If
        End Sub

        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            m_Dragging = False
            Dim pr = m_PressedRow, pc = m_PressedCol
            m_PressedRow = -1 : m_PressedCol = -1
            If pr >= 0 Then
                Invalidate()
                Dim row, col As Integer
                If HitTest(e.Location, row, col) = HitCell AndAlso row = pr AndAlso col = pc Then OnButtonClicked(New EditorNotifyEventArgs(row, col, Nothing))
            End If
            MyBase.OnMouseUp(e)
        End Sub

        Protected Overrides Sub OnMouseDoubleClick(ByVal e As MouseEventArgs)
            MyBase.OnMouseDoubleClick(e)
            Dim sv = ActiveSheet
            If sv Is Nothing Then Return
            Dim row, col As Integer
            Dim hit = HitTest(e.Location, row, col)
            If hit = HitNone OrElse hit = HitTab Then Return
            OnCellDoubleClick(New CellClickEventArgs(row, col, e.Button, e.X, e.Y))
            If IsDisposed OrElse hit <> HitCell OrElse e.Button <> MouseButtons.Left Then Return
            If ActiveSheet Is sv AndAlso sv.ActiveRowIndex = row AndAlso sv.ActiveColumnIndex = col Then BeginEdit(Nothing)
        End Sub

        Protected Overrides Sub OnMouseWheel(ByVal e As MouseEventArgs)
            MyBase.OnMouseWheel(e)
            If ActiveSheet Is Nothing Then Return
            EndEdit(True)
            ViewportTopRow = Math.Max(ViewportTopRow - Math.Sign(e.Delta) * 3, 0)
            Invalidate()
        End Sub
#End Region

#Region "Keyboard"
        Protected Overrides Function IsInputKey(ByVal keyData As Keys) As Boolean
            Return IsNavigationKey(keyData) OrElse MyBase.IsInputKey(keyData)
        End Function

        ''' <summary>Raises KeyDown for the program's handlers, then does what the input maps say for the key.</summary>
        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If e.Handled OrElse IsDisposed OrElse ActiveSheet Is Nothing Then Return
            Dim action = ActionFor(New Keystroke(e.KeyCode, e.Modifiers))
            If action IsNot Nothing AndAlso DoAction(action) Then
                e.Handled = True : e.SuppressKeyPress = True
            End If
        End Sub

        ''' <summary>Typing a character on a cell starts editing with that character; Space toggles a check box.</summary>
        Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
            MyBase.OnKeyPress(e)
            If e.Handled OrElse m_Editor IsNot Nothing OrElse Char.IsControl(e.KeyChar) OrElse ActiveSheet Is Nothing Then Return
            Dim sv = ActiveSheet
            If e.KeyChar = " "c AndAlso sv.ActiveRowIndex >= 0 AndAlso sv.ActiveColumnIndex >= 0 AndAlso TypeOf sv.Data.StyleAt(sv.ActiveRowIndex, sv.ActiveColumnIndex).CellType Is CheckBoxCellType Then
                ClickCellType(sv, sv.ActiveRowIndex, sv.ActiveColumnIndex)
                e.Handled = True
            ElseIf BeginEdit(CStr(e.KeyChar)) Then
                e.Handled = True
            End If
        End Sub

        Private Sub Editor_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
            ' An open drop-down list keeps its own keys.
            If sender Is m_ComboEditor AndAlso m_ComboEditor.DroppedDown AndAlso e.KeyCode <> Keys.Escape Then Return
            OnKeyDown(e)
        End Sub

        Private Shared ReadOnly StartEditing As New SpreadAction("StartEditing")
        Private Shared ReadOnly DefaultKeys As InputMap = MakeDefaultKeys()

        ' Used for keys that no input map of the program names.
        Private Shared Function MakeDefaultKeys() As InputMap
            Dim m As New InputMap
            m.Put(New Keystroke(Keys.Up, Keys.None), SpreadActions.MoveToPreviousRow)
            m.Put(New Keystroke(Keys.Down, Keys.None), SpreadActions.MoveToNextRow)
            m.Put(New Keystroke(Keys.Left, Keys.None), SpreadActions.MoveToPreviousColumnVisual)
            m.Put(New Keystroke(Keys.Right, Keys.None), SpreadActions.MoveToNextColumnVisual)
            m.Put(New Keystroke(Keys.Up, Keys.Shift), SpreadActions.ExtendToPreviousRow)
            m.Put(New Keystroke(Keys.Down, Keys.Shift), SpreadActions.ExtendToNextRow)
            m.Put(New Keystroke(Keys.Left, Keys.Shift), SpreadActions.ExtendToPreviousColumnVisual)
            m.Put(New Keystroke(Keys.Right, Keys.Shift), SpreadActions.ExtendToNextColumnVisual)
            m.Put(New Keystroke(Keys.Tab, Keys.None), SpreadActions.MoveToNextColumnWrap)
            m.Put(New Keystroke(Keys.Tab, Keys.Shift), SpreadActions.MoveToPreviousColumnWrap)
            m.Put(New Keystroke(Keys.Enter, Keys.None), SpreadActions.MoveToNextRow)
            m.Put(New Keystroke(Keys.Escape, Keys.None), SpreadActions.CancelEditing)
            m.Put(New Keystroke(Keys.PageUp, Keys.None), SpreadActions.MoveToPreviousPageOfRows)
            m.Put(New Keystroke(Keys.PageDown, Keys.None), SpreadActions.MoveToNextPageOfRows)
            m.Put(New Keystroke(Keys.Home, Keys.None), SpreadActions.MoveToFirstColumn)
            m.Put(New Keystroke(Keys.End, Keys.None), SpreadActions.MoveToLastColumn)
            m.Put(New Keystroke(Keys.Home, Keys.Control), SpreadActions.MoveToFirstCell)
            m.Put(New Keystroke(Keys.End, Keys.Control), SpreadActions.MoveToLastCell)
            m.Put(New Keystroke(Keys.F2, Keys.None), StartEditing)
            m.Put(New Keystroke(Keys.Down, Keys.Alt), SpreadActions.ComboShowList)
            Return m
        End Function

        ''' <summary>The action for a key: the WhenFocused map (the control itself focused), then the
        ''' WhenAncestorOfFocused map, for the sheet's operation mode; then the defaults. While editing,
        ''' caret keys that no map names stay with the editor.</summary>
        Private Function ActionFor(ByVal k As Keystroke) As Object
            Dim mode = ActiveSheet.OperationMode
            Dim a As Object = Nothing
            If m_Editor Is Nothing Then a = GetInputMap(InputMapMode.WhenFocused, mode).Get(k)
            If a Is Nothing Then a = GetInputMap(InputMapMode.WhenAncestorOfFocused, mode).Get(k)
            If a IsNot Nothing Then Return a
            If m_Editor IsNot Nothing AndAlso k.Modifiers = Keys.None Then
                Select Case k.KeyCode
                    Case Keys.Left, Keys.Right, Keys.Home, Keys.End
                        Return Nothing
                End Select
            End If
            Return DefaultKeys.Get(k)
        End Function

        ''' <summary>Carries out a key action on the active sheet; False when the action is not known.</summary>
        Private Function DoAction(ByVal action As Object) As Boolean
            Dim sv = ActiveSheet
            Dim d = sv.Data
            Dim r = Math.Max(sv.ActiveRowIndex, 0), c = Math.Max(sv.ActiveColumnIndex, 0)
            Dim lastR = sv.RowCount - 1, lastC = sv.ColumnCount - 1
            If lastR < 0 OrElse lastC < 0 Then Return False
            Dim rh As Func(Of Integer, Integer) = Function(i) RowH(d, i)
            Dim cw As Func(Of Integer, Integer) = Function(i) ColW(d, i)
            Dim sel = Selection(sv)
            Arrange()
            Dim page = Math.Max(ScrollRows(d).Count - 1, 1), pageC = Math.Max(ScrollCols(d).Count - 1, 1)
            Select Case Convert.ToString(action)
                Case "MoveToNextRow" : MoveActiveCell(NextVisible(r, 1, sv.RowCount, rh), c)
                Case "MoveToPreviousRow" : MoveActiveCell(NextVisible(r, -1, sv.RowCount, rh), c)
                Case "MoveToNextColumn", "MoveToNextColumnVisual" : MoveActiveCell(r, NextVisible(c, 1, sv.ColumnCount, cw))
                Case "MoveToPreviousColumn", "MoveToPreviousColumnVisual" : MoveActiveCell(r, NextVisible(c, -1, sv.ColumnCount, cw))
                Case "MoveToNextColumnWrap"
                    Dim n = NextVisible(c, 1, sv.ColumnCount, cw)
                    If n <> c Then
                        MoveActiveCell(r, n)
                    ElseIf NextVisible(r, 1, sv.RowCount, rh) <> r Then
                        MoveActiveCell(NextVisible(r, 1, sv.RowCount, rh), NextVisible(-1, 1, sv.ColumnCount, cw))
                    End If
                Case "MoveToPreviousColumnWrap"
                    Dim n = NextVisible(c, -1, sv.ColumnCount, cw)
                    If n <> c Then
                        MoveActiveCell(r, n)
                    ElseIf NextVisible(r, -1, sv.RowCount, rh) <> r Then
                        MoveActiveCell(NextVisible(r, -1, sv.RowCount, rh), NextVisible(sv.ColumnCount, -1, sv.ColumnCount, cw))
                    End If
                Case "MoveToFirstColumn" : MoveActiveCell(r, 0)
                Case "MoveToLastColumn" : MoveActiveCell(r, lastC)
                Case "MoveToFirstCell" : MoveActiveCell(0, 0)
                Case "MoveToLastCell" : MoveActiveCell(lastR, lastC)
                Case "MoveToNextPageOfRows" : MoveActiveCell(Math.Min(r + page, lastR), c)
                Case "MoveToPreviousPageOfRows" : MoveActiveCell(Math.Max(r - page, 0), c)
                Case "MoveToNextPageOfColumns" : MoveActiveCell(r, Math.Min(c + pageC, lastC))
                Case "MoveToPreviousPageOfColumns" : MoveActiveCell(r, Math.Max(c - pageC, 0))
                Case "ExtendToNextRow" : ExtendSelection(sel.LeadRow + 1, sel.LeadColumn)
                Case "ExtendToPreviousRow" : ExtendSelection(sel.LeadRow - 1, sel.LeadColumn)
                Case "ExtendToNextColumnVisual" : ExtendSelection(sel.LeadRow, sel.LeadColumn + 1)
                Case "ExtendToPreviousColumnVisual" : ExtendSelection(sel.LeadRow, sel.LeadColumn - 1)
                Case "ExtendToFirstColumn" : ExtendSelection(sel.LeadRow, 0)
                Case "ExtendToLastColumn" : ExtendSelection(sel.LeadRow, lastC)
                Case "ExtendToFirstCell" : ExtendSelection(0, 0)
                Case "ExtendToLastCell" : ExtendSelection(lastR, lastC)
                Case "ExtendToNextPageOfRows" : ExtendSelection(sel.LeadRow + page, sel.LeadColumn)
                Case "ExtendToPreviousPageOfRows" : ExtendSelection(sel.LeadRow - page, sel.LeadColumn)
                Case "ExtendToNextPageOfColumns" : ExtendSelection(sel.LeadRow, sel.LeadColumn + pageC)
                Case "ExtendToPreviousPageOfColumns" : ExtendSelection(sel.LeadRow, sel.LeadColumn - pageC)
                Case "ScrollToNextRow" : ViewportTopRow += 1
                Case "ScrollToPreviousRow" : ViewportTopRow = Math.Max(ViewportTopRow - 1, 0)
                Case "ScrollToNextPageOfRows" : ViewportTopRow += page
                Case "ScrollToPreviousPageOfRows" : ViewportTopRow = Math.Max(ViewportTopRow - page, 0)
                Case "ScrollToNextColumnVisual" : ViewportLeftColumn += 1
                Case "ScrollToPreviousColumnVisual" : ViewportLeftColumn = Math.Max(ViewportLeftColumn - 1, 0)
                Case "ScrollToNextPageOfColumns" : ViewportLeftColumn += pageC
                Case "ScrollToPreviousPageOfColumns" : ViewportLeftColumn = Math.Max(ViewportLeftColumn - pageC, 0)
                Case "ScrollToFirstCell", "ScrollToFirstColumn" : ViewportTopRow = 0 : ViewportLeftColumn = 0
                Case "ScrollToLastCell" : ViewportTopRow = lastR : ViewportLeftColumn = lastC
                Case "ScrollToLastColumn" : ViewportLeftColumn = lastC
                Case "SelectColumn"
                    If sv.OperationMode = OperationMode.Normal Then sel.SetBlock(0, c, lastR, c)
                Case "SelectSheet"
                    If sv.OperationMode = OperationMode.Normal Then sel.SetBlock(0, 0, lastR, lastC)
                Case "StopEditing" : EndEdit(True)
                Case "CancelEditing" : EndEdit(False)
                Case "StartEditing" : If m_Editor Is Nothing Then BeginEdit(Nothing)
                Case "ClearCell"
                    If m_Editor Is m_TextEditor Then
                        m_TextEditor.Text = ""
                    ElseIf m_Editor Is Nothing AndAlso CanEdit(sv, r, c) Then
                        sv.SetValue(r, c, Nothing)
                        OnChange(New ChangeEventArgs(r, c))
                    End If
                Case "ComboShowList"
                    If m_Editor Is Nothing Then BeginEdit(Nothing)
                    If m_Editor Is m_ComboEditor Then m_ComboEditor.DroppedDown = True
                Case "DateTimeNow"
                    If m_Editor Is m_TextEditor Then m_TextEditor.Text = DateTime.Now.ToString()
                ' FarPoint's own input maps bind Ctrl+C, Ctrl+X and Ctrl+V to clipboard actions.
                ' This stub binds none of them in DefaultKeys and carries out no action that lacks
                ' a case here. It returns False, so the key stays unhandled.
                Case Else
                    Return False
            End Select
            Invalidate()
            Return True
        End Function
#End Region

#Region "Focus"
        ' GotFocus and LostFocus reach the program once for the control and its editor together.
        Protected Overrides Sub OnGotFocus(ByVal e As EventArgs)
            RaiseGotFocus()
        End Sub

        Protected Overrides Sub OnLostFocus(ByVal e As EventArgs)
            CheckFocusLater()
        End Sub

        Private Sub Editor_GotFocus(ByVal sender As Object, ByVal e As EventArgs)
            RaiseGotFocus()
        End Sub

        Private Sub Editor_LostFocus(ByVal sender As Object, ByVal e As EventArgs)
            CheckFocusLater()
        End Sub

        Private Sub RaiseGotFocus()
            If m_FocusRaised Then Return
            m_FocusRaised = True
            Invalidate()
            MyBase.OnGotFocus(EventArgs.Empty)
        End Sub

        ' The focus may only be passing between the control and its editor: looked at once it has settled.
        Private Sub CheckFocusLater()
            If IsHandleCreated AndAlso Not IsDisposed Then BeginInvoke(New MethodInvoker(AddressOf CheckFocus))
        End Sub

        Private Sub CheckFocus()
            If IsDisposed OrElse Not m_FocusRaised OrElse ContainsFocus Then Return
            m_FocusRaised = False
            If m_Editor IsNot Nothing AndAlso m_Editor IsNot m_ComboEditor Then EndEdit(True)
            Invalidate()
            MyBase.OnLostFocus(EventArgs.Empty)
        End Sub
#End Region

#Region "Editing"
        ''' <summary>Whether the user may type into a cell: Normal or RowMode, not locked on a protected sheet, not a static or read-only type.</summary>
        Private Shared Function CanEdit(ByVal sv As SheetView, ByVal r As Integer, ByVal c As Integer) As Boolean
            If r < 0 OrElse c < 0 OrElse r >= sv.RowCount OrElse c >= sv.ColumnCount Then Return False
            If sv.OperationMode <> OperationMode.Normal AndAlso sv.OperationMode <> OperationMode.RowMode Then Return False
            Dim st = sv.Data.StyleAt(r, c)
            If st.Locked AndAlso sv.Protect Then Return False
            Dim ct = st.CellType
            If ct Is Nothing OrElse TypeOf ct Is ComboBoxCellType Then Return True
            Dim eb = TryCast(ct, EditBaseCellType)
            Return eb IsNot Nothing AndAlso Not eb.ReadOnly AndAlso Not eb.Static
        End Function

        ''' <summary>Opens the editor on the active cell; text (a typed character) replaces the cell's
        ''' text, else EditModeReplace selects it all. False when the cell can't be edited.</summary>
        Private Function BeginEdit(ByVal text As String) As Boolean
            Dim sv = ActiveSheet
            If sv Is Nothing Then Return False
            Dim r = sv.ActiveRowIndex, c = sv.ActiveColumnIndex
            If Not CanEdit(sv, r, c) Then Return False
            EndEdit(True)
            ShowCell(r, c)
            Arrange()
            Dim st = sv.Data.StyleAt(r, c)
            Dim rc = Rectangle.Intersect(CellRectangle(sv, r, c), m_DataRect)
            rc = Rectangle.FromLTRB(rc.Left, rc.Top, rc.Right - 1, rc.Bottom - 1)
            If rc.Width <= 0 OrElse rc.Height <= 0 Then Return False
            Dim value = sv.GetValue(r, c)
            Dim combo = TryCast(st.CellType, ComboBoxCellType)
            Dim ed As Control
            If combo IsNot Nothing Then
                m_ComboEditor.Items.Clear()
                m_ComboEditor.Items.AddRange(combo.Items)
                Dim s = Convert.ToString(value)
                Select Case combo.EditorValue
                    Case EditorValue.Index : m_ComboEditor.SelectedIndex = If(IsNumeric(value) AndAlso CInt(value) < combo.Items.Length, CInt(value), -1)
                    Case EditorValue.ItemData : m_ComboEditor.SelectedIndex = If(Array.IndexOf(combo.ItemData, s) < combo.Items.Length, Array.IndexOf(combo.ItemData, s), -1)
                    Case Else : m_ComboEditor.SelectedIndex = Array.IndexOf(combo.Items, s)
                End Select
                ed = m_ComboEditor
            Else
                Dim tc = TryCast(st.CellType, TextCellType)
                m_TextEditor.MaxLength = If(tc Is Nothing OrElse tc.MaxLength <= 0, 32767, tc.MaxLength)
                m_TextEditor.CharacterCasing = If(tc Is Nothing, CharacterCasing.Normal, tc.CharacterCasing)
                m_TextEditor.Multiline = tc IsNot Nothing AndAlso (tc.Multiline OrElse tc.WordWrap)
                Dim h = st.HorizontalAlignment
                If h = CellHorizontalAlignment.General AndAlso TypeOf st.CellType Is NumberCellType Then h = CellHorizontalAlignment.Right
                m_TextEditor.TextAlign = If(h = CellHorizontalAlignment.Right, HorizontalAlignment.Right, If(h = CellHorizontalAlignment.Center, HorizontalAlignment.Center, HorizontalAlignment.Left))
                ' A number is edited without its separators.
                m_TextEditor.Text = If(text, If(TypeOf st.CellType Is NumberCellType AndAlso IsNumeric(value) AndAlso Not TypeOf value Is String, Convert.ToString(value), sv.Data.TextAt(r, c)))
                ed = m_TextEditor
            End If
            ed.Font = If(st.Font, Font)
            ed.BackColor = If(st.BackColor.IsEmpty, Color.White, st.BackColor)
            ed.ForeColor = If(st.ForeColor.IsEmpty, Color.Black, st.ForeColor)
            If ed Is m_TextEditor Then
                Dim th = Math.Min(rc.Height, If(m_TextEditor.Multiline, rc.Height, ed.Font.Height + 2))
                ed.Bounds = New Rectangle(rc.X, rc.Y + (rc.Height - th) \ 2, rc.Width, th)
            Else
                ed.Bounds = rc
            End If
            ' FarPoint raises EditModeOn as a cell enters edit mode and EditChange as the editor's
            ' text changes. This stub raises neither; the program hears only Change, once EndEdit
            ' commits a new value.
            m_Editor = ed : m_EditSheet = sv : m_EditRow = r : m_EditCol = c
            ed.Visible = True
            ed.BringToFront()
            ed.Focus()
            If ed Is m_TextEditor Then
                If text Is Nothing AndAlso EditModeReplace Then
                    m_TextEditor.SelectAll()
                Else
                    m_TextEditor.SelectionStart = m_TextEditor.TextLength : m_TextEditor.SelectionLength = 0
                End If
            End If
            Invalidate()
            Return True
        End Function

        ''' <summary>Closes the editor; with commit a changed value goes into the cell and Change is raised.</summary>
        Friend Sub EndEdit(ByVal commit As Boolean)
            ' FarPoint raises EditModeOff when editing ends, whether the edit is committed or
            ' cancelled. This stub raises no such event.
            If m_Editor Is Nothing Then Return
            Dim ed = m_Editor, sv = m_EditSheet, r = m_EditRow, c = m_EditCol
            m_Editor = Nothing : m_EditSheet = Nothing : m_EditRow = -1 : m_EditCol = -1
            If ed.ContainsFocus Then Focus()
            ed.Visible = False
            Invalidate()
            If Not commit OrElse r < 0 OrElse c < 0 OrElse r >= sv.RowCount OrElse c >= sv.ColumnCount Then Return
            Dim st = sv.Data.StyleAt(r, c)
            Dim old = sv.GetValue(r, c)
            Dim value As Object
            Dim combo = TryCast(st.CellType, ComboBoxCellType)
            If ed Is m_ComboEditor AndAlso combo IsNot Nothing Then
                Dim i = m_ComboEditor.SelectedIndex
                If i < 0 Then Return
                Select Case combo.EditorValue
                    Case EditorValue.Index : value = i
                    Case EditorValue.ItemData : value = If(i < combo.ItemData.Length, combo.ItemData(i), combo.Items(i))
                    Case Else : value = combo.Items(i)
                End Select
            ElseIf TypeOf st.CellType Is NumberCellType Then
                Dim t = m_TextEditor.Text.Trim()
                Dim sep = DirectCast(st.CellType, NumberCellType).Separator
                If sep <> "" Then t = t.Replace(sep, "")
                If t = "" Then
                    value = Nothing
                ElseIf IsNumeric(t) Then
                    value = CDbl(t)
                Else
                    Return
                End If
            Else
                value = m_TextEditor.Text
            End If
            If SameValue(old, value) Then Return
            sv.SetValue(r, c, value)
            OnChange(New ChangeEventArgs(r, c))
        End Sub

        Private Shared Function SameValue(ByVal a As Object, ByVal b As Object) As Boolean
            If IsDBNull(a) Then a = Nothing
            If a IsNot Nothing AndAlso b IsNot Nothing AndAlso Not TypeOf a Is String AndAlso Not TypeOf b Is String AndAlso IsNumeric(a) AndAlso IsNumeric(b) Then Return CDbl(a) = CDbl(b)
            Return Convert.ToString(a) = Convert.ToString(b)
        End Function
#End Region

    End Class

End Namespace
