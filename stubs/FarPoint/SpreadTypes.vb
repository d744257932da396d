' Stand-in for FarPoint Spread for Windows Forms: the small types of FarPoint.Win.Spread (enums,
' event arguments, input maps and key actions, skins, grid lines, tips), written from the
' program's own calls.

Namespace FarPoint.Win.Spread

#Region "Enums"
    ' Numbers as the program sets them from integers: Normal 0, RowMode 2, SingleSelect 3.
    Public Enum OperationMode
        ''' <summary>
        ''' Only four modes are named here; FarPoint's OperationMode also has MultiSelect and
        ''' ExtendedSelect, so an integer 4 or 5 cast to this enum gives a value with no name.
        ''' </summary>
        Normal = 0
        [ReadOnly] = 1
        RowMode = 2
        SingleSelect = 3
    End Enum

    Public Enum InputMapMode
        WhenFocused = 0
        WhenAncestorOfFocused = 1
    End Enum

    ' The program sets 1 and 2 and compares with these numbers.
    Public Enum CellHorizontalAlignment
        General = 0
        Left = 1
        Center = 2
        Right = 3
    End Enum

    Public Enum CellVerticalAlignment
        General = 0
        Top = 1
        Center = 2
        Bottom = 3
    End Enum

    Public Enum ScrollBarPolicy
        AsNeeded = 0
        Always = 1
        Never = 2
    End Enum

    Public Enum ScrollBarTrackPolicy
        Off = 0
        Vertical = 1
        Horizontal = 2
        Both = 3
    End Enum

    Public Enum ScrollTipPolicy
        Off = 0
        Vertical = 1
        Horizontal = 2
        Both = 3
    End Enum

    <Flags()>
    Public Enum SelectionBlockOptions
        None = 0
        Cells = 1
        Rows = 2
        Columns = 4
    End Enum

    Public Enum SelectionStyles
        SelectionColors = 0
        ClassicSelection = 1
        SelectionRenderer = 2
    End Enum

    Public Enum TabStripPolicy
        AsNeeded = 0
        Always = 1
        Never = 2
    End Enum

    Public Enum GridLines
        None = 0
        Horizontal = 1
        Vertical = 2
        Both = 3
    End Enum

    Public Enum GridLineType
        None = 0
        Flat = 1
        FlatSolid = 2
        Lowered = 3
        Raised = 4
        DashDotDot = 5
    End Enum

    Public Enum HeaderAutoText
        Blank = 0
        Numbers = 1
        Letters = 2
    End Enum
#End Region

