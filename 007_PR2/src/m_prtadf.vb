' Runs PrtADF on the channel held in cha with the mode typed in mo, then shows the numeric return
' code and its Getrc text in rc1. Load fills the channel box from cha and sets the mode to 0.
' Editing the channel box writes back to cha, so OK always uses the latest channel text.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Partial Public Class m_prtadf
    Inherits System.Windows.Forms.Form

    Private Sub OK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OK.Click
        rc1.Text = ""
        ' Repaints now so the cleared result shows before PrtADF is called.
        Me.Refresh()
        ' An empty or non-numeric mode box is reported here.
        Dim modeVal As Integer
        Try
            modeVal = CInt(mo.Text)
        Catch ex As Exception When TypeOf ex Is InvalidCastException OrElse TypeOf ex Is OverflowException
            rc1.Text = "Invalid mode"
            Exit Sub
        End Try
        rc = PrtADF(cha, modeVal)
        Dim dataChar As String = New String(" ", 20)

        dataChar = CStr(rc)

        ' For example, a return code of 3 shows as "3  " followed by Getrc(3).
        rc1.Text = dataChar + "  " & Getrc(rc)


    End Sub

    Private Sub Cancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cancel.Click
        Me.Close()

    End Sub

    Private Sub m_prtadf_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Setting this text may raise canale_TextChanged, which writes the same value back to cha.
        canale.Text = cha
        mo.Text = "0"
    End Sub

    Private Sub canale_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles canale.TextChanged
        cha = canale.Text

    End Sub
End Class
