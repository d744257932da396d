''' <summary>
''' Derived controls reach the shared button images through the public ilsBtn.
''' </summary>
Public Class U_BASE

    Public Sub New()
        MyBase.New()

        ' 이 호출은 디자이너에 필요합니다.
        InitializeComponent()

    End Sub

End Class
