' Fills a scan-settings form with fixed starting values when it loads and copies every edit of the
' canale box into cha. Which coordinate limits the labels show depends on Scanner_DPI.
Option Strict Off
Option Explicit On
Partial Friend Class m_scamemFR
	Inherits System.Windows.Forms.Form
	
	Private Sub canale_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles canale.TextChanged
		cha = canale.Text
	End Sub
	
	Private Sub Cancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cancel.Click
		Me.Close()
	End Sub
	
	Private Sub m_scamemFR_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		' Setting canale.Text here fires canale_TextChanged, which writes the same value back into
		' cha.
		canale.Text = cha
		scF.Text = 1
		luF.Text = 100
		soF.Text = 100
		scR.Text = 1
		luR.Text = 100
		soR.Text = 100
		nw.Text = 1
		fl.Text = 0
		sx.Text = 0
		sy.Text = 0
		ex.Text = 1400
		ey.Text = 800
		
		num_fin = 1
		
		' Only the label hints change. Values 1 to 4 each choose their own maximum end X and Y,
		' and any other value leaves the labels as they were.
		If Scanner_DPI = 1 Then
			Label12.Text = "End X ( max 1680 )"
			Label13.Text = "End Y ( max 2338 )"
		End If
		
		If Scanner_DPI = 2 Then
			Label12.Text = "End X ( max 1648 )"
			Label13.Text = "End Y ( max 2338 )"
		End If
		
		If Scanner_DPI = 3 Then
			Label12.Text = "End X ( max 2480 )"
			Label13.Text = "End Y ( max 3507 )"
		End If
		
		If Scanner_DPI = 4 Then
			Label12.Text = "End X ( max 4960 )"
			Label13.Text = "End Y ( max 7015 )"
		End If
		
	End Sub
End Class
