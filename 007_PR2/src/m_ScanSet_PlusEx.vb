' Gathers eject, resolution, CIS and front/rear acquisition choices into scsetplusex, sends it
' with channel cha to ScanSet_PlusEx, and shows the returned code beside Getrc's text. Load sets
' defaults first.
Option Strict Off
Option Explicit On
Public Class m_ScanSet_PlusEx
	
	Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK.Click
		
		Dim rc_string As String
		Dim ua As Short
		rc1.Text = ""
		scsetplusex.Version = 1
		
		' Any number but 2 gives 1; empty or non-numeric text also gives 1.
		If Val(E_Type.Text) = 2 Then
			scsetplusex.EjectType = 2
		Else
			scsetplusex.EjectType = 1
		End If
		
		' Index 0, and any other index including -1 for no selection, gives 2; Scanner_DPI always
		' gets the same value.
		If CmbResolution.SelectedIndex = 0 Then
			scsetplusex.ResolutionType = 2
			Scanner_DPI = 2
		ElseIf CmbResolution.SelectedIndex = 1 Then 
			scsetplusex.ResolutionType = 3
			Scanner_DPI = 3
		ElseIf CmbResolution.SelectedIndex = 2 Then 
			scsetplusex.ResolutionType = 4
			Scanner_DPI = 4
		Else
			scsetplusex.ResolutionType = 2
			Scanner_DPI = 2
		End If
		
		' SelectedIndex is zero-based, so the default index 3 gives 4.
		scsetplusex.CisType = CmbCisType.SelectedIndex + 1
		
		scsetplusex.AcquisitionType = 1
		' Both sides checked gives 1, front only 3, rear only 2, neither 4.
		If _TypeFront_1.Checked = True Then
			If _TypeRear_1.Checked = True Then
				scsetplusex.AcquisitionType = 1
			Else
				scsetplusex.AcquisitionType = 3
			End If
		Else
			If _TypeRear_1.Checked = True Then
				scsetplusex.AcquisitionType = 2
			Else
				scsetplusex.AcquisitionType = 4
			End If
		End If
		
		rc = ScanSet_PlusEx(cha, scsetplusex)
		
		rc_string = New String(" "c, 20)
		rc_string = CStr(rc)
		rc1.Text = rc_string & "  " & Getrc(rc)
	End Sub
	
	''' <summary>
	''' Defaults: eject type 2, both sides, fourth CIS entry, first resolution.
	''' </summary>
	Private Sub m_ScanSet_PlusEx_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		canale.Text = cha
		E_Type.Text = CStr(2)
		_TypeFront_1.Checked = True
		_TypeRear_1.Checked = True
		CmbCisType.SelectedIndex = 3
		CmbResolution.SelectedIndex = 0
	End Sub
	
	Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel.Click
		Me.Close()
	End Sub
End Class
