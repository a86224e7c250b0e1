' A dialog that sends an LPI value to a printer channel through PrtLPI, then shows the returned
' code next to the text Getrc gives for it. The channel is kept in the shared variable cha, which
' this form reads on load and updates as the user edits it.
Option Strict Off
Option Explicit On
Friend Class m_lpi
    Inherits System.Windows.Forms.Form

    Private Sub canale_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles canale.TextChanged
        cha = canale.Text
    End Sub

    Private Sub Cancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cancel.Click
        Me.Close()
    End Sub

    Private Sub M_lpi_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        canale.Text = cha
        lpi.Text = 0

    End Sub

    Private Sub OK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OK.Click
        Dim Risp As String

        rc1.Text = ""
        ' Repaints now so the cleared result box is visible while PrtLPI runs.
        Refresh()

        rc = PrtLPI(cha, lpi.Text)

        Risp = New String(" ", 20)
        Risp = rc
        rc1.Text = Risp & "  " & Getrc(rc)

    End Sub
End Class
