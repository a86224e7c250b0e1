Public Class m_SetupDoubleFeed

    Private Sub m_SetupDoubleFeed_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        canale.Text = cha
    End Sub


    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel.Click
        Close()
    End Sub

    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK.Click
        Dim a As String
        rc1.Text = ""
        ' Repaints the cleared reply box now, before the printer call runs on this thread.
        Refresh()


        ' CByte throws on empty, non-numeric or out-of-range (0 to 255) input, so nothing is sent.
        Dim vEnable As Byte = CByte(TextEnable.Text)
        Dim vMode As Byte = CByte(TextMode.Text)
        Dim vThreshold As Byte = CByte(TextThreshold.Text)
        Dim vPaperThickness As Byte = CByte(TextPaperThickness.Text)
        rc = PrtSetupDoubleFeed(cha, vEnable, vMode, vThreshold, vPaperThickness)

        a = New String(" "c, 20)
        a = CStr(rc)

        rc1.Text = a + "  " + Getrc(rc)

    End Sub
End Class
