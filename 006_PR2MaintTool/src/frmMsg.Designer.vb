Option Strict Off
Option Explicit On
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmMsg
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
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents txtInput As System.Windows.Forms.TextBox
	Public WithEvents cmdYes As System.Windows.Forms.Button
	Public WithEvents cmdNo As System.Windows.Forms.Button
	Public WithEvents cmdOK As System.Windows.Forms.Button
	Public WithEvents picLogo As System.Windows.Forms.PictureBox
	Public WithEvents lblMsg As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	Public WithEvents picLayer As System.Windows.Forms.Panel
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmMsg))
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.picLayer = New System.Windows.Forms.Panel
		Me.cmdCancel = New System.Windows.Forms.Button
		Me.txtInput = New System.Windows.Forms.TextBox
		Me.cmdYes = New System.Windows.Forms.Button
		Me.cmdNo = New System.Windows.Forms.Button
		Me.cmdOK = New System.Windows.Forms.Button
		Me.picLogo = New System.Windows.Forms.PictureBox
		Me.lblMsg = New System.Windows.Forms.Label
		Me.picLayer.SuspendLayout()
		Me.SuspendLayout()
		Me.ToolTip1.Active = True
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.ClientSize = New System.Drawing.Size(473, 185)
		Me.Location = New System.Drawing.Point(3, 29)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ControlBox = True
		Me.Enabled = True
		Me.KeyPreview = False
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.HelpButton = False
		Me.WindowState = System.Windows.Forms.FormWindowState.Normal
		Me.Name = "frmMsg"
		Me.picLayer.BackColor = System.Drawing.SystemColors.Window
		Me.picLayer.ForeColor = System.Drawing.SystemColors.WindowText
		Me.picLayer.Size = New System.Drawing.Size(441, 153)
		Me.picLayer.Location = New System.Drawing.Point(16, 16)
		Me.picLayer.TabIndex = 0
		Me.picLayer.TabStop = False
		Me.picLayer.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.picLayer.Dock = System.Windows.Forms.DockStyle.None
		Me.picLayer.CausesValidation = True
		Me.picLayer.Enabled = True
		Me.picLayer.Cursor = System.Windows.Forms.Cursors.Default
		Me.picLayer.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.picLayer.Visible = True
		Me.picLayer.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.picLayer.Name = "picLayer"
		Me.cmdCancel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.cmdCancel.Text = "Cancel"
		Me.cmdCancel.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdCancel.Size = New System.Drawing.Size(89, 25)
		Me.cmdCancel.Location = New System.Drawing.Point(8, 120)
		Me.cmdCancel.TabIndex = 7
		Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCancel.CausesValidation = True
		Me.cmdCancel.Enabled = True
		Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCancel.TabStop = True
		Me.cmdCancel.Name = "cmdCancel"
		Me.txtInput.AutoSize = False
		Me.txtInput.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtInput.Size = New System.Drawing.Size(305, 27)
		Me.txtInput.Location = New System.Drawing.Point(16, 56)
		Me.txtInput.MaxLength = 30
		Me.txtInput.TabIndex = 6
		Me.txtInput.Visible = False
		Me.txtInput.AcceptsReturn = True
		Me.txtInput.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
		Me.txtInput.BackColor = System.Drawing.SystemColors.Window
		Me.txtInput.CausesValidation = True
		Me.txtInput.Enabled = True
		Me.txtInput.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtInput.HideSelection = True
		Me.txtInput.ReadOnly = False
		Me.txtInput.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtInput.MultiLine = False
		Me.txtInput.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtInput.ScrollBars = System.Windows.Forms.ScrollBars.None
		Me.txtInput.TabStop = True
		Me.txtInput.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.txtInput.Name = "txtInput"
		Me.cmdYes.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.cmdYes.Text = "Yes"
		Me.cmdYes.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdYes.Size = New System.Drawing.Size(89, 25)
		Me.cmdYes.Location = New System.Drawing.Point(240, 120)
		Me.cmdYes.TabIndex = 2
		Me.cmdYes.BackColor = System.Drawing.SystemColors.Control
		Me.cmdYes.CausesValidation = True
		Me.cmdYes.Enabled = True
		Me.cmdYes.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdYes.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdYes.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdYes.TabStop = True
		Me.cmdYes.Name = "cmdYes"
		Me.cmdNo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.cmdNo.Text = "No"
		Me.cmdNo.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdNo.Size = New System.Drawing.Size(89, 25)
		Me.cmdNo.Location = New System.Drawing.Point(352, 120)
		Me.cmdNo.TabIndex = 3
		Me.cmdNo.BackColor = System.Drawing.SystemColors.Control
		Me.cmdNo.CausesValidation = True
		Me.cmdNo.Enabled = True
		Me.cmdNo.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdNo.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdNo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdNo.TabStop = True
		Me.cmdNo.Name = "cmdNo"
		Me.cmdOK.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.cmdOK.Text = "OK"
		Me.cmdOK.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdOK.Size = New System.Drawing.Size(89, 25)
		Me.cmdOK.Location = New System.Drawing.Point(112, 120)
		Me.cmdOK.TabIndex = 1
		Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
		Me.cmdOK.CausesValidation = True
		Me.cmdOK.Enabled = True
		Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdOK.TabStop = True
		Me.cmdOK.Name = "cmdOK"
		Me.picLogo.ForeColor = System.Drawing.SystemColors.WindowText
		Me.picLogo.Size = New System.Drawing.Size(84, 84)
		Me.picLogo.Location = New System.Drawing.Point(344, 8)
		Me.picLogo.TabIndex = 4
		Me.picLogo.TabStop = False
		Me.picLogo.Tag = "SCAN_TO_FILE"
		Me.picLogo.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.picLogo.Dock = System.Windows.Forms.DockStyle.None
		Me.picLogo.BackColor = System.Drawing.SystemColors.Control
		Me.picLogo.CausesValidation = True
		Me.picLogo.Enabled = True
		Me.picLogo.Cursor = System.Windows.Forms.Cursors.Default
		Me.picLogo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.picLogo.Visible = True
		Me.picLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
		Me.picLogo.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.picLogo.Name = "picLogo"
		Me.lblMsg.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblMsg.Size = New System.Drawing.Size(305, 89)
		Me.lblMsg.Location = New System.Drawing.Point(16, 16)
		Me.lblMsg.TabIndex = 5
		Me.lblMsg.TextAlign = System.Drawing.ContentAlignment.TopLeft
		Me.lblMsg.BackColor = System.Drawing.SystemColors.Control
		Me.lblMsg.Enabled = True
		Me.lblMsg.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblMsg.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblMsg.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblMsg.UseMnemonic = True
		Me.lblMsg.Visible = True
		Me.lblMsg.AutoSize = False
		Me.lblMsg.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.lblMsg.Name = "lblMsg"
		Me.Controls.Add(picLayer)
		Me.picLayer.Controls.Add(cmdCancel)
		Me.picLayer.Controls.Add(txtInput)
		Me.picLayer.Controls.Add(cmdYes)
		Me.picLayer.Controls.Add(cmdNo)
		Me.picLayer.Controls.Add(cmdOK)
		Me.picLayer.Controls.Add(picLogo)
		Me.picLayer.Controls.Add(lblMsg)
		Me.picLayer.ResumeLayout(False)
		Me.ResumeLayout(False)
		Me.PerformLayout()
	End Sub
#End Region 
End Class
