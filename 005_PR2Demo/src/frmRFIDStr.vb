' Prompts for an RFID string and hands it back through the public RFIDStr field. Load clears that
' field, prefills the text box, colours the form and centers the OK button. OK copies the text
' into the field and closes the form.
Option Strict Off
Option Explicit On

Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Friend Class frmRFIDStr
	Inherits System.Windows.Forms.Form
    Public RFIDStr As String

    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        ' The text is copied before Close so that RFIDStr still holds it after the form shuts.
        RFIDStr = txtlRFIDStr.Text
        Me.Close()
    End Sub

	Private Sub frmRFIDStr_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
		txtlRFIDStr.Focus()
	End Sub

	Private Sub frmRFIDStr_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim bmpLogo As Bitmap

        Me.Text = My.Application.Info.Title & " - RFID string"

        Me.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(203, 198, 194))
		picLayer.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(252, 252, 253))

        ' This is reset on every load, so closing the form without OK leaves RFIDStr empty.
        RFIDStr = ""
        txtlRFIDStr.Text = "01>"

		cmdOK.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(252, 252, 253))
		cmdOK.Text = PublicFunc.GetCustomResource("CMD_OK_STR")
        ' This centers OK across picLayer's client width. It converts to twips, halves the width
        ' difference with integer division, and converts back to pixels.
        cmdOK.Left = VB6.TwipsToPixelsX((VB6.PixelsToTwipsX(picLayer.ClientRectangle.Width) - VB6.PixelsToTwipsX(cmdOK.Width)) \ 2)

        'Read logo picture from resource
        bmpLogo = My.Resources.ResourceManager.GetObject("bmpLOGO")
        picLogo.Image = bmpLogo

    End Sub

End Class
