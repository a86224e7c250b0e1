''' <summary>Viewer for a scanned image picked from a file: the image shows in PictureBox1.</summary>
Friend Class VisualNew
	Inherits System.Windows.Forms.Form

	Public Sub New()
		MyBase.New()
		Me.PictureBox1 = New System.Windows.Forms.PictureBox
		Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Fill
		Me.PictureBox1.Name = "PictureBox1"
		Me.ClientSize = New System.Drawing.Size(640, 480)
		Me.Controls.Add(Me.PictureBox1)
		Me.Name = "VisualNew"
		Me.Text = "View"
	End Sub
	Public WithEvents PictureBox1 As System.Windows.Forms.PictureBox
End Class
