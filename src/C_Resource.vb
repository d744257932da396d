' Wraps a ResourceManager for the executing assembly, together with a list of registered cultures,
' to look up localized strings. Construct it with a resource base name, register cultures with
' AddCultureInfo, and then SetCultureInfo switches the current thread's UI culture to a registered
' culture by name. GetString relies on that thread culture when no culture is passed. Errors are
' shown in a message box and reported by returning False or Nothing rather than being thrown.
Imports System.Globalization
Imports System.Resources

Public Class C_Resource

    Private m_ResourceManager As ResourceManager = Nothing
    Public Property ResourceManager As ResourceManager
        Get
            Return m_ResourceManager
        End Get
        Set(value As ResourceManager)
            m_ResourceManager = value
        End Set
    End Property

    Private m_CultureInfo As CultureInfo() = Nothing
    Public Property CultureInfo As CultureInfo()
        Get
            Return m_CultureInfo
        End Get
        Set(value As CultureInfo())
            m_CultureInfo = value
        End Set
    End Property

    Public Sub New(BaseName As String)
        Try
            ' Resources are looked up in this assembly; if construction fails, m_ResourceManager
            ' stays Nothing.
            m_ResourceManager = New ResourceManager(BaseName, System.Reflection.Assembly.GetExecutingAssembly)

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Public Function AddCultureInfo(ByVal Language As String) As Boolean
        Try
            If IsNothing(m_CultureInfo) Then
                ' The first registration creates a one-element array.
                ReDim m_CultureInfo(0)
                m_CultureInfo(0) = New CultureInfo(Language)
            Else
                ' Grows the array by one and keeps registration order; the same name can be added
                ' more than once.
                ReDim Preserve m_CultureInfo(UBound(m_CultureInfo) + 1)
                m_CultureInfo(UBound(m_CultureInfo)) = New CultureInfo(Language)
            End If

            Return True
        Catch ex As Exception
            MsgBox(ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns True even when no registered culture matches, and the thread culture is then left
    ''' unchanged. With no cultures registered, iterating Nothing throws, so the method returns
    ''' False.
    ''' </summary>
    Public Function SetCultureInfo(name As String)
        Try
            Dim ci As CultureInfo = Nothing
            For Each ci In m_CultureInfo '쓰레드의 언어를 변경함.
                If ci.Name = name Then
                    ' Only the calling thread's UI culture changes, and this is the culture used
                    ' by GetString without a culture argument.
                    System.Threading.Thread.CurrentThread.CurrentUICulture = ci
                    Exit For
                End If
            Next

            Return True
        Catch ex As Exception
            MsgBox(ex.Message)
            Return False
        End Try
    End Function

    Public Function GetString(key As String, Optional culture As CultureInfo = Nothing) As String
        Try
            If IsNothing(culture) Then
                ' Uses the current thread's UI culture and falls back to the neutral resources; a
                ' key that isn't found returns Nothing.
                Return m_ResourceManager.GetString(key)
            Else
                Return m_ResourceManager.GetString(key, culture)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            Return Nothing
        End Try
    End Function

End Class
