<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class m_SetupDoubleFeed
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
    Public WithEvents Label15 As System.Windows.Forms.Label
    Public WithEvents rc1 As System.Windows.Forms.TextBox
    Public WithEvents OK As System.Windows.Forms.Button
    Public WithEvents Cancel As System.Windows.Forms.Button
    Public WithEvents TextEnable As System.Windows.Forms.TextBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents TextMode As System.Windows.Forms.TextBox
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents TextThreshold As System.Windows.Forms.TextBox
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents TextPaperThickness As System.Windows.Forms.TextBox
    'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.canale = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.rc1 = New System.Windows.Forms.TextBox
        Me.OK = New System.Windows.Forms.Button
        Me.Cancel = New System.Windows.Forms.Button
        Me.TextEnable = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.TextMode = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.TextThreshold = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.TextPaperThickness = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(26, 43)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(194, 17)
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
        Me.canale.Location = New System.Drawing.Point(212, 40)
        Me.canale.MaxLength = 0
        Me.canale.Name = "canale"
        Me.canale.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.canale.Size = New System.Drawing.Size(57, 20)
        Me.canale.TabIndex = 6
        Me.canale.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(209, 187)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(43, 17)
        Me.Label15.TabIndex = 7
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
        Me.rc1.Location = New System.Drawing.Point(126, 207)
        Me.rc1.MaxLength = 0
        Me.rc1.Name = "rc1"
        Me.rc1.ReadOnly = True
        Me.rc1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.rc1.Size = New System.Drawing.Size(233, 20)
        Me.rc1.TabIndex = 8
        Me.rc1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'OK
        '
        Me.OK.BackColor = System.Drawing.SystemColors.Control
        Me.OK.Cursor = System.Windows.Forms.Cursors.Default
        Me.OK.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OK.Location = New System.Drawing.Point(77, 253)
        Me.OK.Name = "OK"
        Me.OK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OK.Size = New System.Drawing.Size(65, 41)
        Me.OK.TabIndex = 9
        Me.OK.Text = "OK"
        Me.OK.UseVisualStyleBackColor = False
        '
        'Cancel
        '
        Me.Cancel.BackColor = System.Drawing.SystemColors.Control
        Me.Cancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.Cancel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Cancel.Location = New System.Drawing.Point(334, 253)
        Me.Cancel.Name = "Cancel"
        Me.Cancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Cancel.Size = New System.Drawing.Size(65, 41)
        Me.Cancel.TabIndex = 10
        Me.Cancel.Text = "Cancel"
        Me.Cancel.UseVisualStyleBackColor = False
        '
        'TextEnable
        '
        Me.TextEnable.AcceptsReturn = True
        Me.TextEnable.BackColor = System.Drawing.SystemColors.Window
        Me.TextEnable.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextEnable.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextEnable.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextEnable.Location = New System.Drawing.Point(139, 90)
        Me.TextEnable.MaxLength = 0
        Me.TextEnable.Name = "TextEnable"
        Me.TextEnable.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextEnable.Size = New System.Drawing.Size(39, 20)
        Me.TextEnable.TabIndex = 11
        Me.TextEnable.Text = "1"
        Me.TextEnable.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(29, 93)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(104, 17)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Enable/Disable (1/0)"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(199, 93)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(181, 17)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "Mode ( 0=automatic 1=host driver)"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'TextMode
        '
        Me.TextMode.AcceptsReturn = True
        Me.TextMode.BackColor = System.Drawing.SystemColors.Window
        Me.TextMode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextMode.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextMode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextMode.Location = New System.Drawing.Point(386, 90)
        Me.TextMode.MaxLength = 0
        Me.TextMode.Name = "TextMode"
        Me.TextMode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextMode.Size = New System.Drawing.Size(39, 20)
        Me.TextMode.TabIndex = 14
        Me.TextMode.Text = "0"
        Me.TextMode.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(58, 133)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(62, 17)
        Me.Label4.TabIndex = 15
        Me.Label4.Text = "Threshold"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'TextThreshold
        '
        Me.TextThreshold.AcceptsReturn = True
        Me.TextThreshold.BackColor = System.Drawing.SystemColors.Window
        Me.TextThreshold.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextThreshold.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextThreshold.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextThreshold.Location = New System.Drawing.Point(126, 130)
        Me.TextThreshold.MaxLength = 0
        Me.TextThreshold.Name = "TextThreshold"
        Me.TextThreshold.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextThreshold.Size = New System.Drawing.Size(39, 20)
        Me.TextThreshold.TabIndex = 16
        Me.TextThreshold.Text = "0"
        Me.TextThreshold.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(211, 133)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(87, 17)
        Me.Label5.TabIndex = 17
        Me.Label5.Text = "Paper Thickness"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'TextPaperThickness
        '
        Me.TextPaperThickness.AcceptsReturn = True
        Me.TextPaperThickness.BackColor = System.Drawing.SystemColors.Window
        Me.TextPaperThickness.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextPaperThickness.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextPaperThickness.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextPaperThickness.Location = New System.Drawing.Point(306, 130)
        Me.TextPaperThickness.MaxLength = 0
        Me.TextPaperThickness.Name = "TextPaperThickness"
        Me.TextPaperThickness.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextPaperThickness.Size = New System.Drawing.Size(39, 20)
        Me.TextPaperThickness.TabIndex = 18
        Me.TextPaperThickness.Text = "0"
        Me.TextPaperThickness.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'm_SetupDoubleFeed
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(491, 307)
        Me.Controls.Add(Me.TextPaperThickness)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TextThreshold)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TextMode)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TextEnable)
        Me.Controls.Add(Me.Cancel)
        Me.Controls.Add(Me.OK)
        Me.Controls.Add(Me.rc1)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.canale)
        Me.Controls.Add(Me.Label1)
        Me.Name = "m_SetupDoubleFeed"
        Me.Text = "PrtSetupDoubleFeed"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region 
End Class
