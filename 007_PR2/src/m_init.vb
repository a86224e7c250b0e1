' Dialog that runs ICRXI_Init with the file name typed by the user, or with Nothing when the box
' is empty. It times the call and shows the elapsed seconds and the return code with its label
' from Getrc1.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Friend Class m_init
	Inherits System.Windows.Forms.Form

    Private Sub Cancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cancel.Click
		Me.Close()
	End Sub

    Private Sub OK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Ok.Click
		Dim rt As String
        Dim a As DllNotFoundException
        Dim b As DllNotFoundException

        ' On a missing DLL the handler exits early, so this preset stays in the shared reply.
        reply = 9999

        risp.Text = ""
        tot.Text = ""
        risp.Text = "Waiting Please"
        ' Repaints now so the waiting text shows before the blocking call.
        Me.Refresh()
		If name_fil.Text <> "" Then
			iniz = VB.Timer
            Try
                reply = ICRXI_Init(name_fil.Text)
            Catch a
                ' Only DllNotFoundException is caught; the boxes keep their waiting state.
                MsgBox("DLL ICRXI Missing", , "ICRXI_GetCurrentFieldNumber")
                Exit Sub
            End Try
            fine = VB.Timer
		Else
			iniz = VB.Timer
            Try
                reply = ICRXI_Init(Nothing)
            Catch b
                MsgBox("DLL ICRXI Missing", , "ICRXI_GetCurrentFieldNumber")
                Exit Sub
            End Try
            fine = VB.Timer
		End If
        ' For example, iniz 100.25 and fine 101.5 display as "1.25".
        tot.Text = VB6.Format(fine - iniz, "##0.##")
        rt = New String(" "c, 20)
		rt = CStr(reply)
		risp.Text = rt & "  " & Getrc1(reply)
	End Sub
	Private Sub m_init_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
	End Sub
End Class
