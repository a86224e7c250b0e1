<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStart
	Inherits System.Windows.Forms.Form

	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		InitializeComponent()
	End Sub

	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.Funzioni = New System.Windows.Forms.FlowLayoutPanel
		Me.SuspendLayout()
		'
		'Funzioni
		'
		Me.Funzioni.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Funzioni.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
		Me.Funzioni.Name = "Funzioni"
		Me.Funzioni.Padding = New System.Windows.Forms.Padding(6)
		'
		'frmStart
		'
		Me.ClientSize = New System.Drawing.Size(736, 410)
		Me.Controls.Add(Me.Funzioni)
		Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Name = "frmStart"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "PR2 driver test"
		Me.ResumeLayout(False)
	End Sub
	Public WithEvents Funzioni As System.Windows.Forms.FlowLayoutPanel
End Class
