' Stand-in for FarPoint Spread for Windows Forms: the FarPoint.Win namespace (borders, pictures,
' windowless elements and the alignment/visual-style enums), written from the program's own calls.
Imports System.Drawing.Drawing2D

Namespace FarPoint.Win

    Public Enum HorizontalAlignment
        Left = 0
        Center = 1
        Right = 2
    End Enum

    Public Enum VerticalAlignment
        Top = 0
        Center = 1
        Bottom = 2
    End Enum

    ' Normal = 0 and Stretch = 1: the program sets 1 where other reports name Stretch.
    Public Enum RenderStyle
        Normal = 0
        Stretch = 1
        Tile = 2
        Original = 3
    End Enum

    ' The program sets 4 where another report names TextTopDown.
    Public Enum TextOrientation
        TextHorizontal = 0
        TextTopDown = 4
    End Enum

    Public Enum VisualStyles
        Auto = 0
        Off = 1
        [On] = 2
        Inherit = 3
        NotSet = 4
        [True] = [On]
        [False] = Off
    End Enum

    Public Enum ButtonAlign
        Left = 0
        Right = 1
    End Enum

    ''' <summary>Space a border takes on each side of a cell.</summary>
    Public Class Inset
        Private m_Left, m_Top, m_Right, m_Bottom As Integer
        ' Called after a change, so that an inset handed out by a range writes back to every cell.
        Friend Changed As Action(Of Inset)

        Public Sub New(ByVal left As Integer, ByVal top As Integer, ByVal right As Integer, ByVal bottom As Integer)
            m_Left = left : m_Top = top : m_Right = right : m_Bottom = bottom
        End Sub

        Public Property Left() As Integer
            Get
                Return m_Left
            End Get
            Set(ByVal value As Integer)
                m_Left = value : Notify()
            End Set
        End Property
        Public Property Top() As Integer
            Get
                Return m_Top
            End Get
            Set(ByVal value As Integer)
                m_Top = value : Notify()
            End Set
        End Property
        Public Property Right() As Integer
            Get
                Return m_Right
            End Get
            Set(ByVal value As Integer)
                m_Right = value : Notify()
            End Set
        End Property
        Public Property Bottom() As Integer
            Get
                Return m_Bottom
            End Get
            Set(ByVal value As Integer)
                m_Bottom = value : Notify()
            End Set
        End Property

        Private Sub Notify()
            If Changed IsNot Nothing Then Changed(Me)
        End Sub

        Friend Function Clone() As Inset
            Return New Inset(m_Left, m_Top, m_Right, m_Bottom)
        End Function
    End Class

    ''' <summary>A cell border: reserves an inset and paints itself into the cell rectangle.</summary>
    Public Interface IBorder
        ReadOnly Property Inset() As Inset
        Sub Paint(ByVal g As Graphics, ByVal x As Integer, ByVal y As Integer, ByVal width As Integer, ByVal height As Integer)
    End Interface

    Public Class ComplexBorderSide
        Public Sub New(ByVal color As Color, ByVal width As Integer, ByVal dashStyle As DashStyle)
            Me.Color = color : Me.Width = width : Me.DashStyle = dashStyle
        End Sub
        Public ReadOnly Property Color() As Color
        Public ReadOnly Property Width() As Integer
        Public ReadOnly Property DashStyle() As DashStyle
    End Class

    ''' <summary>A border with its own line for each side (Nothing = no line), in the order left, top, right, bottom.</summary>
    Public Class ComplexBorder
        Implements IBorder

        Public Sub New(ByVal left As ComplexBorderSide, ByVal top As ComplexBorderSide, ByVal right As ComplexBorderSide, ByVal bottom As ComplexBorderSide)
            Me.Left = left : Me.Top = top : Me.Right = right : Me.Bottom = bottom
        End Sub

        Public ReadOnly Property Left() As ComplexBorderSide
        Public ReadOnly Property Top() As ComplexBorderSide
        Public ReadOnly Property Right() As ComplexBorderSide
        Public ReadOnly Property Bottom() As ComplexBorderSide

        Public ReadOnly Property Inset() As Inset Implements IBorder.Inset
            Get
                Return New Inset(W(Left), W(Top), W(Right), W(Bottom))
            End Get
        End Property

        Private Shared Function W(ByVal s As ComplexBorderSide) As Integer
            If s Is Nothing Then Return 0
            Return s.Width
        End Function

        Public Sub Paint(ByVal g As Graphics, ByVal x As Integer, ByVal y As Integer, ByVal width As Integer, ByVal height As Integer) Implements IBorder.Paint
            If width <= 0 OrElse height <= 0 Then Return
            ' Each line is drawn inside the rectangle, thickness growing inwards.
            PaintSide(g, Left, x, y, x, y + height - 1, 1, 0)
            PaintSide(g, Top, x, y, x + width - 1, y, 0, 1)
            PaintSide(g, Right, x + width - 1, y, x + width - 1, y + height - 1, -1, 0)
            PaintSide(g, Bottom, x, y + height - 1, x + width - 1, y + height - 1, 0, -1)
        End Sub

        Private Shared Sub PaintSide(ByVal g As Graphics, ByVal s As ComplexBorderSide, ByVal x1 As Integer, ByVal y1 As Integer, ByVal x2 As Integer, ByVal y2 As Integer, ByVal dx As Integer, ByVal dy As Integer)
            If s Is Nothing OrElse s.Width <= 0 OrElse s.Color.A = 0 Then Return
            Using p As New Pen(s.Color, 1)
                p.DashStyle = s.DashStyle
                For i As Integer = 0 To s.Width - 1
                    g.DrawLine(p, x1 + dx * i, y1 + dy * i, x2 + dx * i, y2 + dy * i)
                Next
            End Using
        End Sub
    End Class

    ''' <summary>An image with the way it is laid into its rectangle.</summary>
    Public Class Picture
        Public Sub New(ByVal image As Image)
            Me.Image = image
        End Sub

        Public Sub New(ByVal image As Image, ByVal style As RenderStyle, ByVal transparencyColor As Color, ByVal transparencyTolerance As Integer, ByVal alignHorz As HorizontalAlignment, ByVal alignVert As VerticalAlignment)
            Me.Image = image : Me.Style = style : Me.TransparencyColor = transparencyColor
            Me.TransparencyTolerance = transparencyTolerance : Me.AlignHorz = alignHorz : Me.AlignVert = alignVert
        End Sub

        Public Property Image() As Image
        Public Property Style() As RenderStyle
        Public Property TransparencyColor() As Color
        Public Property TransparencyTolerance() As Integer
        Public Property AlignHorz() As HorizontalAlignment
        Public Property AlignVert() As VerticalAlignment
    End Class

    ''' <summary>Base of the things drawn on a sheet without a window of their own (the shapes).</summary>
    Public Class ElementWindowless
        Public Property BackgroundImage() As Picture
    End Class

End Namespace
