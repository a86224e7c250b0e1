<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class M_Progress
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	Public WithEvents OK As System.Windows.Forms.Button
	Public WithEvents Cancel As System.Windows.Forms.Button
	Public WithEvents rc1 As System.Windows.Forms.TextBox
	Public WithEvents he As System.Windows.Forms.TextBox
	Public WithEvents wi As System.Windows.Forms.TextBox
	Public WithEvents yy As System.Windows.Forms.TextBox
	Public WithEvents xx As System.Windows.Forms.TextBox
	Public WithEvents hwnd1 As System.Windows.Forms.TextBox
	Public WithEvents canale As System.Windows.Forms.TextBox
	Public WithEvents Label15 As System.Windows.Forms.Label
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.OK = New System.Windows.Forms.Button
		Me.Cancel = New System.Windows.Forms.Button
		Me.rc1 = New System.Windows.Forms.TextBox
		Me.he = New System.Windows.Forms.TextBox
		Me.wi = New System.Windows.Forms.TextBox
		Me.yy = New System.Windows.Forms.TextBox
		Me.xx = New System.Windows.Forms.TextBox
		Me.hwnd1 = New System.Windows.Forms.TextBox
		Me.canale = New System.Windows.Forms.TextBox
		Me.Label15 = New System.Windows.Forms.Label
		Me.Label6 = New System.Windows.Forms.Label
		Me.Label5 = New System.Windows.Forms.Label
		Me.Label4 = New System.Windows.Forms.Label
		Me.Label3 = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me.SuspendLayout()
		Me.OK.BackColor = System.Drawing.SystemColors.Control
		Me.OK.Cursor = System.Windows.Forms.Cursors.Default
		Me.OK.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.OK.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OK.Location = New System.Drawing.Point(56, 216)
		Me.OK.Name = "OK"
		Me.OK.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OK.Size = New System.Drawing.Size(65, 41)
		Me.OK.TabIndex = 15
		Me.OK.Text = "OK"
		Me.OK.UseVisualStyleBackColor = False
		Me.Cancel.BackColor = System.Drawing.SystemColors.Control
		Me.Cancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.Cancel.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Cancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Cancel.Location = New System.Drawing.Point(320, 216)
		Me.Cancel.Name = "Cancel"
		Me.Cancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Cancel.Size = New System.Drawing.Size(65, 41)
		Me.Cancel.TabIndex = 14
		Me.Cancel.Text = "Cancel"
		Me.Cancel.UseVisualStyleBackColor = False
		Me.rc1.AcceptsReturn = True
		Me.rc1.BackColor = System.Drawing.SystemColors.Window
		Me.rc1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.rc1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.rc1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.rc1.Location = New System.Drawing.Point(104, 176)
		Me.rc1.MaxLength = 0
		Me.rc1.Name = "rc1"
		Me.rc1.ReadOnly = True
		Me.rc1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.rc1.Size = New System.Drawing.Size(233, 20)
		Me.rc1.TabIndex = 13
		Me.rc1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.he.AcceptsReturn = True
		Me.he.BackColor = System.Drawing.SystemColors.Window
		Me.he.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.he.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.he.ForeColor = System.Drawing.SystemColors.WindowText
		Me.he.Location = New System.Drawing.Point(392, 80)
		Me.he.MaxLength = 0
		Me.he.Name = "he"
		Me.he.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.he.Size = New System.Drawing.Size(41, 20)
		Me.he.TabIndex = 11
		Me.he.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.wi.AcceptsReturn = True
		Me.wi.BackColor = System.Drawing.SystemColors.Window
		Me.wi.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.wi.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.wi.ForeColor = System.Drawing.SystemColors.WindowText
		Me.wi.Location = New System.Drawing.Point(256, 80)
		Me.wi.MaxLength = 0
		Me.wi.Name = "wi"
		Me.wi.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.wi.Size = New System.Drawing.Size(41, 20)
		Me.wi.TabIndex = 9
		Me.wi.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.yy.AcceptsReturn = True
		Me.yy.BackColor = System.Drawing.SystemColors.Window
		Me.yy.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.yy.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.yy.ForeColor = System.Drawing.SystemColors.WindowText
		Me.yy.Location = New System.Drawing.Point(80, 104)
		Me.yy.MaxLength = 0
		Me.yy.Name = "yy"
		Me.yy.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.yy.Size = New System.Drawing.Size(41, 20)
		Me.yy.TabIndex = 7
		Me.yy.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.xx.AcceptsReturn = True
		Me.xx.BackColor = System.Drawing.SystemColors.Window
		Me.xx.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.xx.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.xx.ForeColor = System.Drawing.SystemColors.WindowText
		Me.xx.Location = New System.Drawing.Point(80, 64)
		Me.xx.MaxLength = 0
		Me.xx.Name = "xx"
		Me.xx.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.xx.Size = New System.Drawing.Size(41, 20)
		Me.xx.TabIndex = 5
		Me.xx.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.hwnd1.AcceptsReturn = True
		Me.hwnd1.BackColor = System.Drawing.SystemColors.Window
		Me.hwnd1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.hwnd1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.hwnd1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.hwnd1.Location = New System.Drawing.Point(379, 24)
		Me.hwnd1.MaxLength = 0
		Me.hwnd1.Name = "hwnd1"
		Me.hwnd1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.hwnd1.Size = New System.Drawing.Size(65, 20)
		Me.hwnd1.TabIndex = 3
		Me.hwnd1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.canale.AcceptsReturn = True
		Me.canale.BackColor = System.Drawing.SystemColors.Window
		Me.canale.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.canale.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.canale.ForeColor = System.Drawing.SystemColors.WindowText
		Me.canale.Location = New System.Drawing.Point(176, 24)
		Me.canale.MaxLength = 0
		Me.canale.Name = "canale"
		Me.canale.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.canale.Size = New System.Drawing.Size(65, 20)
		Me.canale.TabIndex = 1
		Me.canale.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.Label15.BackColor = System.Drawing.SystemColors.Control
		Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label15.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label15.Location = New System.Drawing.Point(208, 144)
		Me.Label15.Name = "Label15"
		Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label15.Size = New System.Drawing.Size(49, 17)
		Me.Label15.TabIndex = 12
		Me.Label15.Text = "Reply"
		Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.Label6.BackColor = System.Drawing.SystemColors.Control
		Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label6.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label6.Location = New System.Drawing.Point(336, 80)
		Me.Label6.Name = "Label6"
		Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label6.Size = New System.Drawing.Size(38, 17)
		Me.Label6.TabIndex = 10
		Me.Label6.Text = "Height"
		Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.Label5.BackColor = System.Drawing.SystemColors.Control
		Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label5.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label5.Location = New System.Drawing.Point(200, 80)
		Me.Label5.Name = "Label5"
		Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label5.Size = New System.Drawing.Size(41, 17)
		Me.Label5.TabIndex = 8
		Me.Label5.Text = "Width"
		Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.Label4.BackColor = System.Drawing.SystemColors.Control
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label4.Location = New System.Drawing.Point(8, 104)
		Me.Label4.Name = "Label4"
		Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label4.Size = New System.Drawing.Size(66, 17)
		Me.Label4.TabIndex = 6
		Me.Label4.Text = "Y position"
		Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(8, 64)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(66, 17)
		Me.Label3.TabIndex = 4
		Me.Label3.Text = "X position"
		Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(282, 24)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(91, 17)
		Me.Label2.TabIndex = 2
		Me.Label2.Text = "Window Handle"
		Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(11, 24)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(186, 17)
		Me.Label1.TabIndex = 0
		Me.Label1.Text = "Channel ( COMx / USBxx )"
		Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(458, 276)
		Me.Controls.Add(OK)
		Me.Controls.Add(Cancel)
		Me.Controls.Add(rc1)
		Me.Controls.Add(he)
		Me.Controls.Add(wi)
		Me.Controls.Add(yy)
		Me.Controls.Add(xx)
		Me.Controls.Add(hwnd1)
		Me.Controls.Add(canale)
		Me.Controls.Add(Label15)
		Me.Controls.Add(Label6)
		Me.Controls.Add(Label5)
		Me.Controls.Add(Label4)
		Me.Controls.Add(Label3)
		Me.Controls.Add(Label2)
		Me.Controls.Add(Label1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Location = New System.Drawing.Point(76, 101)
		Me.Name = "M_Progress"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "DrvProgessBar"
		Me.ResumeLayout(False)
		Me.PerformLayout()
	End Sub
#End Region 
End Class
