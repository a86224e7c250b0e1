''' <summary>
''' On OK, reads factory and device IDs for channel cha through MntReadID and shows them with the
''' return code and its Getrc text.
''' </summary>
Public Class m_ReadID

    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK.Click

        Dim sp As String
        Dim FID As String
        Dim DID As String

        txtFactoryID.Text = ""
        txtDeviceID.Text = ""

        ' Twelve-space strings serve as fixed-size buffers for the returned IDs.
        FID = New String(" ", 12)
        DID = New String(" ", 12)

        rc = MntReadID(cha, FID, DID)

        ' On a nonzero code the boxes stay empty, having been cleared above.
        If rc = 0 Then
            txtFactoryID.Text = FID
            txtDeviceID.Text = DID
        End If

        sp = New String(" ", 20)
        sp = rc
        rc1.Text = sp & "  " & Getrc(rc)

    End Sub

    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel.Click
        Me.Close()
    End Sub

    Private Sub m_ReadID_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        canale.Text = cha
    End Sub
End Class
