<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class m_setwr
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
	Public WithEvents end1 As System.Windows.Forms.TextBox
	Public WithEvents fon As System.Windows.Forms.TextBox
	Public WithEvents sta As System.Windows.Forms.TextBox
	Public WithEvents rc1 As System.Windows.Forms.TextBox
	Public WithEvents re As System.Windows.Forms.TextBox
	Public WithEvents canale As System.Windows.Forms.TextBox
	Public WithEvents Cancel As System.Windows.Forms.Button
	Public WithEvents OK As System.Windows.Forms.Button
	Public WithEvents Label7 As System.Windows.Forms.Label
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label15 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.end1 = New System.Windows.Forms.TextBox
		Me.fon = New System.Windows.Forms.TextBox
		Me.sta = New System.Windows.Forms.TextBox
		Me.rc1 = New System.Windows.Forms.TextBox
		Me.re = New System.Windows.Forms.TextBox
		Me.canale = New System.Windows.Forms.TextBox
		Me.Cancel = New System.Windows.Forms.Button
		Me.OK = New System.Windows.Forms.Button
		Me.Label7 = New System.Windows.Forms.Label
		Me.Label5 = New System.Windows.Forms.Label
		Me.Label3 = New System.Windows.Forms.Label
		Me.Label15 = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me.Label4 = New System.Windows.Forms.Label
		Me.SuspendLayout()
		Me.end1.AcceptsReturn = True
		Me.end1.BackColor = System.Drawing.SystemColors.Window
		Me.end1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.end1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.end1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.end1.Location = New System.Drawing.Point(208, 215)
		Me.end1.MaxLength = 0
		Me.end1.Name = "end1"
		Me.end1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.end1.Size = New System.Drawing.Size(33, 20)
		Me.end1.TabIndex = 13
		Me.end1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.fon.AcceptsReturn = True
		Me.fon.BackColor = System.Drawing.SystemColors.Window
		Me.fon.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.fon.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fon.ForeColor = System.Drawing.SystemColors.WindowText
		Me.fon.Location = New System.Drawing.Point(464, 105)
		Me.fon.MaxLength = 0
		Me.fon.Name = "fon"
		Me.fon.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fon.Size = New System.Drawing.Size(33, 20)
		Me.fon.TabIndex = 11
		Me.fon.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.sta.AcceptsReturn = True
		Me.sta.BackColor = System.Drawing.SystemColors.Window
		Me.sta.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.sta.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.sta.ForeColor = System.Drawing.SystemColors.WindowText
		Me.sta.Location = New System.Drawing.Point(464, 159)
		Me.sta.MaxLength = 0
		Me.sta.Name = "sta"
		Me.sta.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.sta.Size = New System.Drawing.Size(33, 20)
		Me.sta.TabIndex = 9
		Me.sta.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.rc1.AcceptsReturn = True
		Me.rc1.BackColor = System.Drawing.SystemColors.Window
		Me.rc1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.rc1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.rc1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.rc1.Location = New System.Drawing.Point(138, 316)
		Me.rc1.MaxLength = 0
		Me.rc1.Name = "rc1"
		Me.rc1.ReadOnly = True
		Me.rc1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.rc1.Size = New System.Drawing.Size(248, 20)
		Me.rc1.TabIndex = 6
		Me.rc1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.re.AcceptsReturn = True
		Me.re.BackColor = System.Drawing.SystemColors.Window
		Me.re.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.re.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.re.ForeColor = System.Drawing.SystemColors.WindowText
		Me.re.Location = New System.Drawing.Point(272, 162)
		Me.re.MaxLength = 0
		Me.re.Name = "re"
		Me.re.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.re.Size = New System.Drawing.Size(33, 20)
		Me.re.TabIndex = 5
		Me.re.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.canale.AcceptsReturn = True
		Me.canale.BackColor = System.Drawing.SystemColors.Window
		Me.canale.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.canale.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.canale.ForeColor = System.Drawing.SystemColors.WindowText
		Me.canale.Location = New System.Drawing.Point(176, 21)
		Me.canale.MaxLength = 0
		Me.canale.Name = "canale"
		Me.canale.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.canale.Size = New System.Drawing.Size(65, 20)
		Me.canale.TabIndex = 3
		Me.canale.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.Cancel.BackColor = System.Drawing.SystemColors.Control
		Me.Cancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.Cancel.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Cancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Cancel.Location = New System.Drawing.Point(384, 376)
		Me.Cancel.Name = "Cancel"
		Me.Cancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Cancel.Size = New System.Drawing.Size(65, 41)
		Me.Cancel.TabIndex = 1
		Me.Cancel.Text = "Cancel"
		Me.Cancel.UseVisualStyleBackColor = False
		Me.OK.BackColor = System.Drawing.SystemColors.Control
		Me.OK.Cursor = System.Windows.Forms.Cursors.Default
		Me.OK.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.OK.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OK.Location = New System.Drawing.Point(80, 376)
		Me.OK.Name = "OK"
		Me.OK.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OK.Size = New System.Drawing.Size(65, 41)
		Me.OK.TabIndex = 0
		Me.OK.Text = "OK"
		Me.OK.UseVisualStyleBackColor = False
		Me.Label7.BackColor = System.Drawing.SystemColors.Control
		Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label7.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label7.Location = New System.Drawing.Point(24, 215)
		Me.Label7.Name = "Label7"
		Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label7.Size = New System.Drawing.Size(162, 17)
		Me.Label7.TabIndex = 12
		Me.Label7.Text = "Barline ( 0=Disable  1=Enable )"
		Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.Label5.BackColor = System.Drawing.SystemColors.Control
		Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label5.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label5.Location = New System.Drawing.Point(24, 88)
		Me.Label5.Name = "Label5"
		Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label5.Size = New System.Drawing.Size(641, 20)
		Me.Label5.TabIndex = 10
		Me.Label5.Text = "Type ( 0=Default  1=UPC-A  2=UPC-E  3=EAN-8  4=EAN-13  5=CODE39  6=CODABAR"
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(316, 162)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(133, 17)
		Me.Label3.TabIndex = 8
		Me.Label3.Text = "Width in decims ( 10 - 34 )"
		Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.Label15.BackColor = System.Drawing.SystemColors.Control
		Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label15.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label15.Location = New System.Drawing.Point(243, 286)
		Me.Label15.Name = "Label15"
		Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label15.Size = New System.Drawing.Size(40, 17)
		Me.Label15.TabIndex = 7
		Me.Label15.Text = "Reply"
		Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(24, 162)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(242, 17)
		Me.Label2.TabIndex = 4
		Me.Label2.Text = "Height in steps ( 0=Default  01-99=valid range )"
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(24, 24)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(177, 17)
		Me.Label1.TabIndex = 2
		Me.Label1.Text = "Channel ( COMx / USBxx )"
		Me.Label4.BackColor = System.Drawing.SystemColors.Control
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label4.Location = New System.Drawing.Point(34, 108)
		Me.Label4.Name = "Label4"
		Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label4.Size = New System.Drawing.Size(290, 20)
		Me.Label4.TabIndex = 14
		Me.Label4.Text = "7=2/5 INTERLEAVED  8=2/5 INDUSTRIAL 9=CODE 128 )"
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(550, 442)
		Me.Controls.Add(Me.Label4)
		Me.Controls.Add(Me.end1)
		Me.Controls.Add(Me.fon)
		Me.Controls.Add(Me.sta)
		Me.Controls.Add(Me.rc1)
		Me.Controls.Add(Me.re)
		Me.Controls.Add(Me.canale)
		Me.Controls.Add(Me.Cancel)
		Me.Controls.Add(Me.OK)
		Me.Controls.Add(Me.Label7)
		Me.Controls.Add(Me.Label5)
		Me.Controls.Add(Me.Label3)
		Me.Controls.Add(Me.Label15)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.Label1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Location = New System.Drawing.Point(79, 108)
		Me.Name = "m_setwr"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "BarSetWr"
		Me.ResumeLayout(False)
		Me.PerformLayout()
	End Sub
	Public WithEvents Label4 As System.Windows.Forms.Label

#End Region 
End Class