#Region "Event arguments"
    Public Class CellClickEventArgs
        Inherits EventArgs
        ''' <summary>A click on a column header arrives with row -1, on a row header with column -1.</summary>
        Public Sub New(ByVal row As Integer, ByVal column As Integer, ByVal button As MouseButtons, ByVal x As Integer, ByVal y As Integer)
            Me.Row = row : Me.Column = column : Me.Button = button : Me.X = x : Me.Y = y
        End Sub
        Public ReadOnly Property Row() As Integer
        Public ReadOnly Property Column() As Integer
        Public ReadOnly Property Button() As MouseButtons
        Public ReadOnly Property X() As Integer
        Public ReadOnly Property Y() As Integer
        Public Property Cancel() As Boolean
    End Class

    Public Class ChangeEventArgs
        Inherits EventArgs
        Public Sub New(ByVal row As Integer, ByVal column As Integer)
            Me.Row = row : Me.Column = column
        End Sub
        Public ReadOnly Property Row() As Integer
        Public ReadOnly Property Column() As Integer
    End Class

    Public Class LeaveCellEventArgs
        Inherits EventArgs
        Public Sub New(ByVal row As Integer, ByVal column As Integer, ByVal newRow As Integer, ByVal newColumn As Integer)
            Me.Row = row : Me.Column = column : Me.NewRow = newRow : Me.NewColumn = newColumn
        End Sub
        Public ReadOnly Property Row() As Integer
        Public ReadOnly Property Column() As Integer
        Public ReadOnly Property NewRow() As Integer
        Public ReadOnly Property NewColumn() As Integer
        Public Property Cancel() As Boolean
    End Class

    Public Class EditorNotifyEventArgs
        Inherits EventArgs
        Public Sub New(ByVal row As Integer, ByVal column As Integer, ByVal editingControl As Control)
            Me.Row = row : Me.Column = column : Me.EditingControl = editingControl
        End Sub
        Public ReadOnly Property Row() As Integer
        Public ReadOnly Property Column() As Integer
        Public ReadOnly Property EditingControl() As Control
    End Class

    Public Delegate Sub CellClickEventHandler(ByVal sender As Object, ByVal e As CellClickEventArgs)
    Public Delegate Sub ChangeEventHandler(ByVal sender As Object, ByVal e As ChangeEventArgs)
    Public Delegate Sub LeaveCellEventHandler(ByVal sender As Object, ByVal e As LeaveCellEventArgs)
    Public Delegate Sub EditorNotifyEventHandler(ByVal sender As Object, ByVal e As EditorNotifyEventArgs)
#End Region

#Region "Input maps"
    ''' <summary>A key with its modifiers.</summary>
    Public Class Keystroke
        Public Sub New(ByVal keyCode As Keys, ByVal modifiers As Keys)
            Me.KeyCode = keyCode : Me.Modifiers = modifiers
        End Sub
        Public ReadOnly Property KeyCode() As Keys
        Public ReadOnly Property Modifiers() As Keys

        Public Overrides Function Equals(ByVal obj As Object) As Boolean
            Dim k = TryCast(obj, Keystroke)
            Return k IsNot Nothing AndAlso k.KeyCode = KeyCode AndAlso k.Modifiers = Modifiers
        End Function
        Public Overrides Function GetHashCode() As Integer
            Return CInt(KeyCode) Xor (CInt(Modifiers) >> 8)
        End Function
    End Class

    ''' <summary>A named thing the grid does for a key; the control carries it out (part 2).</summary>
    Public Class SpreadAction
        Friend Sub New(ByVal name As String)
            Me.Name = name
        End Sub
        Public ReadOnly Property Name() As String
        Public Overrides Function ToString() As String
            Return Name
        End Function
    End Class

    ''' <summary>Key to action mappings; a key not found here is looked up in Parent.</summary>
    Public Class InputMap
        Private ReadOnly m_Map As New Dictionary(Of Keystroke, Object)

        Public Property Parent() As InputMap

        ' The action is typed Object: the program also passes actions held in Object variables.
        Public Sub Put(ByVal keystroke As Keystroke, ByVal action As Object)
            If action Is Nothing Then
                m_Map.Remove(keystroke)
            Else
                m_Map(keystroke) = action
            End If
        End Sub

        ''' <summary>The action for a key, looked up through the parents; Nothing when none.</summary>
        Public Function [Get](ByVal keystroke As Keystroke) As Object
            Dim m As InputMap = Me
            While m IsNot Nothing
                Dim a As Object = Nothing
                If m.m_Map.TryGetValue(keystroke, a) Then Return a
                m = m.Parent
            End While
            Return Nothing
        End Function
    End Class

    ''' <summary>
    ''' Each field is only a named token that does nothing by itself. In FarPoint these fields are
    ''' Action objects that carry out the move, selection or edit themselves.
    ''' </summary>
    Public NotInheritable Class SpreadActions
        Private Sub New()
        End Sub
        Public Shared ReadOnly CancelEditing As New SpreadAction("CancelEditing")
        Public Shared ReadOnly ClearCell As New SpreadAction("ClearCell")
        Public Shared ReadOnly ComboShowList As New SpreadAction("ComboShowList")
        Public Shared ReadOnly DateTimeNow As New SpreadAction("DateTimeNow")
        Public Shared ReadOnly ExtendToFirstCell As New SpreadAction("ExtendToFirstCell")
        Public Shared ReadOnly ExtendToFirstColumn As New SpreadAction("ExtendToFirstColumn")
        Public Shared ReadOnly ExtendToLastCell As New SpreadAction("ExtendToLastCell")
        Public Shared ReadOnly ExtendToLastColumn As New SpreadAction("ExtendToLastColumn")
        Public Shared ReadOnly ExtendToNextColumnVisual As New SpreadAction("ExtendToNextColumnVisual")
        Public Shared ReadOnly ExtendToNextPageOfColumns As New SpreadAction("ExtendToNextPageOfColumns")
        Public Shared ReadOnly ExtendToNextPageOfRows As New SpreadAction("ExtendToNextPageOfRows")
        Public Shared ReadOnly ExtendToNextRow As New SpreadAction("ExtendToNextRow")
        Public Shared ReadOnly ExtendToPreviousColumnVisual As New SpreadAction("ExtendToPreviousColumnVisual")
        Public Shared ReadOnly ExtendToPreviousPageOfColumns As New SpreadAction("ExtendToPreviousPageOfColumns")
        Public Shared ReadOnly ExtendToPreviousPageOfRows As New SpreadAction("ExtendToPreviousPageOfRows")
        Public Shared ReadOnly ExtendToPreviousRow As New SpreadAction("ExtendToPreviousRow")
        Public Shared ReadOnly MoveToFirstCell As New SpreadAction("MoveToFirstCell")
        Public Shared ReadOnly MoveToFirstColumn As New SpreadAction("MoveToFirstColumn")
        Public Shared ReadOnly MoveToLastCell As New SpreadAction("MoveToLastCell")
        Public Shared ReadOnly MoveToLastColumn As New SpreadAction("MoveToLastColumn")
        Public Shared ReadOnly MoveToNextColumn As New SpreadAction("MoveToNextColumn")
        Public Shared ReadOnly MoveToNextColumnVisual As New SpreadAction("MoveToNextColumnVisual")
        Public Shared ReadOnly MoveToNextColumnWrap As New SpreadAction("MoveToNextColumnWrap")
        Public Shared ReadOnly MoveToNextPageOfColumns As New SpreadAction("MoveToNextPageOfColumns")
        Public Shared ReadOnly MoveToNextPageOfRows As New SpreadAction("MoveToNextPageOfRows")
        Public Shared ReadOnly MoveToNextRow As New SpreadAction("MoveToNextRow")
        Public Shared ReadOnly MoveToPreviousColumn As New SpreadAction("MoveToPreviousColumn")
        Public Shared ReadOnly MoveToPreviousColumnVisual As New SpreadAction("MoveToPreviousColumnVisual")
        Public Shared ReadOnly MoveToPreviousColumnWrap As New SpreadAction("MoveToPreviousColumnWrap")
        Public Shared ReadOnly MoveToPreviousPageOfColumns As New SpreadAction("MoveToPreviousPageOfColumns")
        Public Shared ReadOnly MoveToPreviousPageOfRows As New SpreadAction("MoveToPreviousPageOfRows")
        Public Shared ReadOnly MoveToPreviousRow As New SpreadAction("MoveToPreviousRow")
        Public Shared ReadOnly ScrollToFirstCell As New SpreadAction("ScrollToFirstCell")
        Public Shared ReadOnly ScrollToFirstColumn As New SpreadAction("ScrollToFirstColumn")
        Public Shared ReadOnly ScrollToLastCell As New SpreadAction("ScrollToLastCell")
        Public Shared ReadOnly ScrollToLastColumn As New SpreadAction("ScrollToLastColumn")
        Public Shared ReadOnly ScrollToNextColumnVisual As New SpreadAction("ScrollToNextColumnVisual")
        Public Shared ReadOnly ScrollToNextPageOfColumns As New SpreadAction("ScrollToNextPageOfColumns")
        Public Shared ReadOnly ScrollToNextPageOfRows As New SpreadAction("ScrollToNextPageOfRows")
        Public Shared ReadOnly ScrollToNextRow As New SpreadAction("ScrollToNextRow")
        Public Shared ReadOnly ScrollToPreviousColumnVisual As New SpreadAction("ScrollToPreviousColumnVisual")
        Public Shared ReadOnly ScrollToPreviousPageOfColumns As New SpreadAction("ScrollToPreviousPageOfColumns")
        Public Shared ReadOnly ScrollToPreviousPageOfRows As New SpreadAction("ScrollToPreviousPageOfRows")
        Public Shared ReadOnly ScrollToPreviousRow As New SpreadAction("ScrollToPreviousRow")
        Public Shared ReadOnly SelectColumn As New SpreadAction("SelectColumn")
        Public Shared ReadOnly SelectFirstItem As New SpreadAction("SelectFirstItem")
        Public Shared ReadOnly SelectLastItem As New SpreadAction("SelectLastItem")
        Public Shared ReadOnly SelectNextItem As New SpreadAction("SelectNextItem")
        Public Shared ReadOnly SelectNextPageOfItems As New SpreadAction("SelectNextPageOfItems")
        Public Shared ReadOnly SelectPreviousItem As New SpreadAction("SelectPreviousItem")
        Public Shared ReadOnly SelectPreviousPageOfItems As New SpreadAction("SelectPreviousPageOfItems")
        Public Shared ReadOnly SelectSheet As New SpreadAction("SelectSheet")
        Public Shared ReadOnly ShowSubEditor As New SpreadAction("ShowSubEditor")
        Public Shared ReadOnly StopEditing As New SpreadAction("StopEditing")
    End Class
#End Region

#Region "Appearance"
    Public Class GridLine
        Public Sub New()
            Me.New(GridLineType.Flat)
        End Sub
        Public Sub New(ByVal type As GridLineType)
            Me.Type = type
        End Sub
        Public ReadOnly Property Type() As GridLineType
    End Class

    Public Class TipAppearance
        Public Property BackColor() As Color = SystemColors.Info
        Public Property ForeColor() As Color = SystemColors.InfoText
        Public Property Font() As Font
    End Class

    ''' <summary>A named set of sheet colours. Only the arguments whose meaning the program's calls
    ''' make plain are kept: the name, the grid line colour and the grid lines shown.</summary>
    Public Class SheetSkin
        Public Sub New(ByVal name As String, ByVal backColor As Color, ByVal c2 As Color, ByVal c3 As Color,
                       ByVal gridLineColor As Color, ByVal gridLines As GridLines,
                       ByVal c6 As Color, ByVal c7 As Color, ByVal c8 As Color, ByVal c9 As Color,
                       ByVal c10 As Color, ByVal c11 As Color, ByVal c12 As Color, ByVal c13 As Color,
                       ByVal b14 As Boolean, ByVal b15 As Boolean, ByVal b16 As Boolean, ByVal b17 As Boolean,
                       ByVal b18 As Boolean, ByVal b19 As Boolean, ByVal b20 As Boolean, ByVal b21 As Boolean,
                       ByVal s22 As String, ByVal s23 As String, ByVal s24 As String, ByVal s25 As String, ByVal s26 As String)
            ' The colour, flag and string arguments not stored here are dropped. A skin from this
            ' stub therefore carries no header, selection or other colours, unlike FarPoint's
            ' SheetSkin, which keeps each argument it is given.
            Me.Name = name : Me.BackColor = backColor : Me.GridLineColor = gridLineColor : Me.GridLines = gridLines
        End Sub
        Public ReadOnly Property Name() As String
        Public ReadOnly Property BackColor() As Color
        Public ReadOnly Property GridLineColor() As Color
        Public ReadOnly Property GridLines() As GridLines
    End Class
#End Region

End Namespace
