' A printer-settings dialog: Load fills the fields with defaults and the shared channel cha, and
' OK copies each field into set1 and passes it with cha to Pr2E_Scan.PrtSet. The returned code and
' its Getrc text are then shown. Editing canale changes cha at once, even if Cancel is pressed
' afterwards.
Option Strict Off
Option Explicit On
Friend Class M_PrtSet
	Inherits System.Windows.Forms.Form
	
	
	Private Sub canale_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles canale.TextChanged
		cha = canale.Text
	End Sub
	
	Private Sub Cancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cancel.Click
		
		Me.Close()
	End Sub
	
	Private Sub M_PrtSet_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		canale.Text = cha
		td.Text = Chr(64)
		cp.Text = Chr(60)
		qua.Text = CStr(0)
		lp.Text = CStr(0)
		lin.Text = CStr(70)
		st.Text = CStr(43)
		lm.Text = CStr(0)
		id.Text = CStr(1)
		od.Text = CStr(1)
		
	End Sub

    ''' <summary>
    ''' Sets one bit by ORing in 2^bit; for example, bb = 64 with bit 7 gives 64 Or 128 = 192.
    ''' </summary>
    Sub SetBit(ByRef bb As Integer, ByVal bit As Integer)
        Dim aa As Integer
        aa = 2 ^ bit
        bb = bb Or aa
    End Sub
	
	Private Sub OK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OK.Click
		rc1.Text = ""
		Me.Refresh()
		' Asc fails on an empty string, so OK does nothing until both fields hold text.
		If td.Text = "" Or cp.Text = "" Then Exit Sub
		set1.doc = Asc(td.Text)

        Dim buff2 As String
        Dim bb1 As Integer
        Dim buff As String
        If CheckSetBit.Checked Then
            bb1 = Asc(td.Text)
            buff = "7"
            ' The string "7" becomes the Integer 7 under Option Strict Off.
            SetBit(bb1, buff)
            set1.doc = bb1
        Else
            set1.doc = Asc(td.Text)
        End If


		' A non-digit entry like "<" is stored as its character code 60, while a digit like "5" is
		' stored as the number 5.
		If cp.Text < Chr(48) Or cp.Text > Chr(57) Then 
			set1.CPI = Asc(cp.Text)
		Else
			set1.CPI = cp.Text
		End If
		set1.qua = qua.Text
		set1.lpi = lp.Text
		set1.line = lin.Text
		set1.step_Renamed = st.Text
		set1.mar = lm.Text
		set1.inp = id.Text
		set1.out = od.Text
		rc = Pr2E_Scan.PrtSet(cha, set1)
		buff2 = Space(20)
		buff2 = rc
		rc1.Text = buff2 & "  " & Getrc(rc)
	End Sub
End Class
