<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRFIDStr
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
	Public WithEvents txtlRFIDStr As System.Windows.Forms.TextBox
	Public WithEvents picLogo As System.Windows.Forms.PictureBox
	Public WithEvents cmdOK As System.Windows.Forms.Button
	Public WithEvents picLayer As System.Windows.Forms.Panel
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.picLayer = New System.Windows.Forms.Panel
        Me.txtlRFIDStr = New System.Windows.Forms.TextBox
        Me.picLogo = New System.Windows.Forms.PictureBox
        Me.cmdOK = New System.Windows.Forms.Button
        Me.picLayer.SuspendLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picLayer
        '
        Me.picLayer.BackColor = System.Drawing.SystemColors.Window
        Me.picLayer.Controls.Add(Me.txtlRFIDStr)
        Me.picLayer.Controls.Add(Me.picLogo)
        Me.picLayer.Controls.Add(Me.cmdOK)
        Me.picLayer.Cursor = System.Windows.Forms.Cursors.Default
        Me.picLayer.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picLayer.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picLayer.Location = New System.Drawing.Point(16, 16)
        Me.picLayer.Name = "picLayer"
        Me.picLayer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picLayer.Size = New System.Drawing.Size(441, 153)
        Me.picLayer.TabIndex = 0
        '
        'txtlRFIDStr
        '
        Me.txtlRFIDStr.AcceptsReturn = True
        Me.txtlRFIDStr.BackColor = System.Drawing.SystemColors.Window
        Me.txtlRFIDStr.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtlRFIDStr.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtlRFIDStr.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtlRFIDStr.Location = New System.Drawing.Point(16, 16)
        Me.txtlRFIDStr.MaxLength = 102
        Me.txtlRFIDStr.Multiline = True
        Me.txtlRFIDStr.Name = "txtlRFIDStr"
        Me.txtlRFIDStr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtlRFIDStr.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtlRFIDStr.Size = New System.Drawing.Size(321, 89)
        Me.txtlRFIDStr.TabIndex = 3
        Me.txtlRFIDStr.WordWrap = False
        '
        'picLogo
        '
        Me.picLogo.BackColor = System.Drawing.SystemColors.Control
        Me.picLogo.Cursor = System.Windows.Forms.Cursors.Default
        Me.picLogo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picLogo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picLogo.Location = New System.Drawing.Point(352, 8)
        Me.picLogo.Name = "picLogo"
        Me.picLogo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picLogo.Size = New System.Drawing.Size(82, 84)
        Me.picLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picLogo.TabIndex = 2
        Me.picLogo.TabStop = False
        Me.picLogo.Tag = "SCAN_TO_FILE"
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(112, 120)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(89, 25)
        Me.cmdOK.TabIndex = 1
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'frmRFIDStr
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(473, 185)
        Me.Controls.Add(Me.picLayer)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(3, 29)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRFIDStr"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.picLayer.ResumeLayout(False)
        Me.picLayer.PerformLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
