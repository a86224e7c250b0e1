' Dialog that sends a position command on a channel. The channel field and the shared cha value
' mirror each other, Load presets the fields, and OK calls PrtPositionV and shows its return code
' with its text.
Option Strict Off
Option Explicit On
Friend Class m_posv
	Inherits System.Windows.Forms.Form
	Private Sub canale_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles canale.TextChanged
        ' Every edit writes back to cha, so the channel typed here is the one OK sends on.
        cha = canale.Text
    End Sub
	Private Sub Cancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cancel.Click
		Me.Close()
	End Sub
	Private Sub m_posv_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        ' Setting the text fires canale_TextChanged, which writes the same value back to cha.
        canale.Text = cha
        pos.Text = "L"

        If op_out.typ = 3 Then
            lin.Text = 1
        Else
            lin.Text = 0
        End If


    End Sub
	Private Sub OK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OK.Click


        rc1.Text = ""
        ' Repaints so the cleared result label shows before PrtPositionV runs.
        Me.Refresh()
        ' Only the first character's code is sent, so "L" gives 76; an empty type field is
        ' reported without sending.
        If pos.Text = "" Then
            rc1.Text = "Position type missing"
            Exit Sub
        End If
        rc = PrtPositionV(cha, Asc(pos.Text), lin.Text)
        Dim appo As String = New String(" ", 20)
        appo = rc
        ' Shows the raw return code, then the text Getrc gives for it.
        rc1.Text = appo & "  " & Getrc(rc)

    End Sub
End Class
