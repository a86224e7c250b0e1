Option Strict Off
Option Explicit On
Friend Class m_result
    Inherits System.Windows.Forms.Form
	
	Private Sub Exit_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Exit_Renamed.Click
		Me.Close()
		
	End Sub
	
	Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
		
		' attraverso questo bottone faccio vedere i campi successivi, di
		' volta in volta: se sono arrivato all'ultimo "disattiva" il tasto
		' "next", mentre abilita quello "previous"
		Getshow(1 + ind_campo)
		' The test runs after Getshow, so it uses whatever ind_campo holds then; Next is disabled
		' once one past that index exceeds info.field_count.
		If (1 + ind_campo) > info.field_count Then
			Command2.Enabled = False
		End If
		
		Command3.Enabled = True
		
	End Sub
	
	Private Sub Command3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Click
		
		' attraverso questo bottone faccio vedere i campi precedenti, di
		' volta in volta: se sono arrivato al primo "disattiva" il tasto
		' "previous", mentre abilita quello "next"
		Getshow(ind_campo - 1)
		' Previous is disabled when one below the current ind_campo would be zero.
		If (ind_campo - 1) = 0 Then
			Command3.Enabled = False
		End If
		Command2.Enabled = True
		
	End Sub
End Class
