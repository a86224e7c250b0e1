' Form that reads one counter through MntReadCounter and shows the returned value together with
' the return code and the text from Getrc.
Option Strict Off
Option Explicit On
Public Class m_ReadCounter
	Inherits System.Windows.Forms.Form
	Private Sub Cancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cancel.Click
		Me.Close()
	End Sub

    Private Sub OK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OK.Click
        Dim el As String
        Dim resv As Short
        Dim cmbIndex As Short
        rc1.Text = ""
        txtCounterValue.Text = CStr(0)
        ' Clear old results and repaint before the call so stale values are not shown while it
        ' runs.
        Me.Refresh()

        resv = Val(txtReserved.Text)
        cmbIndex = cmbCounter.SelectedIndex + 1
        ' Combo positions 0-7 map to counters 1-8; later positions skip two numbers, e.g. position
        ' 8 becomes 11.
        If cmbIndex > 8 Then cmbIndex = cmbIndex + 2
        rc = MntReadCounter(cha, cmbIndex, plong, resv)

        ' plong.ll is shown only when rc is 0.
        If rc = 0 Then
            txtCounterValue.Text = CStr(plong.ll)
        End If
        el = New String(" ", 20)
        el = CStr(rc)
        rc1.Text = el & "  " & Getrc(rc)

    End Sub

    Private Sub m_ReadCounter_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        canale.Text = cha
        ' Preselecting the first entry keeps OK from sending index 0.
        cmbCounter.SelectedIndex = 0
    End Sub
End Class
