' Base form that sends each F5 to F9 key press and each click on the tsbMain1 to tsbMain5 split
' buttons to one overridable method, tlbMain_Click; Alt+X closes the form through tbuSub3.
Option Strict On
Option Explicit On

Imports System.Windows.Forms

Public Class B_PFP0

	Protected prg As E_PRG

	Private Sub B_PFP0_Load(sender As Object, e As EventArgs) Handles MyBase.Load
		If Not Me.DesignMode Then
			' Runs only at run time, not while the form is open in the designer.
			M_L_CTRL.FRM_SET(Me)
		End If
	End Sub

	Private Sub tbuSub3_Click(sender As Object, e As EventArgs) Handles tbuSub3.Click
		Me.Close()
	End Sub

	Private Sub B_PFP_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
		Select Case e.KeyCode
			Case Keys.X
				If e.Alt Then
					tbuSub3.PerformClick()
				End If
			Case Keys.F5
				' A key acts only when its button is visible and enabled.
				If tsbMain1.Visible And tsbMain1.Enabled Then
					tlbMain_Click(tsbMain1)
				End If
			Case Keys.F6
				If tsbMain2.Visible And tsbMain2.Enabled Then
					tlbMain_Click(tsbMain2)
				End If
			Case Keys.F7
				If tsbMain3.Visible And tsbMain3.Enabled Then
					tlbMain_Click(tsbMain3)
				End If
			Case Keys.F8
				If tsbMain4.Visible And tsbMain4.Enabled Then
					tlbMain_Click(tsbMain4)
				End If
			Case Keys.F9
				If tsbMain5.Visible And tsbMain5.Enabled Then
					tlbMain_Click(tsbMain5)
				End If
		End Select

	End Sub

	Private Sub tsbMain1_ButtonClick(sender As Object, e As EventArgs) Handles tsbMain1.ButtonClick,
		tsbMain2.ButtonClick, tsbMain3.ButtonClick, tsbMain4.ButtonClick, tsbMain5.ButtonClick

		' The cast holds because ButtonClick is a split-button event.
		Dim btn As ToolStripSplitButton = CType(sender, ToolStripSplitButton)

		tlbMain_Click(btn)

	End Sub

	''' <summary>
	''' Empty here; derived forms override it to act on the passed button.
	''' </summary>
	Public Overridable Sub tlbMain_Click(btn As ToolStripSplitButton)

	End Sub


End Class
