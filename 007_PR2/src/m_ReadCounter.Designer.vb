<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class m_ReadCounter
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
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.canale = New System.Windows.Forms.TextBox()
        Me.txtCounterValue = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtReserved = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.OK = New System.Windows.Forms.Button()
        Me.rc1 = New System.Windows.Forms.TextBox()
        Me.Cancel = New System.Windows.Forms.Button()
        Me.cmbCounter = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(25, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(174, 17)
        Me.Label1.TabIndex = 5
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
        Me.canale.Location = New System.Drawing.Point(191, 27)
        Me.canale.MaxLength = 0
        Me.canale.Name = "canale"
        Me.canale.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.canale.Size = New System.Drawing.Size(65, 20)
        Me.canale.TabIndex = 6
        Me.canale.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtCounterValue
        '
        Me.txtCounterValue.AcceptsReturn = True
        Me.txtCounterValue.BackColor = System.Drawing.SystemColors.Window
        Me.txtCounterValue.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCounterValue.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCounterValue.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCounterValue.Location = New System.Drawing.Point(105, 156)
        Me.txtCounterValue.MaxLength = 0
        Me.txtCounterValue.Name = "txtCounterValue"
        Me.txtCounterValue.ReadOnly = True
        Me.txtCounterValue.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCounterValue.Size = New System.Drawing.Size(116, 20)
        Me.txtCounterValue.TabIndex = 9
        Me.txtCounterValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(25, 163)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(74, 13)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Counter Value"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(267, 163)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(48, 13)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "reserved"
        '
        'txtReserved
        '
        Me.txtReserved.AcceptsReturn = True
        Me.txtReserved.BackColor = System.Drawing.SystemColors.Window
        Me.txtReserved.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtReserved.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReserved.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtReserved.Location = New System.Drawing.Point(321, 156)
        Me.txtReserved.MaxLength = 0
        Me.txtReserved.Name = "txtReserved"
        Me.txtReserved.ReadOnly = True
        Me.txtReserved.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtReserved.Size = New System.Drawing.Size(66, 20)
        Me.txtReserved.TabIndex = 12
        Me.txtReserved.Text = "0"
        Me.txtReserved.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(213, 219)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(43, 17)
        Me.Label15.TabIndex = 13
        Me.Label15.Text = "Reply"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'OK
        '
        Me.OK.BackColor = System.Drawing.SystemColors.Control
        Me.OK.Cursor = System.Windows.Forms.Cursors.Default
        Me.OK.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OK.Location = New System.Drawing.Point(46, 292)
        Me.OK.Name = "OK"
        Me.OK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OK.Size = New System.Drawing.Size(65, 41)
        Me.OK.TabIndex = 14
        Me.OK.Text = "OK"
        Me.OK.UseVisualStyleBackColor = False
        '
        'rc1
        '
        Me.rc1.AcceptsReturn = True
        Me.rc1.BackColor = System.Drawing.SystemColors.Window
        Me.rc1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.rc1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rc1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.rc1.Location = New System.Drawing.Point(126, 253)
        Me.rc1.MaxLength = 0
        Me.rc1.Name = "rc1"
        Me.rc1.ReadOnly = True
        Me.rc1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.rc1.Size = New System.Drawing.Size(233, 20)
        Me.rc1.TabIndex = 15
        Me.rc1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Cancel
        '
        Me.Cancel.BackColor = System.Drawing.SystemColors.Control
        Me.Cancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.Cancel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Cancel.Location = New System.Drawing.Point(367, 292)
        Me.Cancel.Name = "Cancel"
        Me.Cancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Cancel.Size = New System.Drawing.Size(65, 41)
        Me.Cancel.TabIndex = 16
        Me.Cancel.Text = "Cancel"
        Me.Cancel.UseVisualStyleBackColor = False
        '
        'cmbCounter
        '
        Me.cmbCounter.FormattingEnabled = True
        Me.cmbCounter.Items.AddRange(New Object() {"PRINTED_CHARS_FULL", "PRINTED_CHARS_PARTIAL", "LINE_FEEDS", "DOC_INSERTIONS", "COVER_OPENINGS", "PAPER_JAMS", "FRONT_SCANS", "REAR_SCANS", "POWER_ON_HOURS", "STANDBY_HOURS", "POWER_ON_CYCLES", "HMICR_READINGS_CMC7", "HMICR_READINGS_E13B", "HMAGNETIC_OPS", "VMAGNETIC_OPS" & Global.Microsoft.VisualBasic.ChrW(9)})
        Me.cmbCounter.Location = New System.Drawing.Point(191, 67)
        Me.cmbCounter.Name = "cmbCounter"
        Me.cmbCounter.Size = New System.Drawing.Size(171, 21)
        Me.cmbCounter.TabIndex = 17
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(98, 70)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(73, 13)
        Me.Label4.TabIndex = 18
        Me.Label4.Text = "Counter Index"
        '
        'm_ReadCounter
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(496, 345)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmbCounter)
        Me.Controls.Add(Me.Cancel)
        Me.Controls.Add(Me.rc1)
        Me.Controls.Add(Me.OK)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.txtReserved)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtCounterValue)
        Me.Controls.Add(Me.canale)
        Me.Controls.Add(Me.Label1)
        Me.Name = "m_ReadCounter"
        Me.Text = "MntReadCounter"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents canale As System.Windows.Forms.TextBox
    Public WithEvents txtCounterValue As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents txtReserved As System.Windows.Forms.TextBox
    Public WithEvents Label15 As System.Windows.Forms.Label
    Public WithEvents OK As System.Windows.Forms.Button
    Public WithEvents rc1 As System.Windows.Forms.TextBox
    Public WithEvents Cancel As System.Windows.Forms.Button
    Friend WithEvents cmbCounter As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
#End Region 
End Class
