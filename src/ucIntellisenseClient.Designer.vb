<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucIntellisenseClient
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.lstSearchList = New System.Windows.Forms.ListBox()
        Me.ttpCode = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtCodeName = New Calvenex.TextBoxP1()
        Me.SuspendLayout()
        '
        'lstSearchList
        '
        Me.lstSearchList.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstSearchList.FormattingEnabled = True
        Me.lstSearchList.ItemHeight = 12
        Me.lstSearchList.Location = New System.Drawing.Point(0, 20)
        Me.lstSearchList.Name = "lstSearchList"
        Me.lstSearchList.Size = New System.Drawing.Size(120, 74)
        Me.lstSearchList.TabIndex = 1
        '
        'ttpCode
        '
        Me.ttpCode.ShowAlways = True
        '
        'txtCodeName
        '
        Me.txtCodeName.Location = New System.Drawing.Point(0, 0)
        Me.txtCodeName.Name = "txtCodeName"
        Me.txtCodeName.ShortcutsEnabled = False
        Me.txtCodeName.Size = New System.Drawing.Size(120, 21)
        Me.txtCodeName.TabIndex = 2
        '
        'ucIntellisenseClient
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.txtCodeName)
        Me.Controls.Add(Me.lstSearchList)
        Me.Name = "ucIntellisenseClient"
        Me.Size = New System.Drawing.Size(120, 95)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lstSearchList As System.Windows.Forms.ListBox
    Friend WithEvents ttpCode As System.Windows.Forms.ToolTip
    Friend WithEvents txtCodeName As Calvenex.TextBoxP1

End Class
