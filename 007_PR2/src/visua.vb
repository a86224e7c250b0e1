''' <summary>Viewer for a scanned image: the image shows in Image1.</summary>
Friend Class visua
	Inherits System.Windows.Forms.Form

	Public Sub New()
		MyBase.New()
		Me.Image1 = New System.Windows.Forms.PictureBox
		Me.Image1.Dock = System.Windows.Forms.DockStyle.Fill
		' Zoom scales the image to fit the window and keeps its proportions, so a whole scan shows
		' in the 640 by 480 client area.
		Me.Image1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
		Me.Image1.Name = "Image1"
		Me.ClientSize = New System.Drawing.Size(640, 480)
		Me.Controls.Add(Me.Image1)
		Me.Name = "visua"
		Me.Text = "View"
	End Sub
	Public WithEvents Image1 As System.Windows.Forms.PictureBox
End Class
