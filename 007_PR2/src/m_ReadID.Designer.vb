<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class m_ReadID
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		Try
			If Disposing Then
				If Not components Is Nothing Then
					components.Dispose()
				End If
			End If
		Finally
			MyBase.Dispose(Disposing)
		End Try
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents canale As System.Windows.Forms.TextBox
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents txtFactoryID As System.Windows.Forms.TextBox
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents txtDeviceID As System.Windows.Forms.TextBox
	Public WithEvents Label15 As System.Windows.Forms.Label
	Public WithEvents rc1 As System.Windows.Forms.TextBox
	Public WithEvents OK As System.Windows.Forms.Button
	Public WithEvents Cancel As System.Windows.Forms.Button
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.canale = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtFactoryID = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtDeviceID = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.rc1 = New System.Windows.Forms.TextBox
        Me.OK = New System.Windows.Forms.Button
        Me.Cancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(24, 39)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(174, 17)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Channel ( COMx / USBxx )"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'canale
        '
        Me.canale.AcceptsReturn = True
        Me.canale.BackColor = System.Drawing.SystemColors.Window
        Me.canale.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.canale.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.canale.ForeColor = System.Drawing.SystemColors.WindowText
        Me.canale.Location = New System.Drawing.Point(190, 36)
        Me.canale.MaxLength = 0
        Me.canale.Name = "canale"
        Me.canale.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.canale.Size = New System.Drawing.Size(65, 20)
        Me.canale.TabIndex = 8
        Me.canale.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(24, 98)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 13)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "FactoryID"
        '
        'txtFactoryID
        '
        Me.txtFactoryID.Location = New System.Drawing.Point(89, 95)
        Me.txtFactoryID.MaxLength = 12
        Me.txtFactoryID.Name = "txtFactoryID"
        Me.txtFactoryID.Size = New System.Drawing.Size(119, 20)
        Me.txtFactoryID.TabIndex = 13
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(24, 131)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(52, 13)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "DeviceID"
        '
        'txtDeviceID
        '
        Me.txtDeviceID.Location = New System.Drawing.Point(89, 128)
        Me.txtDeviceID.MaxLength = 12
        Me.txtDeviceID.Name = "txtDeviceID"
        Me.txtDeviceID.Size = New System.Drawing.Size(119, 20)
        Me.txtDeviceID.TabIndex = 15
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(174, 170)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(43, 17)
        Me.Label15.TabIndex = 16
        Me.Label15.Text = "Reply"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'rc1
        '
        Me.rc1.AcceptsReturn = True
        Me.rc1.BackColor = System.Drawing.SystemColors.Window
        Me.rc1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.rc1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rc1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.rc1.Location = New System.Drawing.Point(89, 190)
        Me.rc1.MaxLength = 0
        Me.rc1.Name = "rc1"
        Me.rc1.ReadOnly = True
        Me.rc1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.rc1.Size = New System.Drawing.Size(211, 20)
        Me.rc1.TabIndex = 17
        Me.rc1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'OK
        '
        Me.OK.BackColor = System.Drawing.SystemColors.Control
        Me.OK.Cursor = System.Windows.Forms.Cursors.Default
        Me.OK.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OK.Location = New System.Drawing.Point(27, 236)
        Me.OK.Name = "OK"
        Me.OK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OK.Size = New System.Drawing.Size(65, 41)
        Me.OK.TabIndex = 18
        Me.OK.Text = "OK"
        Me.OK.UseVisualStyleBackColor = False
        '
        'Cancel
        '
        Me.Cancel.BackColor = System.Drawing.SystemColors.Control
        Me.Cancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.Cancel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Cancel.Location = New System.Drawing.Point(277, 236)
        Me.Cancel.Name = "Cancel"
        Me.Cancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Cancel.Size = New System.Drawing.Size(65, 41)
        Me.Cancel.TabIndex = 19
        Me.Cancel.Text = "Cancel"
        Me.Cancel.UseVisualStyleBackColor = False
        '
        'm_ReadID
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(380, 289)
        Me.Controls.Add(Me.Cancel)
        Me.Controls.Add(Me.OK)
        Me.Controls.Add(Me.rc1)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.txtDeviceID)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtFactoryID)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.canale)
        Me.Controls.Add(Me.Label1)
        Me.Name = "m_ReadID"
        Me.Text = "m_ReadID"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region 
End Class
