' Lets the user pick scan output file names and preview the scanned front and rear images.
' Choosing a mode in CmbMode fills nmF and nmR with default paths under ApplicationData. Each view
' button uses its box's name and extension to preset OpenFileDialog1. It then opens the chosen
' file read-only and passes the stream to ImageCopy, showing the result stretched on the visua
' form. PDF files are turned away with a message instead of being shown.
Partial Friend Class m_scanPlus
	Inherits System.Windows.Forms.Form
	Public WithEvents OK As System.Windows.Forms.Button

	Private Sub ViewF_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles viewF.Click
		Dim myStream As System.IO.FileStream
		
		
		' Only the base name is preset below, so the dialog opens in ApplicationData. FilterIndex
		' follows the extension: ".bmp" selects 1 and ".jpg" selects 2. Any other extension, such
		' as ".pdf", leaves the previous FilterIndex in place.
		OpenFileDialog1.InitialDirectory = ApplicationData
		OpenFileDialog1.Filter = "Bitmap files (*.bmp)|*.bmp|JPEG files (*.jpg)|*.jpg"
		Dim fNam As String = System.IO.Path.GetFileNameWithoutExtension(nmF.Text)
		OpenFileDialog1.FileName = fNam
		If System.IO.Path.GetExtension(nmF.Text) = ".bmp" Then OpenFileDialog1.FilterIndex = 1
		If System.IO.Path.GetExtension(nmF.Text) = ".jpg" Then OpenFileDialog1.FilterIndex = 2
		Dim rt As DialogResult = OpenFileDialog1.ShowDialog()
		If rt = System.Windows.Forms.DialogResult.OK Then
			If Not OpenFileDialog1.FileName Is Nothing Or OpenFileDialog1.FileName <> String.Empty Then
				myStream = New IO.FileStream(OpenFileDialog1.FileName, System.IO.FileMode.Open, System.IO.FileAccess.Read)
				' The test looks for "pdf" anywhere in the full path, not just the extension. The
				' stream is closed before returning so the file is not left open.
				If OpenFileDialog1.FileName.Contains("pdf") Then
					myStream.Close()
					MsgBox("Use Adobe Reader to view PDF file.", MsgBoxStyle.OkOnly, "Warning")
					Return
				End If
				visua.Image1.BackgroundImage = ImageCopy(myStream)
				visua.Image1.BackgroundImageLayout = ImageLayout.Stretch
				visua.Show()
			End If
		End If
	End Sub

	Private Sub CmbMode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbMode.SelectedIndexChanged
		' Even indices give "mem" names and odd ones give "file" names, in pairs for bmp, jpg and
		' pdf. For example, index 3 sets pr2fileFront_1.jpg and pr2fileRear_1.jpg. An index
		' outside 0–5 leaves both boxes unchanged.
		If CmbMode.SelectedIndex = 0 Then
			nmF.Text = ApplicationData & "\pr2memFront_1.bmp"
			nmR.Text = ApplicationData & "\pr2memRear_1.bmp"
		End If
		If CmbMode.SelectedIndex = 1 Then
			nmF.Text = ApplicationData & "\pr2fileFront_1.bmp"
			nmR.Text = ApplicationData & "\pr2fileRear_1.bmp"
		End If
		If CmbMode.SelectedIndex = 2 Then
			nmF.Text = ApplicationData & "\pr2memFront_1.jpg"
			nmR.Text = ApplicationData & "\pr2memRear_1.jpg"
		End If
		If CmbMode.SelectedIndex = 3 Then
			nmF.Text = ApplicationData & "\pr2fileFront_1.jpg"
			nmR.Text = ApplicationData & "\pr2fileRear_1.jpg"
		End If

		If CmbMode.SelectedIndex = 4 Then
			nmF.Text = ApplicationData & "\pr2memFront_1.pdf"
			nmR.Text = ApplicationData & "\pr2memRear_1.pdf"
		End If
		If CmbMode.SelectedIndex = 5 Then
			nmF.Text = ApplicationData & "\pr2fileFront_1.pdf"
			nmR.Text = ApplicationData & "\pr2fileRear_1.pdf"
		End If

		Me.Refresh()
	End Sub

	''' <summary>
	''' Works the same way as ViewF_Click, but takes the preset name from the rear box nmR.
	''' </summary>
	Private Sub ViewR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles viewR.Click
		Dim myStream As System.IO.FileStream

		OpenFileDialog1.InitialDirectory = ApplicationData
		OpenFileDialog1.Filter = "Bitmap files (*.bmp)|*.bmp|JPEG files (*.jpg)|*.jpg"
		Dim fNam As String = System.IO.Path.GetFileNameWithoutExtension(nmR.Text)
		OpenFileDialog1.FileName = fNam
		If System.IO.Path.GetExtension(nmR.Text) = ".bmp" Then OpenFileDialog1.FilterIndex = 1
		If System.IO.Path.GetExtension(nmR.Text) = ".jpg" Then OpenFileDialog1.FilterIndex = 2
		Dim rt As DialogResult = OpenFileDialog1.ShowDialog()
		If rt = System.Windows.Forms.DialogResult.OK Then
			If Not OpenFileDialog1.FileName Is Nothing Or OpenFileDialog1.FileName <> String.Empty Then
				myStream = New IO.FileStream(OpenFileDialog1.FileName, System.IO.FileMode.Open, System.IO.FileAccess.Read)
				If OpenFileDialog1.FileName.Contains("pdf") Then
					myStream.Close()
					MsgBox("Use Adobe Reader to view PDF file.", MsgBoxStyle.OkOnly, "Warning")
					Return
				End If


				visua.Image1.BackgroundImage = ImageCopy(myStream)
				visua.Image1.BackgroundImageLayout = ImageLayout.Stretch
				visua.Show()
			End If
		End If
	End Sub
	
End Class
