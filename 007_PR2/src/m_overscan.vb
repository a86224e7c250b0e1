' Dialog that sets overscan on the channel in cha, shared with the output dialog, through
' ScanSetOverscan_Plus. OK checks that sett is numeric, makes the call and shows the return code
' with Getrc's text.
Option Strict Off
Option Explicit On
Friend Class m_overscan
	Inherits System.Windows.Forms.Form

    Private Sub canale_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles canale.TextChanged
        cha = canale.Text

    End Sub

    Private Sub Cancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cancel.Click
		Me.Close()
	End Sub

    Private Sub m_overscan_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        canale.Text = cha
        ' Default setting is 1.
        sett.Text = 1
    End Sub

    Private Sub OK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OK.Click
        rc1.Text = ""
        Me.Refresh()
        ' Empty or non-numeric text is not sent, so the call is never made.
        If Not IsNumeric(sett.Text) Then
            ' Focus goes back to the box for correction, and rc1 stays empty.
            sett.Focus()
            Exit Sub
        End If
        ' The second argument is always 0. IsNumeric also accepts decimals, which CInt rounds, so
        ' "1.7" is sent as 2.
        rc = ScanSetOverscan_Plus(cha, 0, CInt(sett.Text))
        Dim str As String
        str = Space(20)
        str = CStr(rc)
        rc1.Text = str & "  " & Getrc(rc)

    End Sub

End Class
