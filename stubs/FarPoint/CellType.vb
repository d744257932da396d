' Stand-in for FarPoint Spread for Windows Forms: the cell types of FarPoint.Win.Spread.CellType,
' written from the program's own calls. A cell type says how a value is shown (FormatValue) and
' edited; painting and editing live in the control.

Namespace FarPoint.Win.Spread.CellType

    Public Enum EditorValue
        Index = 0
        [String] = 1
        ItemData = 2
    End Enum

    Public MustInherit Class BaseCellType
        ''' <summary>The text shown for a value. Strings are shown as they are.</summary>
        Friend Overridable Function FormatValue(ByVal value As Object) As String
            If value Is Nothing OrElse IsDBNull(value) Then Return ""
            Return Convert.ToString(value)
        End Function
    End Class

    Public MustInherit Class EditBaseCellType
        Inherits BaseCellType
        Public Property ShrinkToFit() As Boolean
        Public Property WordWrap() As Boolean
        Public Property [Static]() As Boolean
        Public Property [ReadOnly]() As Boolean
        Public Property TextOrientation() As FarPoint.Win.TextOrientation
    End Class

    Public Class TextCellType
        Inherits EditBaseCellType
        Public Property MaxLength() As Integer = 255
        Public Property CharacterCasing() As CharacterCasing
        Public Property ScrollBars() As ScrollBars
        Public Property Multiline() As Boolean
    End Class

    Public Class GeneralCellType
        Inherits EditBaseCellType
    End Class

    Public Class NumberCellType
        Inherits EditBaseCellType
        Public Property DecimalPlaces() As Integer = 2
        Public Property DecimalSeparator() As String = "."
        Public Property Separator() As String = ","
        Public Property ShowSeparator() As Boolean
        Public Property NegativeRed() As Boolean
        Public Property MinimumValue() As Double = -99999999.99
        Public Property MaximumValue() As Double = 99999999.99

        ''' <summary>Numbers get DecimalPlaces and, with ShowSeparator, thousands separators; text stays as it is.</summary>
        Friend Overrides Function FormatValue(ByVal value As Object) As String
            If value Is Nothing OrElse IsDBNull(value) Then Return ""
            If TypeOf value Is String OrElse TypeOf value Is Boolean OrElse Not IsNumeric(value) Then Return Convert.ToString(value)
            Dim nfi As New Globalization.NumberFormatInfo With {
                .NumberDecimalSeparator = If(DecimalSeparator = "", ".", DecimalSeparator),
                .NumberGroupSeparator = If(ShowSeparator, Separator, ""),
                .NumberDecimalDigits = DecimalPlaces}
            Return CDbl(value).ToString("N", nfi)
        End Function
    End Class

    Public Class CheckBoxPictures
        Public Property [True]() As Image
        Public Property [False]() As Image
        Public Property TrueDisabled() As Image
        Public Property FalseDisabled() As Image
        Public Property TruePressed() As Image
        Public Property FalsePressed() As Image
    End Class

    Public Class CheckBoxCellType
        Inherits BaseCellType
        Public ReadOnly Property Picture() As New CheckBoxPictures
        Public Property BackgroundImage() As FarPoint.Win.Picture

        ''' <summary>A check box shows a picture, not text.</summary>
        Friend Overrides Function FormatValue(ByVal value As Object) As String
            ' FarPoint's check box can also show text beside the box, set through its Caption,
            ' TextTrue and TextFalse properties; this stub has none of these, so a check box cell
            ' never yields text here.
            Return ""
        End Function

        ''' <summary>Whether a stored value reads as checked (True, non-zero, "True").</summary>
        Friend Shared Function IsChecked(ByVal value As Object) As Boolean
            If value Is Nothing OrElse IsDBNull(value) Then Return False
            If TypeOf value Is Boolean Then Return CBool(value)
            If IsNumeric(value) Then Return CDbl(value) <> 0
            Return String.Equals(Convert.ToString(value), "True", StringComparison.OrdinalIgnoreCase)
        End Function
    End Class

    Public Class ButtonCellType
        Inherits BaseCellType
        Public Property Text() As String = ""
        Public Property TextDown() As String = ""
        Public Property ButtonColor2() As Color = SystemColors.ButtonFace

        Friend Overrides Function FormatValue(ByVal value As Object) As String
            Return Text
        End Function
    End Class

    Public Class ComboBoxCellType
        Inherits BaseCellType
        Public Property Items() As String() = New String() {}
        Public Property ItemData() As String() = New String() {}
        Public Property EditorValue() As EditorValue
        Public Property ButtonAlign() As FarPoint.Win.ButtonAlign = FarPoint.Win.ButtonAlign.Right

        ''' <summary>With EditorValue.ItemData the cell holds an item's data and shows its item text.</summary>
        Friend Overrides Function FormatValue(ByVal value As Object) As String
            Dim s As String = MyBase.FormatValue(value)
            Select Case EditorValue
                Case EditorValue.ItemData
                    Dim i As Integer = Array.IndexOf(ItemData, s)
                    If i >= 0 AndAlso i < Items.Length Then Return Items(i)
                Case EditorValue.Index
                    If IsNumeric(value) AndAlso CInt(value) >= 0 AndAlso CInt(value) < Items.Length Then Return Items(CInt(value))
            End Select
            Return s
        End Function
    End Class

    Public Class ImageCellType
        Inherits BaseCellType
        Public Property Style() As FarPoint.Win.RenderStyle
        Public Property TransparencyColor() As Color
        Public Property TransparencyTolerance() As Integer

        Friend Overrides Function FormatValue(ByVal value As Object) As String
            Return ""
        End Function
    End Class

End Namespace
