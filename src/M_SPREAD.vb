' Shared setup and data helpers for SpreadP1 grids and their child sheets, plus two custom cell
' borders. SPR_SET and SPR_SET_CHILD apply the common font, row height, selection colors and lock
' state. SPR_CLEAR resets rows, and SPR_END shows and repaints the control. The get/set helpers
' take the column before the row and pass them to the sheet in row-first order. setData and
' setDataRow write visible cell values, while setCell and setCellRow store into each cell's Tag;
' all of them turn DBNull into an empty string and apply an optional Format style first.
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Module M_SPREAD
    Public Sub SPR_SET(ByRef spr As SpreadP1, Optional ByVal ColsFrozen As Integer = 0, _
                            Optional ByVal RowsFrozen As Integer = 0, Optional ByVal MaxRows As Integer = 1, _
                            Optional ByVal OperationMode As FarPoint.Win.Spread.OperationMode = 2, _
                            Optional ByVal Lock As Boolean = False, Optional ByVal DefaultRowHeight As Boolean = True, _
                            Optional ByVal HeaderTextMode As Boolean = False, Optional ByVal RetainSelectionBlock As Boolean = False)

        ' When MaxRows is 0 the sheet holds one row while the styles below are applied; the last
        ' statement still sets the count to MaxRows.
        If MaxRows = 0 Then
            spr.ActiveSheet.Rows.Count = 1
        End If
        spr.Font = New Font("MS Sans Serif", 8, GraphicsUnit.Point)
        spr.ActiveSheet.DefaultStyle.Font = New Font("MS Sans Serif", 8, GraphicsUnit.Point)
        If DefaultRowHeight Then
            ' The -1 index applies the height to all rows of the sheet rather than to a single
            ' row.
            spr.ActiveSheet.SetRowHeight(-1, M_CTR.cSprRowHeight)
        End If

        If HeaderTextMode = True Then
            Dim CT As New FarPoint.Win.Spread.CellType.TextCellType

            ' Column header labels are then rendered as plain text cells.
            spr.ActiveSheet.ColumnHeader.DefaultStyle.CellType = CT
        End If

        spr.ActiveSheet.GrayAreaBackColor = M_CTR.cSprGreyAreaBackColor
        spr.ActiveSheet.SelectionBackColor = M_CTR.cSprSelectionBackColor
        spr.ActiveSheet.SelectionStyle = FarPoint.Win.Spread.SelectionStyles.SelectionColors

        ' When omitted, the mode is the enum value 2.
        spr.ActiveSheet.OperationMode = OperationMode
        spr.ActiveSheet.FrozenColumnCount = ColsFrozen
        spr.ActiveSheet.FrozenRowCount = RowsFrozen
        spr.ActiveSheet.DefaultStyle.VerticalAlignment = CellVerticalAlignment.Center
        spr.ActiveSheet.DefaultStyle.Locked = Lock
        spr.RetainSelectionBlock = RetainSelectionBlock
        ' Row count is set after all styling, so it replaces any count set earlier in this method.
        spr.ActiveSheet.Rows.Count = MaxRows



    End Sub

    ''' <summary>
    ''' Formats a child SheetView of a hierarchical spread to match the parent look, always locked
    ''' and with fixed column widths, then colors it by its parent relation name.
    ''' </summary>
    Public Sub SPR_SET_CHILD(ByVal sv As SheetView)

        sv.DataAutoCellTypes = True
        sv.DefaultStyle.Font = New Font("MS Sans Serif", 8, GraphicsUnit.Point)
        sv.SetRowHeight(-1, M_CTR.cSprRowHeight)

        sv.GrayAreaBackColor = M_CTR.cSprGreyAreaBackColor
        sv.SelectionBackColor = M_CTR.cSprSelectionBackColor
        sv.SelectionStyle = FarPoint.Win.Spread.SelectionStyles.SelectionColors

        ' Child row headers show no automatic numbering.
        sv.RowHeader.AutoText = HeaderAutoText.Blank
        sv.ColumnHeader.DefaultStyle.HorizontalAlignment = CellHorizontalAlignment.Center
        sv.ColumnHeader.DefaultStyle.VerticalAlignment = CellVerticalAlignment.Center
        sv.OperationMode = 0
        sv.DataAutoSizeColumns = False

        sv.DefaultStyle.Locked = True
        With sv
            ' Only the relation names R1 and R2 get colors and row heights; any other name keeps
            ' the defaults set above.
            Select Case sv.ParentRelationName
                Case "R1"
                    ' R1 children get one extra column inserted at index 0, which shifts every
                    ' existing column one place to the right.
                    sv.Columns.Add(0, 1)
                    .ColumnHeader.DefaultStyle.BackColor = M_CTR.cRelation1HeaderColor
                    .RowHeader.DefaultStyle.BackColor = M_CTR.cRelation1HeaderColor
                    .SheetCornerStyle.BackColor = M_CTR.cRelation1HeaderColor
                    .DefaultStyle.BackColor = Color.LightCyan

                    ' The fixed height of 25 overrides the default height set above, but only for
                    ' rows that exist now; rows added later are not covered.
                    For i As Integer = 0 To sv.RowCount - 1
                        sv.Rows(i).Height = 25
                    Next
                Case "R2"
                    .ColumnHeader.DefaultStyle.BackColor = M_CTR.cRelation2HeaderColor
                    .RowHeader.DefaultStyle.BackColor = M_CTR.cRelation2HeaderColor
                    .SheetCornerStyle.BackColor = M_CTR.cRelation2HeaderColor
                    .DefaultStyle.BackColor = Color.MintCream

                    For i As Integer = 0 To sv.RowCount - 1
                        sv.Rows(i).Height = 25
                    Next
            End Select
        End With

    End Sub

    ''' <summary>
    ''' Binds KeyCode, with no modifier, to Action in the input map used while focus is inside the
    ''' spread.
    ''' </summary>
    Public Sub SPR_KEY(ByRef spr As SpreadP1, ByVal KeyCode As Keys, ByVal Action As Object)
        Dim im As New InputMap

        With spr.GetInputMap(InputMapMode.WhenAncestorOfFocused)
            .Put(New Keystroke(KeyCode, Keys.None), Action)
        End With
    End Sub

    Public Sub vS_KeyDown(ByVal fpsA As SpreadP1, ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Dim iX As Integer = fpsA.ActiveSheet.ActiveRowIndex
        Dim iY As Integer = fpsA.ActiveSheet.ActiveColumnIndex

        ' The test needs Ctrl alone, so Ctrl+Shift+V does not match; the clipboard is emptied and
        ' the active cell is set to an empty string.
        If Control.ModifierKeys = Keys.Control AndAlso e.KeyCode = Keys.V Then 'CTRL + V
            System.Windows.Forms.Clipboard.Clear()
            setData(fpsA, iY, iX, "")
        End If
    End Sub

    ''' <summary>
    ''' Example: with 10 rows, row 3 and rowCount omitted, rowCount becomes 7 and rows 3 to 9 are
    ''' cleared across every column.
    ''' </summary>
    Public Sub SPR_CLEAR(ByRef spr As SpreadP1, Optional ByVal row As Integer = 0, Optional ByVal rowCount As Integer = -1, Optional ByVal MaxRow As Integer = -1)

        If MaxRow > -1 Then spr.ActiveSheet.RowCount = MaxRow
        If rowCount < 0 Then rowCount = spr.ActiveSheet.RowCount - row     ' rowCount omitted: every row from row on
        If rowCount > 0 Then
            ' If the range runs past the end, for example row 8 and rowCount 5 on 10 rows, the
            ' sheet is cut to 8 rows and then grown to 13, so those rows come back empty.
            If spr.ActiveSheet.RowCount >= (row + rowCount) Then
                spr.ActiveSheet.ClearRange(row, 0, rowCount, spr.ActiveSheet.ColumnCount, True)
            Else
                spr.ActiveSheet.RowCount = row
                spr.ActiveSheet.RowCount = row + rowCount
            End If

        End If
        ' Text color is reset to black over the whole sheet, including rows outside the cleared
        ' range.
        spr.ActiveSheet.Cells(0, 0, spr.ActiveSheet.RowCount - 1, spr.ActiveSheet.ColumnCount - 1).ForeColor = Color.Black

    End Sub

    Public Sub SPR_END(ByRef spr As SpreadP1)
        With spr
            .Visible = True
            .Enabled = True
            .Refresh()
        End With

    End Sub

    ''' <summary>
    ''' Column comes first here but the sheet API takes the row first; getCell is the matching
    ''' reader for values stored by setCell.
    ''' </summary>
    Public Function getData(ByVal fpsA As SpreadP1, ByVal Col As Integer, ByVal Row As Integer)
        Return fpsA.ActiveSheet.GetValue(Row, Col)
    End Function
    Public Function getCell(ByVal fpsA As SpreadP1, ByVal Col As Integer, ByVal Row As Integer)
        Return fpsA.ActiveSheet.Cells(Row, Col).Tag
    End Function

    Public Sub setData(ByVal fpsA As SpreadP1, ByVal Col As Integer, ByVal Row As Integer, ByVal Value As Object, Optional ByVal Style As String = "", Optional ByVal UseCheck As Boolean = False)
        If UseCheck = False Then
            If IsDBNull(Value) Then
                Value = ""
            End If

            ' Numbers are formatted as Double and stored as a string, for example 1234.5 with
            ' "#,##0" gives "1,235"; with an empty Style nothing is changed.
            If IsNumeric(Value) And Style <> "" Then
                Value = Format(CType(Value, Double), Style)
            ElseIf CStr(Value) <> "" And Style <> "" Then
                Value = Format(CType(Value, String), Style)
            End If
        Else
            ' A new checkbox cell type with separate pictures for each state is attached to the
            ' target cell on every call.
            Dim t_CellType As New CheckBoxCellType

            With t_CellType
                .Picture.False = My.Resources.riB_NO
                .Picture.FalseDisabled = My.Resources.riB_NO
                .Picture.FalsePressed = My.Resources.riB_NO
                .Picture.True = My.Resources.riB_YES
                .Picture.TrueDisabled = My.Resources.riB_YES
                .Picture.TruePressed = My.Resources.riB_YES
            End With

            fpsA.ActiveSheet.Cells(Row, Col).CellType = t_CellType
            ' 0 becomes False and any positive number becomes True; negative numbers are stored
            ' unchanged.
            If CInt(Value) = 0 Then
                Value = False
            End If
            If CInt(Value) > 0 Then
                Value = True
            End If
        End If
        fpsA.ActiveSheet.SetValue(Row, Col, Value)
    End Sub

    ''' <summary>
    ''' Uses the same formatting as setData but writes to the cell Tag, so the visible cell value is
    ''' left untouched.
    ''' </summary>
    Public Sub setCell(ByVal fpsA As SpreadP1, ByVal Col As Integer, ByVal Row As Integer, ByVal Value As Object, Optional ByVal Style As String = "")
        If IsDBNull(Value) Then
            Value = ""
        End If

        If IsNumeric(Value) And Style <> "" Then
            Value = Format(CType(Value, Double), Style)
        ElseIf CStr(Value) <> "" And Style <> "" Then
            Value = Format(CType(Value, String), Style)
        End If

        fpsA.ActiveSheet.Cells(Row, Col).Tag = Value
    End Sub

    ''' <summary>
    ''' Writes one formatted value into column Col of every current row; nothing is written on a
    ''' sheet with no rows.
    ''' </summary>
    Public Sub setDataRow(ByVal fpsA As SpreadP1, ByVal Col As Integer, ByVal Value As Object, Optional ByVal Style As String = "")
        Dim Row As Integer = 0

        If IsDBNull(Value) Then
            Value = ""
        End If

        If IsNumeric(Value) And Style <> "" Then
            Value = Format(CType(Value, Double), Style)
        ElseIf CStr(Value) <> "" And Style <> "" Then
            Value = Format(CType(Value, String), Style)
        End If

        For Row = 0 To fpsA.ActiveSheet.RowCount - 1
            fpsA.ActiveSheet.SetValue(Row, Col, Value)
        Next

    End Sub

    ''' <summary>
    ''' Row-wide counterpart of setCell, storing the same formatted value in each row's Tag for
    ''' column Col.
    ''' </summary>
    Public Sub setCellRow(ByVal fpsA As SpreadP1, ByVal Col As Integer, ByVal Value As Object, Optional ByVal Style As String = "")
        Dim Row As Integer = 0

        If IsDBNull(Value) Then
            Value = ""
        End If

        If IsNumeric(Value) And Style <> "" Then
            Value = Format(CType(Value, Double), Style)
        ElseIf Value <> "" And Style <> "" Then
            Value = Format(CType(Value, String), Style)
        End If

        For Row = 0 To fpsA.ActiveSheet.RowCount - 1
            fpsA.ActiveSheet.Cells(Row, Col).Tag = Value
        Next
    End Sub

End Module
''' <summary>
''' Border that paints underlineCount one-pixel red lines at the bottom of a cell, separated by
''' one-pixel gaps, on top of an optional base border.
''' </summary>
Public Class C_SprUnderLineBorder
    Implements IBorder

    Private underlineCount As Integer
    Private baseBorder As IBorder
    Private m_inset As Inset

    Public Sub New(ByVal underlineCount As Integer, ByVal baseBorder As IBorder)
        ' A count below 1 would produce no lines and a negative inset, so it is rejected.
        If underlineCount < 1 Then
            Throw New ArgumentException()
        End If
        Dim baseBorderInset As Inset
        If IsNothing(baseBorder) Then
            baseBorderInset = New Inset(0, 0, 0, 0)
        Else
            baseBorderInset = baseBorder.Inset
        End If
        Me.underlineCount = underlineCount
        Me.baseBorder = baseBorder

        ' The bottom inset grows to 2n-1 pixels, for example 5 for three lines, which keeps
        ' content above the lines; the other sides come from the base border, or 0 when there is
        ' none.
        m_inset = New Inset(baseBorderInset.Left, baseBorderInset.Top, baseBorderInset.Right, Math.Max(baseBorderInset.Bottom, 2 * underlineCount - 1))
    End Sub

    Public ReadOnly Property Inset() As FarPoint.Win.Inset Implements FarPoint.Win.IBorder.Inset
        Get
            Return m_inset
        End Get
    End Property

    ''' <summary>
    ''' The base border is painted first; the bottom band is then painted white so the base
    ''' border's own bottom edge does not show between the red lines.
    ''' </summary>
    Public Sub Paint(ByVal g As System.Drawing.Graphics, ByVal x As Integer, ByVal y As Integer, ByVal width As Integer, ByVal height As Integer) Implements FarPoint.Win.IBorder.Paint
        If width > 0 And height > 0 Then
            'erase base border
            Dim underlineHeight As Integer = Math.Min(2 * underlineCount - 1, height)
            Dim underlineWidth As Integer = width

            ' underlineWidth equals width, so the lines start at x and span the full cell.
            Dim underlineStartX As Integer = x + (width - underlineWidth) / 2
            Dim underlineStartY As Object = y + height - underlineHeight

            If Not IsNothing(baseBorder) Then
                baseBorder.Paint(g, x, y, width, height)
            End If

            g.FillRectangle(Brushes.White, x, underlineStartY, width, underlineHeight)

            'draw underlines
            While underlineHeight > 0
                ' Lines are drawn from the bottom upward; with two lines, height 20 and y 0, the
                ' band is 3 high from y 17, lines go at 19 and 17, and the height then drops to
                ' -1, ending the loop. A cell shorter than the band gets fewer lines.
                g.FillRectangle(Brushes.Red, underlineStartX, underlineStartY + underlineHeight - 1, underlineWidth, 1)
                underlineHeight -= 2
            End While
        End If
    End Sub
End Class
''' <summary>
''' Frame border whose four edge strips, each m_Width thick, share one diagonal gradient from Color1
''' to Color2; the inset stays fixed at 3 whatever the width.
''' </summary>
Public Class C_SprGradientCellBorder
    Implements IBorder

    Private m_inset As Inset
    Private m_Color1 As Color
    Private m_Color2 As Color
    Private m_Width As Integer

    Public Sub New(ByVal Color1 As Color, ByVal Color2 As Color, ByVal width As Integer)
        m_inset = New Inset(3, 3, 3, 3)
        m_Color1 = Color1
        m_Color2 = Color2

        m_Width = width

    End Sub

    Public ReadOnly Property Inset() As FarPoint.Win.Inset Implements FarPoint.Win.IBorder.Inset
        Get
            Return m_inset
        End Get
    End Property

    Public Sub Paint(ByVal g As System.Drawing.Graphics, ByVal x As Integer, ByVal y As Integer, ByVal width As Integer, ByVal height As Integer) Implements FarPoint.Win.IBorder.Paint
        If width > 0 And height > 0 Then
            ' Thickness is clamped to the cell size, so a width of 10 on a 6-pixel-high cell fills
            ' the full height.
            Dim w1 As Integer = Math.Min(m_Width, width)
            Dim h1 As Integer = Math.Min(m_Width, height)

            ' The gradient spans the whole cell rectangle, so all four strips continue one
            ' gradient instead of each restarting it.
            Dim LGB As New System.Drawing.Drawing2D.LinearGradientBrush(New Rectangle(x, y, width, height), m_Color1, m_Color2, System.Drawing.Drawing2D.LinearGradientMode.ForwardDiagonal)

            'vyplnit romecky
            g.FillRectangle(LGB, x, y, w1, height)
            g.FillRectangle(LGB, x, y, width, h1)
            g.FillRectangle(LGB, x + width - w1, y, w1, height)
            g.FillRectangle(LGB, x, y + height - h1, width, h1)

            ' The brush holds GDI+ resources and is disposed after the four strips are drawn.
            LGB.Dispose()


        End If
    End Sub

End Class
