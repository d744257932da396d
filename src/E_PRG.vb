''' <summary>
''' The progress window of a long search. M_L_CTRL.PRG_SET shows it over its owner with Maximum set
''' to the row count; PRG_VALUE moves Value, and the window closes itself when Value reaches Maximum.
''' </summary>
Public Class E_PRG

    Public Sub New()

        ' 이 호출은 디자이너에 필요합니다.
        InitializeComponent()

    End Sub

    Public Property Maximum() As Integer
        Get
            Return prgMain.Maximum
        End Get
        Set(ByVal value As Integer)
            prgMain.Maximum = value
        End Set
    End Property

    Public Property Value() As Integer
        Get
            Return prgMain.Value
        End Get
        Set(ByVal value As Integer)
            If Me.IsDisposed Then Exit Property

            prgMain.Value = Math.Max(prgMain.Minimum, Math.Min(value, prgMain.Maximum))
            prgMain.Refresh()

            If value >= prgMain.Maximum Then Me.Close()
        End Set
    End Property

End Class
