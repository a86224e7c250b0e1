' Opens a USB channel through DrvOpenUSB and shows the numeric return code alongside the Getrc
' text. The channel box and the shared cha value mirror each other: loading copies cha in, and
' each edit writes it back.
Option Strict Off
Option Explicit On
Friend Class M_OpenUSB
    Inherits System.Windows.Forms.Form
	
    Private Sub Cancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cancel.Click
        Me.Close()
	End Sub

    Private Sub canale_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles canale.TextChanged
        cha = canale.Text
    End Sub

    Private Sub M_OpenUSB_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        canale.Text = cha
    End Sub

	Private Sub OK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OK.Click
        Dim rcs As String
        rc1.Text = ""
        ' Repaints now so the cleared result box is visible while the synchronous DrvOpenUSB call
        ' runs.
        Me.Refresh()
        rc = DrvOpenUSB( cha)
		rcs=new string(CChar(" "),20)
		rcs=CStr(rc)
        ' Shows the code and its description separated by two spaces.
        rc1.Text = rcs & "  " & Getrc(rc)
    End Sub
End Class
