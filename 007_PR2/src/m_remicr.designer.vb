<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class m_remicr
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
	Public WithEvents llr As System.Windows.Forms.TextBox
	Public WithEvents rc1 As System.Windows.Forms.TextBox
	Public WithEvents llw As System.Windows.Forms.TextBox
	Public WithEvents buff As System.Windows.Forms.TextBox
	Public WithEvents canale As System.Windows.Forms.TextBox
	Public WithEvents OK As System.Windows.Forms.Button
	Public WithEvents Cancel As System.Windows.Forms.Button
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label15 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
Me.components = New System.ComponentModel.Container
Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
Me.llr = New System.Windows.Forms.TextBox
Me.rc1 = New System.Windows.Forms.TextBox
Me.llw = New System.Windows.Forms.TextBox
Me.buff = New System.Windows.Forms.TextBox
Me.canale = New System.Windows.Forms.TextBox
Me.OK = New System.Windows.Forms.Button
Me.Cancel = New System.Windows.Forms.Button
Me.Label4 = New System.Windows.Forms.Label
Me.Label15 = New System.Windows.Forms.Label
Me.Label3 = New System.Windows.Forms.Label
Me.Label2 = New System.Windows.Forms.Label
Me.Label1 = New System.Windows.Forms.Label
Me.SuspendLayout()
'
'llr
'
Me.llr.AcceptsReturn = True
Me.llr.BackColor = System.Drawing.SystemColors.Window
Me.llr.Cursor = System.Windows.Forms.Cursors.IBeam
Me.llr.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.llr.ForeColor = System.Drawing.SystemColors.WindowText
Me.llr.Location = New System.Drawing.Point(536, 152)
Me.llr.MaxLength = 0
Me.llr.Name = "llr"
Me.llr.ReadOnly = True
Me.llr.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.llr.Size = New System.Drawing.Size(65, 20)
Me.llr.TabIndex = 10
Me.llr.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
'
'rc1
'
Me.rc1.AcceptsReturn = True
Me.rc1.BackColor = System.Drawing.SystemColors.Window
Me.rc1.Cursor = System.Windows.Forms.Cursors.IBeam
Me.rc1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.rc1.ForeColor = System.Drawing.SystemColors.WindowText
Me.rc1.Location = New System.Drawing.Point(208, 288)
Me.rc1.MaxLength = 0
Me.rc1.Name = "rc1"
Me.rc1.ReadOnly = True
Me.rc1.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.rc1.Size = New System.Drawing.Size(241, 20)
Me.rc1.TabIndex = 9
Me.rc1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
'
'llw
'
Me.llw.AcceptsReturn = True
Me.llw.BackColor = System.Drawing.SystemColors.Window
Me.llw.Cursor = System.Windows.Forms.Cursors.IBeam
Me.llw.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.llw.ForeColor = System.Drawing.SystemColors.WindowText
Me.llw.Location = New System.Drawing.Point(233, 152)
Me.llw.MaxLength = 0
Me.llw.Name = "llw"
Me.llw.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.llw.Size = New System.Drawing.Size(65, 20)
Me.llw.TabIndex = 7
Me.llw.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
'
'buff
'
Me.buff.AcceptsReturn = True
Me.buff.BackColor = System.Drawing.SystemColors.Window
Me.buff.Cursor = System.Windows.Forms.Cursors.IBeam
Me.buff.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.buff.ForeColor = System.Drawing.SystemColors.WindowText
Me.buff.Location = New System.Drawing.Point(32, 104)
Me.buff.MaxLength = 0
Me.buff.Name = "buff"
Me.buff.ReadOnly = True
Me.buff.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.buff.Size = New System.Drawing.Size(609, 20)
Me.buff.TabIndex = 5
'
'canale
'
Me.canale.AcceptsReturn = True
Me.canale.BackColor = System.Drawing.SystemColors.Window
Me.canale.Cursor = System.Windows.Forms.Cursors.IBeam
Me.canale.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.canale.ForeColor = System.Drawing.SystemColors.WindowText
Me.canale.Location = New System.Drawing.Point(208, 21)
Me.canale.MaxLength = 0
Me.canale.Name = "canale"
Me.canale.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.canale.Size = New System.Drawing.Size(65, 20)
Me.canale.TabIndex = 3
Me.canale.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
'
'OK
'
Me.OK.BackColor = System.Drawing.SystemColors.Control
Me.OK.Cursor = System.Windows.Forms.Cursors.Default
Me.OK.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.OK.ForeColor = System.Drawing.SystemColors.ControlText
Me.OK.Location = New System.Drawing.Point(112, 352)
Me.OK.Name = "OK"
Me.OK.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.OK.Size = New System.Drawing.Size(65, 41)
Me.OK.TabIndex = 1
Me.OK.Text = "OK"
Me.OK.UseVisualStyleBackColor = False
'
'Cancel
'
Me.Cancel.BackColor = System.Drawing.SystemColors.Control
Me.Cancel.Cursor = System.Windows.Forms.Cursors.Default
Me.Cancel.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Cancel.ForeColor = System.Drawing.SystemColors.ControlText
Me.Cancel.Location = New System.Drawing.Point(488, 352)
Me.Cancel.Name = "Cancel"
Me.Cancel.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Cancel.Size = New System.Drawing.Size(65, 41)
Me.Cancel.TabIndex = 0
Me.Cancel.Text = "Cancel"
Me.Cancel.UseVisualStyleBackColor = False
'
'Label4
'
Me.Label4.BackColor = System.Drawing.SystemColors.Control
Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
Me.Label4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label4.Location = New System.Drawing.Point(338, 152)
Me.Label4.Name = "Label4"
Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label4.Size = New System.Drawing.Size(192, 17)
Me.Label4.TabIndex = 11
Me.Label4.Text = "Number of received characters"
Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
'
'Label15
'
Me.Label15.BackColor = System.Drawing.SystemColors.Control
Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
Me.Label15.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label15.Location = New System.Drawing.Point(312, 256)
Me.Label15.Name = "Label15"
Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label15.Size = New System.Drawing.Size(58, 17)
Me.Label15.TabIndex = 8
Me.Label15.Text = "Reply"
Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopCenter
'
'Label3
'
Me.Label3.BackColor = System.Drawing.SystemColors.Control
Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
Me.Label3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label3.Location = New System.Drawing.Point(32, 152)
Me.Label3.Name = "Label3"
Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label3.Size = New System.Drawing.Size(195, 17)
Me.Label3.TabIndex = 6
Me.Label3.Text = "Number of characters to be read"
Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
'
'Label2
'
Me.Label2.BackColor = System.Drawing.SystemColors.Control
Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
Me.Label2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label2.Location = New System.Drawing.Point(288, 64)
Me.Label2.Name = "Label2"
Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label2.Size = New System.Drawing.Size(129, 17)
Me.Label2.TabIndex = 4
Me.Label2.Text = "Received characters"
Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
'
'Label1
'
Me.Label1.BackColor = System.Drawing.SystemColors.Control
Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
Me.Label1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label1.Location = New System.Drawing.Point(32, 24)
Me.Label1.Name = "Label1"
Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label1.Size = New System.Drawing.Size(203, 17)
Me.Label1.TabIndex = 2
Me.Label1.Text = "Channel ( COMx / USBxx )"
Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
'
'm_remicr
'
Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
Me.BackColor = System.Drawing.SystemColors.Control
Me.ClientSize = New System.Drawing.Size(690, 422)
Me.Controls.Add(Me.llr)
Me.Controls.Add(Me.rc1)
Me.Controls.Add(Me.llw)
Me.Controls.Add(Me.buff)
Me.Controls.Add(Me.canale)
Me.Controls.Add(Me.OK)
Me.Controls.Add(Me.Cancel)
Me.Controls.Add(Me.Label4)
Me.Controls.Add(Me.Label15)
Me.Controls.Add(Me.Label3)
Me.Controls.Add(Me.Label2)
Me.Controls.Add(Me.Label1)
Me.Cursor = System.Windows.Forms.Cursors.Default
Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Location = New System.Drawing.Point(76, 101)
Me.Name = "m_remicr"
Me.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
Me.Text = "MicrRead"
Me.ResumeLayout(False)
Me.PerformLayout()

	End Sub
#End Region 
End Class
