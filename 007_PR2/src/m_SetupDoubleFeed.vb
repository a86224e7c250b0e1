''' <summary>
''' Dialog that sends double-feed settings for the channel value cha through PrtSetupDoubleFeed and
''' shows the outcome in rc1. On load, cha is shown in canale. OK converts the four text boxes to
''' bytes, makes the call, and displays the returned code with Getrc's text for it. Cancel closes
''' the dialog without calling anything.
''' </summary>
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
        ' Repaints at once so the cleared result is visible before the call below runs.
        Refresh()


        ' Empty, non-numeric or out-of-range (0 to 255) input is reported, so nothing is sent.
        Dim vEnable, vMode, vThreshold, vPaperThickness As Byte
        Try
            vEnable = CByte(TextEnable.Text)
            vMode = CByte(TextMode.Text)
            vThreshold = CByte(TextThreshold.Text)
            vPaperThickness = CByte(TextPaperThickness.Text)
        Catch ex As Exception When TypeOf ex Is InvalidCastException OrElse TypeOf ex Is OverflowException
            rc1.Text = ex.Message
            Exit Sub
        End Try
        ' Reached only when all four boxes converted.
        rc = PrtSetupDoubleFeed(cha, vEnable, vMode, vThreshold, vPaperThickness)

        a = New String(" "c, 20)
        a = CStr(rc)

        ' Shows the numeric code, two spaces, then Getrc's text for the same code.
        rc1.Text = a + "  " + Getrc(rc)

    End Sub
End Class
