''' <summary>
''' Holds a growable array of string key/value pairs, with Request and Response as untyped companion
''' slots. Count is derived from the array's upper bound. RetKey and RetValue read and write only
''' the first pair. The constructor sizes the array, and each Add overload appends one pair, but
''' only when the array already exists. If the constructor gets a count of zero or less, Item stays
''' Nothing: Count returns 0, the getters return Nothing and Add does nothing.
''' </summary>
Public Class C_Pipe

    Public Request As Object
    Public Response As Object
    Public Item() As PIPE
    Public ReadOnly Property Count As Integer
        Get
            If Not IsNothing(Item) Then
                ' UBound gives the last index, so three pairs give UBound 2 and a Count of 3.
                Return UBound(Item) + 1
            Else
                Return 0
            End If
        End Get
    End Property
    Public Property RetKey As String
        Get
            If Not IsNothing(Item) Then
                Return Item(0).RetKey
            Else
                Return Nothing
            End If
        End Get
        Set(value As String)
            ' Writes into the first pair, so Item must already have been allocated by the
            ' constructor with a positive count.
            Item(0).RetKey = value
        End Set
    End Property
    Public Property RetValue As String
        Get
            If Not IsNothing(Item) Then
                Return Item(0).RetValue
            Else
                Return Nothing
            End If
        End Get
        Set(value As String)
            Item(0).RetValue = value
        End Set
    End Property
    Structure PIPE
        Public RetKey As String
        Public RetValue As String
    End Structure
    Public Sub New(Optional ItemCount As Integer = 1)
        If ItemCount > 0 Then
            ' A count of 3 gives indexes 0 to 2.
            ReDim Item(ItemCount - 1)
        End If
    End Sub
    Public Sub Add()
        If Not IsNothing(Item) Then
            ' ReDim Preserve copies the existing pairs into an array one slot larger, and the new
            ' slot's fields start as Nothing.
            ReDim Preserve Item(UBound(Item) + 1)
        End If
    End Sub
    Public Sub Add(ByVal Key As String)
        If Not IsNothing(Item) Then
            ReDim Preserve Item(UBound(Item) + 1)
            ' UBound now points at the slot just added, so the key lands in the new last pair.
            Item(UBound(Item)).RetKey = Key
        End If
    End Sub
    Public Sub Add(ByVal Key As String, ByVal Value As String)
        If Not IsNothing(Item) Then
            ReDim Preserve Item(UBound(Item) + 1)
            Item(UBound(Item)).RetKey = Key
            Item(UBound(Item)).RetValue = Value
        End If
    End Sub
End Class
