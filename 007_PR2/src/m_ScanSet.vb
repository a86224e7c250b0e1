' Form for editing a channel's scanner settings and sending them. Load shows the shared channel
' variable cha and sets default choices, and typing in canale writes back to cha. On OK, the text
' "loop" runs test_loop instead. Any other text fills the shared scset from the controls, passes
' it with cha to ScanSet, and shows the result in rc1.
Imports System.Math
Friend Class m_ScanSet
	Inherits System.Windows.Forms.Form
	
	Private Sub canale_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles canale.TextChanged
		
		
		' Keeps cha in step with the box, so OK sends whatever channel is typed at that moment.
		cha = canale.Text
		
		
	End Sub
	
	Private Sub Cancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cancel.Click
		Me.Close()
	End Sub
	
	Private Sub m_ScanSet_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		
		canale.Text = cha
		E_Type.Text = 1 '    //21/06/02 da 2 a 1 (aggiunto)
		Txt_Scanner_Res.Text = 1
		TypeFront(1).Checked = True
		Option2(2).Checked = True
		Option3(2).Checked = True
		TypeRear(1).Checked = True
		
	End Sub
	
	Private Sub OK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OK.Click
		Dim c1 As String
		Dim p As Short
		
		If canale.Text = "loop" Then
			test_loop()
		Else
			rc1.Text = ""
			
			' Val gives 0 for non-numeric text, so any value except 2 sends eject type 1.
			If Val(E_Type.Text) = 2 Then
                scset.EjectType = 2
			Else
                scset.EjectType = 1 '              //21/06/02 da 2 a 1
			End If
			
			' Only 2, 3 or 4 are kept; anything else, including non-numeric text, sends 1.
			If Val(Txt_Scanner_Res.Text) = 2 Then
				scset.ResolutionType = 2
				Scanner_DPI = 2
			ElseIf Val(Txt_Scanner_Res.Text) = 3 Then 
				scset.ResolutionType = 3
				Scanner_DPI = 3
			ElseIf Val(Txt_Scanner_Res.Text) = 4 Then 
				scset.ResolutionType = 4
				Scanner_DPI = 4
			Else
                scset.ResolutionType = 1 ' //21/06/02 da 2 a 1
				Scanner_DPI = 1
			End If
			
            scset.AcquisitionType = 1 ' Set Default in case of error
			' Front(1) and Rear(1) both checked gives 1, front only gives 3, rear only gives 2,
			' neither gives 4.
			If TypeFront(1).Checked = True Then
				
				If TypeRear(1).Checked = True Then
                    scset.AcquisitionType = 1
				Else
                    scset.AcquisitionType = 3
				End If
			Else
				
				If TypeRear(1).Checked = True Then
                    scset.AcquisitionType = 2
				Else
                    scset.AcquisitionType = 4
				End If
			End If
			
            scset.CisRearType = 3 ' Set Default in case of error
			' The first checked option wins, with index p sent as p+1. For example, Option2(2),
			' preset by Load, gives 3. If none is checked, the default 3 stays.
			For p = 0 To 3
				If Option2(p).Checked = True Then
                    scset.CisRearType = p + 1
					Exit For
				End If
			Next p
			
            scset.CisFrontType = 3 ' Set Default in case of error
			For p = 0 To 3
				If Option3(p).Checked = True Then
                    scset.CisFrontType = p + 1
					Exit For
				End If
			Next p
			
			rc = ScanSet(cha, scset)
			c1 = New String(" "c, 20)
			c1 = CStr(rc)
			' rc1 shows the numeric code, then two spaces, then the text Getrc returns for that
			' code.
			rc1.Text = c1 & "  " & Getrc(rc)
		End If
	End Sub
End Class
