' The program's "P1" controls: thin subclasses of the Windows Forms controls (and of FpSpread) that
' the forms' designers create. ButtonP1 and ToolStripP1 add ImageLink, which links them to the
' shared button image list U_BASE.ilsBtn.

Public Class SpreadP1
    Inherits FarPoint.Win.Spread.FpSpread
End Class

Public Class PanelP1
    Inherits System.Windows.Forms.Panel
End Class

Public Class ButtonP1
    Inherits System.Windows.Forms.Button

    Private m_ImageLink As Boolean = False
    Private m_ImageIndex As Integer = -1

    ''' <summary>
    ''' True takes the button's ImageList from the shared U_BASE.ilsBtn, so ImageIndex picks one of
    ''' its images.
    ''' </summary>
    <System.ComponentModel.Description("버튼 이미지를 공용 이미지목록(U_BASE.ilsBtn)에서 가져올지 지정합니다.")> _
    <System.ComponentModel.DefaultValue(False)> _
    Public Property ImageLink() As Boolean
        Get
            Return m_ImageLink
        End Get
        Set(ByVal value As Boolean)
            m_ImageLink = value

            If value = True Then
                Me.ImageList = P1Images.ilsBtn
                ' The designers set ImageIndex before ImageLink, so the index is applied again now
                ' that the list is there. An index beyond the list shows no image.
                If m_ImageIndex >= 0 AndAlso m_ImageIndex < Me.ImageList.Images.Count Then MyBase.ImageIndex = m_ImageIndex
            Else
                Me.ImageList = Nothing
            End If
        End Set
    End Property

    ''' <summary>
    ''' Keeps the index set before the image list is linked.
    ''' </summary>
    Public Shadows Property ImageIndex() As Integer
        Get
            Return MyBase.ImageIndex
        End Get
        Set(ByVal value As Integer)
            m_ImageIndex = value

            If Me.ImageList Is Nothing OrElse value < Me.ImageList.Images.Count Then MyBase.ImageIndex = value
        End Set
    End Property
End Class

Public Class ToolStripP1
    Inherits System.Windows.Forms.ToolStrip

    Public Sub New()
        MyBase.New()
    End Sub

    Private m_ImageLink As Boolean = False

    ''' <summary>
    ''' True takes the tool strip's ImageList from the shared U_BASE.ilsBtn.
    ''' </summary>
    <System.ComponentModel.Description("버튼 이미지를 공용 이미지목록(U_BASE.ilsBtn)에서 가져올지 지정합니다.")> _
    <System.ComponentModel.DefaultValue(False)> _
    Public Property ImageLink() As Boolean
        Get
            Return m_ImageLink
        End Get
        Set(ByVal value As Boolean)
            m_ImageLink = value

            If value = True Then
                Me.ImageList = P1Images.ilsBtn
            Else
                Me.ImageList = Nothing
            End If
        End Set
    End Property
End Class

''' <summary>
''' The one U_BASE whose public ilsBtn the ImageLink controls share; made on first use.
''' </summary>
Friend Module P1Images
    Private m_Base As U_BASE

    Friend Function ilsBtn() As ImageList
        If m_Base Is Nothing Then m_Base = New U_BASE()
        Return m_Base.ilsBtn
    End Function
End Module

Public Class LabelP1
    Inherits System.Windows.Forms.Label
End Class

Public Class TextBoxP1
    Inherits System.Windows.Forms.TextBox
End Class

Public Class RadioButtonP1
    Inherits System.Windows.Forms.RadioButton
End Class

Public Class ErrorProviderP1
    Inherits System.Windows.Forms.ErrorProvider
End Class

Public Class DateTimePickerP1
    Inherits System.Windows.Forms.DateTimePicker
End Class

Public Class NumericUpDownP1
    Inherits System.Windows.Forms.NumericUpDown
End Class

Public Class MaskedTextBoxP1
    Inherits System.Windows.Forms.MaskedTextBox
End Class

Public Class ComboBoxP1
    Inherits System.Windows.Forms.ComboBox
End Class

Public Class RichTextBoxP1
    Inherits System.Windows.Forms.RichTextBox
End Class

Public Class ToolTipP1
    Inherits System.Windows.Forms.ToolTip
End Class
