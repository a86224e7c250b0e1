''' <summary>
''' Sends a JPEG quality chosen from a list to ScanSetJpegQuality_Plus for channel cha, then shows
''' the return code and its Getrc text.
''' </summary>
Public Class m_setJpegQuality

	Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK.Click
		Dim result As String
		
		' The result box is cleared and repainted before the call, so an old result does not stay
		' visible while it runs.
		rc1.Text = ""
		Me.Refresh()
		Dim jjq As Integer
		' For example, index 2 gives 75. With no selection, jjq stays 0.
		If CmbJpegQuality.SelectedIndex = 0 Then jjq = 100
		If CmbJpegQuality.SelectedIndex = 1 Then jjq = 85
		If CmbJpegQuality.SelectedIndex = 2 Then jjq = 75
		If CmbJpegQuality.SelectedIndex = 3 Then jjq = 50
		If CmbJpegQuality.SelectedIndex = 4 Then jjq = 15
		rc = ScanSetJpegQuality_Plus(cha, jjq)
		result = New String(" ", 20)
		result = rc
		rc1.Text = result & "  " & Getrc(rc)
	End Sub

	Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel.Click
		Me.Close()
	End Sub	
	Private Sub m_setJpegQuality_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
		canale.Text = cha
		CmbJpegQuality.SelectedIndex = 2
	End Sub
End Class
