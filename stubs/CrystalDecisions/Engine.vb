' Stand-in for Crystal Reports (CrystalDecisions.CrystalReports.Engine). Crystal Reports is a report
' renderer that cannot be had here and is not rebuilt: these types only hold what the program sets
' (report object texts, parameter values) so that its code runs; nothing is rendered.

Namespace CrystalDecisions.CrystalReports.Engine

    ''' <summary>
    ''' A report: its definition (report objects by name) and its data definition (parameter fields).
    ''' </summary>
    Public Class ReportDocument
        Private ReadOnly m_ReportDefinition As New ReportDefinition()
        Private ReadOnly m_DataDefinition As New DataDefinition()

        Public ReadOnly Property ReportDefinition() As ReportDefinition
            Get
                Return m_ReportDefinition
            End Get
        End Property

        Public ReadOnly Property DataDefinition() As DataDefinition
            Get
                Return m_DataDefinition
            End Get
        End Property
    End Class

    Public Class ReportDefinition
        Private ReadOnly m_ReportObjects As New ReportObjects()

        Public ReadOnly Property ReportObjects() As ReportObjects
            Get
                Return m_ReportObjects
            End Get
        End Property
    End Class

    ''' <summary>
    ''' The report's objects by name. With no .rpt behind the stand-in, an object is made the first
    ''' time its name is asked for and keeps what is set on it.
    ''' </summary>
    Public Class ReportObjects
        Private ReadOnly m_Items As New Dictionary(Of String, ReportObject)(StringComparer.OrdinalIgnoreCase)

        Default Public ReadOnly Property Item(ByVal name As String) As ReportObject
            Get
                Dim obj As ReportObject = Nothing
                If Not m_Items.TryGetValue(name, obj) Then
                    obj = New ReportObject(name)
                    m_Items.Add(name, obj)
                End If
                Return obj
            End Get
        End Property
    End Class

    Public Class ReportObject
        Private ReadOnly m_Name As String

        Public Sub New(ByVal name As String)
            m_Name = name
        End Sub

        Public ReadOnly Property Name() As String
            Get
                Return m_Name
            End Get
        End Property

        Public Property Text() As String = ""
    End Class

    Public Class DataDefinition
        Private ReadOnly m_ParameterFields As New ParameterFieldDefinitions()

        Public ReadOnly Property ParameterFields() As ParameterFieldDefinitions
            Get
                Return m_ParameterFields
            End Get
        End Property
    End Class

    ''' <summary>
    ''' The report's parameter fields by name; like ReportObjects, a field is made on first use.
    ''' </summary>
    Public Class ParameterFieldDefinitions
        Private ReadOnly m_Items As New Dictionary(Of String, ParameterFieldDefinition)(StringComparer.OrdinalIgnoreCase)

        Default Public ReadOnly Property Item(ByVal name As String) As ParameterFieldDefinition
            Get
                Dim fld As ParameterFieldDefinition = Nothing
                If Not m_Items.TryGetValue(name, fld) Then
                    fld = New ParameterFieldDefinition(name)
                    m_Items.Add(name, fld)
                End If
                Return fld
            End Get
        End Property
    End Class

    Public Class ParameterFieldDefinition
        Private ReadOnly m_Name As String
        Private ReadOnly m_CurrentValues As New CrystalDecisions.Shared.ParameterValues()

        Public Sub New(ByVal name As String)
            m_Name = name
        End Sub

        Public ReadOnly Property Name() As String
            Get
                Return m_Name
            End Get
        End Property

        Public ReadOnly Property CurrentValues() As CrystalDecisions.Shared.ParameterValues
            Get
                Return m_CurrentValues
            End Get
        End Property
    End Class

End Namespace
