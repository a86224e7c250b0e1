' Dialog that runs one read through MagnRead on a chosen channel. The channel box keeps cha up to
' date, and the load handler copies cha back into the box. OK sends the requested length in
' ream.ll and then shows the returned length, the buffer and the result code with its text.
Option Strict Off
Option Explicit On
Friend Class m_readm
	Inherits System.Windows.Forms.Form
	
	Private Sub canale_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles canale.TextChanged
		' The form's load handler restores the box from cha.
		cha = canale.Text
	End Sub
	
	Private Sub Cancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cancel.Click
		Me.Close()
	End Sub
	
	Private Sub m_readm_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		canale.Text = cha
		llw.Text = CStr(110)
	End Sub
	Private Sub OK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OK.Click
		' A buffer of 2100 spaces for MagnRead to fill; it is shown exactly as returned.
		Dim buffpo As New String(Convert.ToChar(" "), 2100)
		Dim rcpo As String
		rc1.Text = ""
		llr.Text = ""
		buff.Text = ""
		' Repaints now so the cleared fields show before the read runs.
		Me.Refresh()
		' CShort throws if the count is empty, non-numeric or above 32767; the read is then skipped.
		Try
			ream.ll = CShort(llw.Text)
		Catch ex As Exception When TypeOf ex Is InvalidCastException OrElse TypeOf ex Is OverflowException
			Exit Sub
		End Try
		rc = MagnRead(cha, buffpo, ream)
		' Shows ream.ll as it stands after MagnRead, not the value typed in.
		llr.Text = CStr(ream.ll)
		buff.Text = buffpo
		rcpo = New String(" "c, 20)
		rcpo = CStr(rc)
		rc1.Text = rcpo & "  " & Getrc(rc)
	End Sub
End Class
