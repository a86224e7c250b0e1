' Sets up a scan form whose load handler fills every field with defaults: 100 for the four F/R
' values, one pass, a region from 0,0 to 1400,800, combo selections and front and rear bitmap
' paths under ApplicationData. The end-coordinate labels show the maximum for the current
' Scanner_DPI, and edits to canale are written straight back to the shared cha.
Option Strict Off
Option Explicit On
Partial Friend Class m_scanPlus
	Inherits System.Windows.Forms.Form
	Public WithEvents ey As System.Windows.Forms.TextBox
	Public WithEvents ex As System.Windows.Forms.TextBox
	Public WithEvents sy As System.Windows.Forms.TextBox
	Public WithEvents sx As System.Windows.Forms.TextBox
	Public WithEvents soF As System.Windows.Forms.TextBox
	Public WithEvents luF As System.Windows.Forms.TextBox
	Public WithEvents canale As System.Windows.Forms.TextBox
	Public WithEvents nmF As System.Windows.Forms.TextBox
	Public WithEvents Label13 As System.Windows.Forms.Label
	Public WithEvents Label12 As System.Windows.Forms.Label
	Public WithEvents viewR As System.Windows.Forms.Button
	''' <summary>
	''' The copy runs on every edit, so cha keeps the last channel typed and the next load shows it
	''' again.
	''' </summary>
	Private Sub canale_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles canale.TextChanged
		cha = canale.Text
	End Sub
	Private Sub Cancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cancel.Click
		Me.Close()
	End Sub
	Private Sub m_scanPlus_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		num_fin = 1
		canale.Text = cha
		luF.Text = CStr(100)
		soF.Text = CStr(100)
		luR.Text = CStr(100)
		soR.Text = CStr(100)
		
		nw.Text = "1"
		fl.Text = "0"
		sx.Text = "0"
		sy.Text = "0"
		ex.Text = "1400"
		ey.Text = "800"
		
		num_fin = 1
		
		' If Scanner_DPI matches none of the four values, both labels keep their designer text.
		If Scanner_DPI = DPI_OF_SCANNER.DPI_100 Then
			Label12.Text = "End X ( max 1680 )"
			Label13.Text = "End Y ( max 2338 )"
		End If
		If Scanner_DPI = DPI_OF_SCANNER.DPI_150 Then
			Label12.Text = "End X ( max 1648 )"
			Label13.Text = "End Y ( max 2338 )"
		End If
		If Scanner_DPI = DPI_OF_SCANNER.DPI_200_300 Then
			Label12.Text = "End X ( max 2480 )"
			Label13.Text = "End Y ( max 3507 )"
		End If
		If Scanner_DPI = DPI_OF_SCANNER.DPI_400 Then
			Label12.Text = "End X ( max 4960 )"
			Label13.Text = "End Y ( max 7015 )"
		End If
		
		CmbMode.SelectedIndex = 1
		CmbBPPFront.SelectedIndex = 0
		CmbBPPRear.SelectedIndex = 0
		
		nmF.Text = ApplicationData & "\pr2fileFront_1.bmp"
		nmR.Text = ApplicationData & "\pr2fileRear_1.bmp"
		
	End Sub
End Class
