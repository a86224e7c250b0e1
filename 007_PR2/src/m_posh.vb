Option Strict Off
Option Explicit On
Partial Friend Class m_posh
	Inherits System.Windows.Forms.Form
	
	Private Sub canale_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles canale.TextChanged
		' OK sends cha rather than the box text, so this keeps the channel in step with typing.
		cha = canale.Text
	End Sub
	
	Private Sub Cancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cancel.Click
		
		
		
		Me.Close()
		
	End Sub
	
	Private Sub m_posh_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		canale.Text = cha
		pos.Text = "L"
		If op_out.typ = 3 Then
			colo.Text = 1
		Else
			colo.Text = 0
		End If
	End Sub
	
	Private Sub OK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OK.Click
		
		' Cancella Label di reply
		rc1.Text = ""
		'*****************************
		' *  Aggiornamento finestre   *
		' *****************************
		Me.Refresh()
		
		
		' Only the first character's code is sent, so "L" and "l" differ, and an empty box is
		' reported without sending.
		If pos.Text = "" Then
			rc1.Text = "Position type missing"
			Exit Sub
		End If
		rc = PrtPositionH(cha, Asc(pos.Text), colo.Text)
		Dim sp As String = New String(" "c, 20)
		sp = rc
		rc1.Text = sp & "  " & Getrc(rc)
	End Sub
End Class
