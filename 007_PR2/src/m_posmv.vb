' Dialog that sends a channel, mode letter and value (defaults "L" and 100) through PrtPosMetricV,
' then shows the returned code with Getrc's text for it.
Option Strict Off
Option Explicit On
Friend Class m_posmv
	Inherits System.Windows.Forms.Form
	
	
	Private Sub canale_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles canale.TextChanged
		' Keeps the shared cha in step with each edit, so OK and the next load of this form use
		' the typed channel.
		cha = canale.Text
	End Sub
	
	Private Sub Cancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cancel.Click
		Me.Close()
	End Sub
	
	Private Sub m_posmv_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		canale.Text = cha
		pos.Text = "L"
		lin.Text = CStr(100)
	End Sub
	
	Private Sub OK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OK.Click
		Dim msg As String
		Dim S As String
		' Clearing and repainting first leaves the result box empty while the call runs.
		rc1.Text = ""
		Me.Refresh()
		' Asc sends only the first character's code, and an empty mode box sends nothing.
		If pos.Text = "" Then Exit Sub
		rc = PrtPosMetricV(cha, Asc(pos.Text), lin.Text)
		S = Space(20)
		S = rc
		' Shows the returned code followed by its Getrc description.
		rc1.Text = S & "  " & Getrc(rc)
	End Sub
End Class
