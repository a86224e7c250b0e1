' Load fills the boxes from the shared cha and defaults of "L" and 100, edits to the channel box
' write back to cha, and OK passes channel, mode code and colo text to PrtPosMetricH, then shows
' its return code beside Getrc's text.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Friend Class m_posmh
	Inherits System.Windows.Forms.Form
	Private Sub canale_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles canale.TextChanged
		' Each edit updates the shared cha, so the value outlives this form.
		cha = canale.Text
	End Sub
	Private Sub Cancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cancel.Click
		Me.Close()
	End Sub
	Private Sub m_posmh_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		canale.Text = cha
		pos.Text = "L"
		colo.Text = 100
	End Sub
	Private Sub OK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OK.Click
		' Clearing and repainting first removes the old result before the call runs.
		rc1.Text = ""
		Me.Refresh()
		' Only the first character's code is sent as the mode; an empty positioning box sends
		' nothing.
		If pos.Text = "" Then Exit Sub
		rc = PrtPosMetricH(cha, Asc(pos.Text), colo.Text)
		Dim stri As String
		stri = New String(" ", 20)
		' This assignment replaces the 20-space string, so stri holds only rc as text.
		stri = rc
		rc1.Text = stri & "  " & Getrc(rc)
	End Sub
End Class
