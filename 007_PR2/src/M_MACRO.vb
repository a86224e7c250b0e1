' A dialog that runs a printer macro, chosen by its id, on the channel held in the shared variable
' cha. It calls PrtPrintMacro, then shows the returned code beside the text Getrc gives for it.
Option Strict Off
Option Explicit On
Friend Class m_macro
    Inherits System.Windows.Forms.Form


    Private Sub canale_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles canale.TextChanged
        cha = canale.Text
    End Sub

    Private Sub Cancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cancel.Click
        Me.Close()
    End Sub

    Private Sub M_macro_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        canale.Text = cha
        m_id.Text = 1
    End Sub

    Private Sub OK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OK.Click
        Dim Risp As String

        rc1.Text = ""
        ' Repaints first so the emptied result box shows while the macro call runs.
        Refresh()
        rc = PrtPrintMacro(cha, m_id.Text)
        Risp = New String(" ", 20)
        Risp = rc
        rc1.Text = Risp & "  " & Getrc(rc)

    End Sub
End Class
