' Passes the shared channel cha and an integer mode to PrtMode and shows the return code with its
' Getrc text. The channel box syncs with cha the same way as the USB dialog, and the mode box
' restarts at 0 on every load.
Option Strict Off
Option Explicit On
Friend Class m_mode
    Inherits System.Windows.Forms.Form

    Private Sub canale_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles canale.TextChanged
        cha = canale.Text
    End Sub

    Private Sub Cancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cancel.Click
        Me.Close()
    End Sub

    Private Sub m_mode_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        canale.Text = cha
        ' Under Option Strict Off the integer becomes the text "0", so pressing OK without editing
        ' sends mode 0.
        mo.Text = 0
    End Sub

    Private Sub OK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OK.Click
        Dim rcs As String
        rc1.Text = ""
        Me.Refresh()
        ' An empty or non-numeric mode box is reported here; any integer is passed on
        ' unchecked.
        Dim modeVal As Integer
        Try
            ' CInt rounds fractional text to the nearest even integer, so "2.5" sends 2 and "3.5"
            ' sends 4.
            modeVal = CInt(mo.Text)
        Catch ex As Exception When TypeOf ex Is InvalidCastException OrElse TypeOf ex Is OverflowException
            rc1.Text = "Invalid mode"
            ' Leaves before PrtMode, so rc keeps its previous value.
            Exit Sub
        End Try
        rc = PrtMode(cha, modeVal)
        rcs = New String(CChar(" "), 20)
        rcs = CStr(rc)
        rc1.Text = rcs & "  " & Getrc(rc)
    End Sub

    Private Sub Label15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label15.Click

    End Sub

    Private Sub rc1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rc1.TextChanged

    End Sub
End Class
