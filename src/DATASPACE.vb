''' <summary>
''' Holds two public strings, a code and a name, as one value.
''' </summary>
Public Structure DATASPACE
    Public CODE As String
    Public NAME As String
End Structure
