' Stand-in for Crystal Reports (CrystalDecisions.Shared): the parameter value types the program sets.
' Crystal Reports is a renderer and is not rebuilt; these only hold the values.

Namespace CrystalDecisions.Shared

    Public Class ParameterDiscreteValue
        Public Property Value() As Object
    End Class

    ''' <summary>
    ''' The values given to one parameter field.
    ''' </summary>
    Public Class ParameterValues
        Inherits System.Collections.ObjectModel.Collection(Of ParameterDiscreteValue)
    End Class

End Namespace
