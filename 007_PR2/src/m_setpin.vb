' Dialog for setting a channel's pin count. On load it fills the channel box from the shared cha
' value and defaults the pin box to 9, and each channel edit writes back to cha. OK sends the pin
' count for that channel, shows the returned code with its text, and stores the count in num_pins
' for four accepted codes.
Option Strict Off
Option Explicit On
Friend Class m_setpin
    Inherits System.Windows.Forms.Form

    Private Sub canale_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles canale.TextChanged
        ' Cancel does not undo this, because cha changes on every keystroke.
        cha = canale.Text

    End Sub

    Private Sub Cancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cancel.Click
        Me.Close()
    End Sub

    Private Sub m_setpin_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        canale.Text = cha
        pin.Text = 9
    End Sub


    Private Sub OK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OK.Click
        rc1.Text = ""
        ' Repainting here makes the cleared result box visible before the call runs.
        Me.Refresh()
        ' Empty or non-numeric pin text is reported and nothing is sent.
        Dim pinValue As Integer
        Try
            pinValue = CInt(pin.Text)
        Catch ex As Exception When TypeOf ex Is InvalidCastException OrElse TypeOf ex Is OverflowException
            rc1.Text = "Invalid pin"
            Exit Sub
        End Try
        rc = PrtSetPins(cha, pinValue)
        Dim s As String = New String(" "c, 20)
        s = CStr(rc)
        rc1.Text = s & "  " & Getrc(rc)
        ' Any code other than these four leaves num_pins at its previous value.
        If (rc = 0) Or (rc = 830) Or (rc = 814) Or (rc = 832) Then
            num_pins = CShort(pin.Text)
        End If

    End Sub
End Class
