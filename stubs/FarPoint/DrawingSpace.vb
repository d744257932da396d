' Stand-in for FarPoint Spread for Windows Forms: FarPoint.Win.Spread.DrawingSpace, the shapes
' floating over a sheet (the signature box "rectangle1"), written from the program's own calls.
' Positions and sizes are in pixels from the sheet's top-left cell.

Namespace FarPoint.Win.Spread.DrawingSpace

    Public Class PSObject
        Inherits FarPoint.Win.ElementWindowless
        Public Property Name() As String = ""
        Public Property Left() As Integer
        Public Property Top() As Integer
        Public Property Width() As Integer = 100
        Public Property Height() As Integer = 50
        ''' <summary>An image drawn over the whole shape (in front of BackgroundImage).</summary>
        Public Property Picture() As Image

        Public Property Location() As Point
            Get
                Return New Point(Left, Top)
            End Get
            Set(ByVal value As Point)
                Left = value.X : Top = value.Y
            End Set
        End Property
    End Class

    Public Class PSShape
        Inherits PSObject
        Public Property ShapeOutlineColor() As Color = Color.Black
    End Class

    Public Class RectangleShape
        Inherits PSShape
    End Class

End Namespace
