''' <summary>
''' Form that reads a document's left distance on channel cha with PrtReadLeftDistance, shows the
''' raw value and its millimetre equivalent on success, and always shows the return code with its
''' Getrc text.
''' </summary>
Public Class readleftdistance

    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK.Click
        Dim s As String
        rc1.Text = ""
        alt.Text = ""
        altmm.Text = ""
        DocLeftDistance.val = -1
        Refresh()
        rc = PrtReadLeftDistance(cha, DocLeftDistance)
        If rc = 0 Then
            alt.Text = DocLeftDistance.val
            ' The value counts 1/240 inch, so 240 converts to 25.4 mm.
            altmm.Text = DocLeftDistance.val * 25.4 / 240
        End If
        s = New String(" ", 20)
        s = rc
        rc1.Text = s & "  " & Getrc(rc)

    End Sub

    Private Sub readwidth_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        canale.Text = cha


    End Sub

    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel.Click
        Me.Close()

    End Sub

    Private Sub canale_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles canale.TextChanged
        ' Editing the channel box updates the shared cha used by the next read.
        cha = canale.Text
    End Sub
End Class
