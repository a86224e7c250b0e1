''' <summary>
''' Resets the device on the channel held in the shared cha value, then shows the return code with
''' its text from Getrc. The channel box and cha are kept in step both ways.
''' </summary>
Friend Class M_Reset
	Inherits System.Windows.Forms.Form

    Private Sub canale_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles canale.TextChanged
        cha = canale.Text
    End Sub

    Private Sub Cancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cancel.Click
        Me.Close()
    End Sub

    Private Sub M_Reset_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        canale.Text = cha
    End Sub

    Private Sub OK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OK.Click
        rc1.Text = ""
        ' Repaints so the cleared result box shows before the driver call runs.
        Refresh()
        rc = DrvReset(cha)
        Dim a As String
        a = New String(" "c, 20)
        a = rc
        rc1.Text = a + "  " + Getrc(rc)
        ' On return code 0 or 830, the shared Scanner_DPI and num_pins values are set back to 1
        ' and 24.
        If rc = 0 Or rc = 830 Then
            Scanner_DPI = 1
            num_pins = 24
        End If
    End Sub
End Class
