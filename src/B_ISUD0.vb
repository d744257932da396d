''' <summary>
''' Base dialog form whose subclasses override the DATA_ hooks, the menu click handler and the Excel
''' export. Results go back through Pipe.RetValue. A confirmed, successful delete writes the delete
''' job code. Closing with btnBR2 or a confirmed Escape writes "0" unless btnBR1 was clicked first.
''' The Action flag, set only by btnBR1, is the shared state behind that choice, and the base hook
''' functions have empty bodies, so they return False.
''' </summary>
Public Class B_ISUD0
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Each job's numeric value, converted to text, is what gets stored in Pipe.RetValue.
	''' </summary>
	Enum _JOB
		insert = 1
		search = 2
		update = 3
		delete = 4
		print = 5
		approval = 6
	End Enum
	Protected prg As E_PRG
	Protected Pipe As New C_Pipe(1)
	Protected Action As Boolean

	Public objPRT As Object

	Sub New()
		InitializeComponent()
		'툴팁 설정 
		ttpMain.SetToolTip(btnBL1, "현재 항목을 삭제합니다 [Alt + D]")
		ttpMain.SetToolTip(btnBR1, "현재 항목을 선택하고 창을 닫습니다 [Alt + S]")
		ttpMain.SetToolTip(btnBR2, "항목을 선택하지 않고 창을 닫습니다 [ESC]")
		btnBL1.TabStop = False
	End Sub

#Region " Button Clicks & Key Down "
	Private Sub btnBL1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnBL1.Click
		' Deletion runs only while the button shows the delete caption, so a subclass that
		' relabels the button turns this path off.
		If Me.btnBL1.Text = "삭제(&D)" Then
			If M_CTR.MsgBoxEx("해당 데이터를 삭제하시겠습니까?", M_CTR._MSG_STYLE.YesNo, "DATA_DELETE", Nothing, Nothing, "", "", "") = M_CTR._MSG_RESULT.No Then Exit Sub
			' The base DATA_DELETE returns False, so the form stays open; only an override that
			' returns True stores the code and closes.
			If DATA_DELETE() = True Then
				' CStr of _JOB.delete yields "4".
				Pipe.RetValue = CStr(_JOB.delete)
				Me.Close()
			End If

		End If
	End Sub

	'하단 우측영역 : 등록 및 종료 
	Private Sub btnBR1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnBR1.Click
		Action = True
	End Sub

	Private Sub btnBR2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnBR2.Click
		' Once btnBR1 has set Action, any value already in RetValue is kept instead of being
		' overwritten with "0".
		If Action = False Then
            Pipe.RetValue = "0" '아무것도 클릭안했으면 0으로 표시.
		End If
		Me.Close()
	End Sub

	Private Sub B_ISUD_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
		Select Case e.KeyCode
			Case Keys.Escape
				If M_CTR.MsgBoxEx("종료 하시겠습니까?", M_CTR._MSG_STYLE.YesNo, Nothing, Nothing, Nothing, "", "", "") = M_CTR._MSG_RESULT.Yes Then
					If Action = False Then
                        Pipe.RetValue = "0" '아무것도 클릭안했으면 0으로 표시.
					End If
					Me.Close()
				End If
		End Select
	End Sub
#End Region

	Protected Overridable Function DATA_CHECK() As Boolean
		'DLL 불러서 값 뿌려주기 데이터가 있는지 체크 
	End Function

	Protected Overridable Function DATA_MOVE() As Boolean
		'DLL 불러서 값 뿌려주기 
	End Function

	Protected Overridable Function DATA_INSERT() As Boolean
		'DATA -> DB 사입장에서 Insert
	End Function


	Protected Overridable Function DATA_UPDATE() As Boolean
	End Function

	Protected Overridable Function DATA_DELETE() As Boolean
	End Function

#Region " Add - ConTextMenuStrip Items "
	Public Sub CMS_SET(ByRef cms As System.Windows.Forms.ContextMenuStrip, ByRef ctr As System.Windows.Forms.Control, ByVal ParamArray Items() As String)
		'##########################################################################################
		'- 기능설명:
		'	>> 컨트롤에 [오른쪽버튼] 이벤트
		'- 주의사항:
		'	>> 서브클래싱 : 기능추가 
		'##########################################################################################
		Try
			' Clearing first makes idx match the position of each newly added item, so each
			' handler attaches to the item just added.
			cms.Items.Clear()
			ctr.ContextMenuStrip = cms
			If Items IsNot Nothing And (UBound(Items) + 1) > 0 Then
				For idx As Integer = 0 To UBound(Items)
					cms.Items.Add(Items(idx))
					AddHandler cms.Items(idx).Click, AddressOf cmsMenu_Click
				Next
			End If
		Catch ex As Exception
			M_CTR.MsgLogBox(ex)
		End Try
	End Sub

	Public Overridable Sub cmsMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs)
		'Overriding : 이벤트 기능 넣을 수 있음. 
	End Sub
#End Region

#Region " Excel Export "
	Public Overridable Sub SetSpdTExcelExport(ByVal spd_Control As FarPoint.Win.Spread.FpSpread, ByVal HeadTitle As String, ByVal Lspace As String, ByVal Tspace As String, Optional ByVal bln_FlagLine As Boolean = True)
		ExportExcel(spd_Control, HeadTitle, Lspace, Tspace)
		'Overriding : SPREAD파일 ExcelExport
	End Sub
#End Region


End Class
#Enable Warning IDE1006 ' Naming Styles
