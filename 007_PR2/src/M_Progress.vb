' Lets the user pick a channel, a target window handle and a rectangle, asks DrvProgressBar to
' draw a progress bar there, and shows the returned code.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Friend Class M_Progress
	Inherits System.Windows.Forms.Form
	
    
    Private Sub canale_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles canale.TextChanged
        ' Keeps cha in step with the box, so OK_Click passes whatever channel is currently typed.
        cha = canale.Text
	End Sub
	
	Private Sub Cancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cancel.Click
		Me.Close()
	End Sub
	
	Private Sub M_Progress_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		canale.Text = cha
		' The defaults target the m_rdscaFR window, with a 100 by 20 rectangle at 150, 300.
		hwnd1.Text = CStr(m_rdscaFR.Handle.ToInt32)
		xx.Text = CStr(150)
		yy.Text = CStr(300)
		wi.Text = CStr(100)
		he.Text = CStr(20)
	End Sub
	
	Private Sub OK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OK.Click
		' Clearing and repainting first means the old result is not shown while the driver call
		' runs.
		rc1.Text = ""
		Me.Refresh()
		' Boxes holding non-numeric text are reported and the call is skipped; the brush passed is solid red.
		Dim hw, px, py, pw, ph As Integer
		Try
			hw = CInt(hwnd1.Text)
			px = CInt(xx.Text)
			py = CInt(yy.Text)
			pw = CInt(wi.Text)
			ph = CInt(he.Text)
		Catch ex As Exception When TypeOf ex Is InvalidCastException OrElse TypeOf ex Is OverflowException
			MsgBox(ex.Message)
			Exit Sub
		End Try
		rc = DrvProgressBar(cha, hw, px, py, pw, ph, CreateSolidBrush(RGB(255, 0, 0)))
		Dim vberror As New String(" "c, 20)
		vberror = CStr(rc)
        ' Shows the numeric code next to the message Getrc maps it to.
        rc1.Text = vberror & "  " & Getrc(rc) ' Richiama l'errore

    End Sub
End Class
