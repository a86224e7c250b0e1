''' <summary>
''' Sends a counter-reset request for the channel held in the shared variable cha, which the form
''' shows on load alongside a default counter value of 2. OK parses both text boxes through Val and
''' CShort, which throws on values outside the Short range. It then shows the returned code and its
''' Getrc text.
''' </summary>
Public Class m_ResetCounter


    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK.Click
        rc1.Text = ""

        rc = MntResetCounter(cha, CShort(Val(Me.txtCounterValue.Text)), CShort(Val(Me.txtReserved.Text)))


        Dim rst As New String(CChar(" "), 20)
        rst = CStr(rc)
        rc1.Text = rst + "  " + Getrc(rc)

    End Sub

    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel.Click
        Me.Close()

    End Sub

  Private Sub m_ResetCounter_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.canale.Text = cha
    Me.txtCounterValue.Text = CStr(2) 'reset  counter
    End Sub
End Class
