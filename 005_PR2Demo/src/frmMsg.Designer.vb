<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMsg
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
	Public WithEvents cmdYes As System.Windows.Forms.Button
	Public WithEvents cmdNo As System.Windows.Forms.Button
	Public WithEvents cmdOK As System.Windows.Forms.Button
        Public WithEvents picLogo As System.Windows.Forms.PictureBox
	Public WithEvents lblMsg As System.Windows.Forms.Label
	Public WithEvents picLayer As System.Windows.Forms.Panel
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.picLayer = New System.Windows.Forms.Panel
		Me.cmdYes = New System.Windows.Forms.Button
		Me.cmdNo = New System.Windows.Forms.Button
		Me.cmdOK = New System.Windows.Forms.Button
        Me.picLogo = New System.Windows.Forms.PictureBox
		Me.lblMsg = New System.Windows.Forms.Label
		Me.picLayer.SuspendLayout()
		CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		Me.picLayer.BackColor = System.Drawing.SystemColors.Window
		Me.picLayer.Controls.Add(cmdYes)
		Me.picLayer.Controls.Add(cmdNo)
		Me.picLayer.Controls.Add(cmdOK)
		Me.picLayer.Controls.Add(picLogo)
		Me.picLayer.Controls.Add(lblMsg)
		Me.picLayer.Cursor = System.Windows.Forms.Cursors.Default
		Me.picLayer.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.picLayer.ForeColor = System.Drawing.SystemColors.WindowText
		Me.picLayer.Location = New System.Drawing.Point(16, 16)
		Me.picLayer.Name = "picLayer"
		Me.picLayer.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.picLayer.Size = New System.Drawing.Size(442, 154)
		Me.picLayer.TabIndex = 0
		Me.cmdYes.BackColor = System.Drawing.SystemColors.Control
		Me.cmdYes.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdYes.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdYes.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdYes.Location = New System.Drawing.Point(240, 120)
		Me.cmdYes.Name = "cmdYes"
		Me.cmdYes.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdYes.Size = New System.Drawing.Size(89, 25)
		Me.cmdYes.TabIndex = 2
		Me.cmdYes.Text = "Yes"
		Me.cmdYes.UseVisualStyleBackColor = False
		Me.cmdNo.BackColor = System.Drawing.SystemColors.Control
		Me.cmdNo.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdNo.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdNo.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdNo.Location = New System.Drawing.Point(352, 120)
		Me.cmdNo.Name = "cmdNo"
		Me.cmdNo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdNo.Size = New System.Drawing.Size(89, 25)
		Me.cmdNo.TabIndex = 3
		Me.cmdNo.Text = "No"
		Me.cmdNo.UseVisualStyleBackColor = False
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
		Me.picLogo.BackColor = System.Drawing.SystemColors.Control
		Me.picLogo.Cursor = System.Windows.Forms.Cursors.Default
        Me.picLogo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picLogo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picLogo.Location = New System.Drawing.Point(352, 8)
        Me.picLogo.Name = "picLogo"
        Me.picLogo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picLogo.Size = New System.Drawing.Size(82, 82)
        Me.picLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picLogo.TabIndex = 4
        Me.picLogo.TabStop = False
        Me.picLogo.Tag = "SCAN_TO_FILE"
		Me.lblMsg.BackColor = System.Drawing.SystemColors.Control
		Me.lblMsg.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblMsg.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblMsg.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblMsg.Location = New System.Drawing.Point(16, 16)
		Me.lblMsg.Name = "lblMsg"
		Me.lblMsg.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblMsg.Size = New System.Drawing.Size(321, 89)
		Me.lblMsg.TabIndex = 5
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(474, 186)
		Me.Controls.Add(picLayer)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Location = New System.Drawing.Point(3, 29)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmMsg"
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
