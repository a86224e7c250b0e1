' Dialog that sends an output value on the channel held in cha, which the overscan dialog also
' sets. OK passes the number from od to PrtOutput and shows the return code with Getrc's text for
' it.
Option Strict Off
Option Explicit On
Friend Class m_output
	Inherits System.Windows.Forms.Form

    Private Sub canale_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles canale.TextChanged
        ' Each edit is copied into cha at once, so OK always uses the channel as currently typed.
        cha = canale.Text

    End Sub

    Private Sub Cancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cancel.Click
		Me.Close()
	End Sub

    Private Sub m_output_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        canale.Text = cha
        ' Default output value is 1.
        od.Text = 1
    End Sub

    Private Sub OK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OK.Click
        rc1.Text = ""
        ' Repaint so the old result is gone before PrtOutput runs.
        Me.Refresh()
        Dim outputVal As Integer
        Try
            ' Text such as "abc" or empty fails the cast, and too large a number overflows; either
            ' way the message is shown and PrtOutput is not called.
            outputVal = CInt(od.Text)
        Catch ex As Exception When TypeOf ex Is InvalidCastException OrElse TypeOf ex Is OverflowException
            rc1.Text = ex.Message
            Exit Sub
        End Try
        rc = PrtOutput(cha, outputVal)
        Dim str As String
        str = Space(20)
        str = CStr(rc)
        ' The result line is the numeric code, two spaces, then Getrc's description.
        rc1.Text = str & "  " & Getrc(rc)

    End Sub

End Class
