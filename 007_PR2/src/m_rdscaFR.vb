Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Friend Class m_rdscaFR
	Inherits System.Windows.Forms.Form
	Sub canale_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles canale.TextChanged
		cha = canale.Text
		
	End Sub
	
	Sub Cancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cancel.Click
		Me.Close()
		
	End Sub
	
	Sub m_rdscaFR_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		canale.Text = cha
		'defaults
		scF.Text = 1
		luF.Text = 100
		soF.Text = 100
		scR.Text = 1
		luR.Text = 100
		soR.Text = 100
		
		nw.Text = 1
		fl.Text = 0
		sx.Text = 0
		sy.Text = 0
		ex.Text = 1400
		ey.Text = 800
		
		nmF.Text = ApplicationData & "\pr2Front.bmp"
		nmR.Text = ApplicationData & "\pr2Rear.bmp"
		
		'approximation
		If Scanner_DPI = 1 Then
			
			' Only the End X/Y hints change. Other Scanner_DPI values keep the designer text.
			Label21.Text = "End X ( max 1680 )"
			Label22.Text = "End Y ( max 2338 )"
			
		End If 
		If Scanner_DPI = 2 Then
			
			Label21.Text = "End X ( max 1648 )"
			Label22.Text = "End Y ( max 2338 )"
			
		End If 
		If Scanner_DPI = 3 Then
			
			Label21.Text = "End X ( max 2480 )"
			Label22.Text = "End Y ( max 3507 )"
			
		End If 
		If Scanner_DPI = 4 Then
			
			Label21.Text = "End X ( max 4960 )"
			Label22.Text = "End Y ( max 7015 )"
			
		End If 
	End Sub
	
	Sub OK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OK.Click
		Dim stringafvnF, stringafvnR As System.Text.StringBuilder
		
		
		Dim t As String
		
		'to begin I delete content in windows caption
		'these 2 following do not change their status
		rc1.Text = ""
		tot.Text = ""
		' Repaints the cleared boxes before the blocking scan call.
		Me.Refresh()
		
		If CheckF.CheckState = System.Windows.Forms.CheckState.Unchecked And CheckR.CheckState = System.Windows.Forms.CheckState.Unchecked Then
			MsgBox("Enable a scan option ( front/rear) !")
			
		Else
			' A CheckState converts to True for both Checked and Indeterminate.
			If CheckF.CheckState Then 
				
				stringafvnF = New System.Text.StringBuilder
				'
				rdscaFR.scF = CInt(scF.Text)
				rdscaFR.luF = CInt(luF.Text)
				rdscaFR.soF = CInt(soF.Text)
				rdscaFR.mode = 0
				' we create the buffer to store the input argument
				' we initialize it by emptying
				stringafvnF.EnsureCapacity(512)
				' Puts exactly 512 characters in the name field: the path, then NUL padding. The
				' box's MaxLength of 512 keeps the pad count from going negative.
				stringafvnF.Insert(0, nmF.Text, 1)
				' Appending null to those fields that do not
				' occupy the field width
				stringafvnF.Append(Chr(0), 512 - (nmF.Text).Length)
				' we copy the data in the buffer to the data field
				' in the structure
				rdscaFR.fin.nameF = stringafvnF.ToString.ToCharArray
			End If 
			If CheckR.CheckState Then 
				stringafvnR = New System.Text.StringBuilder
				
				
				rdscaFR.scR = CInt(scR.Text)
				rdscaFR.luR = CInt(luR.Text)
				rdscaFR.soR = CInt(soR.Text)
				' we create the buffer to store the input argument
				' we initialize it by emptying
				stringafvnR.EnsureCapacity(512)
				stringafvnR.Insert(0, nmR.Text, 1)
				' Appending null to those fields that do not
				' occupy the field width
				stringafvnR.Append(Chr(0), 512 - (nmR.Text).Length)
				' we copy the data in the buffer to the data field
				' in the structure
				rdscaFR.fin.nameR = stringafvnR.ToString.ToCharArray
				
				' The front block sets mode to 0 first, and this block overrides it: 0 = front
				' only, 1 = rear only, 2 = both. The front block must stay ahead of this one.
				If CheckF.CheckState Then 
					rdscaFR.mode = 2
				Else
					rdscaFR.mode = 1
				End If 
			End If 
			
			rdscaFR.fin.sx = CInt(sx.Text)
			rdscaFR.fin.sy = CInt(sy.Text)
			rdscaFR.fin.ex = CInt(ex.Text)
			rdscaFR.fin.ey = CInt(ey.Text)
			
			' Timer counts seconds since midnight, so a scan that crosses midnight gives a
			' negative time.
			iniz = Microsoft.VisualBasic.Timer
			
			rc = DrvProgressBar(cha, Me.Handle.ToInt32, 480, 415, 100, 20, CreateSolidBrush(RGB(255, 0, 0)))
			
			
			rc = ScanReadFR(cha, CInt(nw.Text), rdscaFR, CInt(fl.Text))
			fine = Microsoft.VisualBasic.Timer
			' For example, 3.456 seconds is shown as "3.46".
			tot.Text = VB6.Format(fine - iniz, "##0.##")
			t = New String(" ", 20)
			t = rc
			rc1.Text = t & "  " & Getrc(rc)
		End If
		
		
	End Sub
	
	Sub viewF_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles viewF.Click
		Dim nomefile, bec As Object
		Dim fils As String
		bec = InputBox("Bitmap name", "View", nmF.Text).Replace("\"c, IO.Path.DirectorySeparatorChar)
		' InputBox returns "" on Cancel.
		If bec <> "" Then 
			nomefile = bec
			fils = Dir(nomefile)
			If (fils = "") Then
				MsgBox("File not found")
			Else
				' The bitmap is copied into memory, so the file is not left locked.
				ShowBitmap(nomefile)
				visua.Show()
			End If
		Else
			MsgBox("File front not defined")
		End If
	End Sub
	
	Sub viewR_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles viewR.Click
		Dim nomefile, bec As Object
		Dim fils As String
		bec = InputBox("Bitmap name", "View", nmR.Text).Replace("\"c, IO.Path.DirectorySeparatorChar)
		If bec <> "" Then 
			nomefile = bec
			fils = Dir(nomefile)
			If (fils = "") Then
				MsgBox("File not found")
			Else
				ShowBitmap(nomefile)
				visua.Show()
			End If
		Else
			MsgBox("File rear not defined")
		End If
	End Sub
	
	Private Sub ey_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ey.TextChanged
		
	End Sub
End Class
