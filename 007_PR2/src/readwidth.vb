''' <summary>
''' Reads a document width from the device on the shared channel cha and shows it raw and in
''' millimetres, then the return code with its text.
''' </summary>
Public Class readwidth

    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK.Click
        rc1.Text = ""
        alt.Text = ""
        altmm.Text = ""
        ' Set to -1 before the call so no earlier width stays in the structure.
        DocWidth.val = -1
        Refresh()
        rc = PrtReadWidth(cha, DocWidth)
        If rc = 0 Then
            alt.Text = DocWidth.val
            ' Scales by 25.4/240, so a width of 480 shows as 50.8.
            altmm.Text = (DocWidth.val * 25.4) / 240
        End If
        Dim a As String
        a = New String(" "c, 20)
        a = rc
        rc1.Text = a + "  " + Getrc(rc)
    End Sub

    Private Sub readwidth_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        canale.Text = cha
    End Sub

    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel.Click
        Me.Close()
    End Sub

    Private Sub canale_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles canale.TextChanged
        cha = canale.Text
    End Sub
End Class
