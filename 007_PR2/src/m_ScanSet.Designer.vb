<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class m_ScanSet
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
	Public WithEvents _TypeRear_1 As System.Windows.Forms.RadioButton
	Public WithEvents _TypeRear_2 As System.Windows.Forms.RadioButton
	Public WithEvents Frame4 As System.Windows.Forms.GroupBox
	Public WithEvents Txt_Scanner_Res As System.Windows.Forms.TextBox
	Public WithEvents _Option3_3 As System.Windows.Forms.RadioButton
	Public WithEvents _Option3_2 As System.Windows.Forms.RadioButton
	Public WithEvents _Option3_1 As System.Windows.Forms.RadioButton
	Public WithEvents _Option3_0 As System.Windows.Forms.RadioButton
	Public WithEvents Frame3 As System.Windows.Forms.GroupBox
	Public WithEvents _Option2_3 As System.Windows.Forms.RadioButton
	Public WithEvents _Option2_2 As System.Windows.Forms.RadioButton
	Public WithEvents _Option2_1 As System.Windows.Forms.RadioButton
	Public WithEvents _Option2_0 As System.Windows.Forms.RadioButton
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents _TypeFront_2 As System.Windows.Forms.RadioButton
	Public WithEvents _TypeFront_1 As System.Windows.Forms.RadioButton
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents E_Type As System.Windows.Forms.TextBox
	Public WithEvents rc1 As System.Windows.Forms.TextBox
	Public WithEvents canale As System.Windows.Forms.TextBox
	Public WithEvents OK As System.Windows.Forms.Button
	Public WithEvents Cancel As System.Windows.Forms.Button
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label8 As System.Windows.Forms.Label
	Public WithEvents Label15 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Option2 As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
	Public WithEvents Option3 As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
	Public WithEvents TypeFront As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
	Public WithEvents TypeRear As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(m_ScanSet))
		Me.components = New System.ComponentModel.Container
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.Frame4 = New System.Windows.Forms.GroupBox
		Me._TypeRear_1 = New System.Windows.Forms.RadioButton
		Me._TypeRear_2 = New System.Windows.Forms.RadioButton
		Me.Txt_Scanner_Res = New System.Windows.Forms.TextBox
		Me.Frame3 = New System.Windows.Forms.GroupBox
		Me._Option3_3 = New System.Windows.Forms.RadioButton
		Me._Option3_2 = New System.Windows.Forms.RadioButton
		Me._Option3_1 = New System.Windows.Forms.RadioButton
		Me._Option3_0 = New System.Windows.Forms.RadioButton
		Me.Frame2 = New System.Windows.Forms.GroupBox
		Me._Option2_3 = New System.Windows.Forms.RadioButton
		Me._Option2_2 = New System.Windows.Forms.RadioButton
		Me._Option2_1 = New System.Windows.Forms.RadioButton
		Me._Option2_0 = New System.Windows.Forms.RadioButton
		Me.Frame1 = New System.Windows.Forms.GroupBox
		Me._TypeFront_2 = New System.Windows.Forms.RadioButton
		Me._TypeFront_1 = New System.Windows.Forms.RadioButton
		Me.E_Type = New System.Windows.Forms.TextBox
		Me.rc1 = New System.Windows.Forms.TextBox
		Me.canale = New System.Windows.Forms.TextBox
		Me.OK = New System.Windows.Forms.Button
		Me.Cancel = New System.Windows.Forms.Button
		Me.Label2 = New System.Windows.Forms.Label
		Me.Label8 = New System.Windows.Forms.Label
		Me.Label15 = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me.Option2 = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(components)
		Me.Option3 = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(components)
		Me.TypeFront = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(components)
		Me.TypeRear = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(components)
		Me.Frame4.SuspendLayout()
		Me.Frame3.SuspendLayout()
		Me.Frame2.SuspendLayout()
		Me.Frame1.SuspendLayout()
		Me.SuspendLayout()
		Me.ToolTip1.Active = True
		CType(Me.Option2, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Option3, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.TypeFront, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.TypeRear, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Text = "ScanSet"
		Me.ClientSize = New System.Drawing.Size(594, 455)
		Me.Location = New System.Drawing.Point(82, 134)
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable
		Me.ControlBox = True
		Me.Enabled = True
		Me.KeyPreview = False
		Me.MaximizeBox = True
		Me.MinimizeBox = True
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = True
		Me.HelpButton = False
		Me.WindowState = System.Windows.Forms.FormWindowState.Normal
		Me.Name = "m_ScanSet"
		Me.Frame4.Text = "Aquisition Type REAR"
		Me.Frame4.Size = New System.Drawing.Size(161, 97)
		Me.Frame4.Location = New System.Drawing.Point(24, 208)
		Me.Frame4.TabIndex = 23
		Me.Frame4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame4.BackColor = System.Drawing.SystemColors.Control
		Me.Frame4.Enabled = True
		Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame4.Visible = True
		Me.Frame4.Name = "Frame4"
		Me._TypeRear_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me._TypeRear_1.Text = "Forward"
		Me._TypeRear_1.Size = New System.Drawing.Size(89, 25)
		Me._TypeRear_1.Location = New System.Drawing.Point(8, 24)
		Me._TypeRear_1.TabIndex = 25
		Me._TypeRear_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._TypeRear_1.CheckAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me._TypeRear_1.BackColor = System.Drawing.SystemColors.Control
		Me._TypeRear_1.CausesValidation = True
		Me._TypeRear_1.Enabled = True
		Me._TypeRear_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._TypeRear_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._TypeRear_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._TypeRear_1.Appearance = System.Windows.Forms.Appearance.Normal
		Me._TypeRear_1.TabStop = True
		Me._TypeRear_1.Checked = False
		Me._TypeRear_1.Visible = True
		Me._TypeRear_1.Name = "_TypeRear_1"
		Me._TypeRear_2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me._TypeRear_2.Text = "Reverse"
		Me._TypeRear_2.Size = New System.Drawing.Size(81, 25)
		Me._TypeRear_2.Location = New System.Drawing.Point(8, 56)
		Me._TypeRear_2.TabIndex = 24
		Me._TypeRear_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._TypeRear_2.CheckAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me._TypeRear_2.BackColor = System.Drawing.SystemColors.Control
		Me._TypeRear_2.CausesValidation = True
		Me._TypeRear_2.Enabled = True
		Me._TypeRear_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._TypeRear_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._TypeRear_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._TypeRear_2.Appearance = System.Windows.Forms.Appearance.Normal
		Me._TypeRear_2.TabStop = True
		Me._TypeRear_2.Checked = False
		Me._TypeRear_2.Visible = True
		Me._TypeRear_2.Name = "_TypeRear_2"
		Me.Txt_Scanner_Res.AutoSize = False
		Me.Txt_Scanner_Res.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.Txt_Scanner_Res.Size = New System.Drawing.Size(33, 19)
		Me.Txt_Scanner_Res.Location = New System.Drawing.Point(296, 64)
		Me.Txt_Scanner_Res.TabIndex = 22
		Me.Txt_Scanner_Res.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Txt_Scanner_Res.AcceptsReturn = True
		Me.Txt_Scanner_Res.BackColor = System.Drawing.SystemColors.Window
		Me.Txt_Scanner_Res.CausesValidation = True
		Me.Txt_Scanner_Res.Enabled = True
		Me.Txt_Scanner_Res.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Txt_Scanner_Res.HideSelection = True
		Me.Txt_Scanner_Res.ReadOnly = False
		Me.Txt_Scanner_Res.MaxLength = 0
		Me.Txt_Scanner_Res.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Txt_Scanner_Res.MultiLine = False
		Me.Txt_Scanner_Res.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Txt_Scanner_Res.ScrollBars = System.Windows.Forms.ScrollBars.None
		Me.Txt_Scanner_Res.TabStop = True
		Me.Txt_Scanner_Res.Visible = True
		Me.Txt_Scanner_Res.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.Txt_Scanner_Res.Name = "Txt_Scanner_Res"
		Me.Frame3.Text = "CIS Front value"
		Me.Frame3.Size = New System.Drawing.Size(113, 193)
		Me.Frame3.Location = New System.Drawing.Point(384, 112)
		Me.Frame3.TabIndex = 16
		Me.Frame3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame3.BackColor = System.Drawing.SystemColors.Control
		Me.Frame3.Enabled = True
		Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame3.Visible = True
		Me.Frame3.Name = "Frame3"
		Me._Option3_3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me._Option3_3.Text = "Infrared"
		Me._Option3_3.Size = New System.Drawing.Size(73, 25)
		Me._Option3_3.Location = New System.Drawing.Point(8, 144)
		Me._Option3_3.TabIndex = 20
		Me._Option3_3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Option3_3.CheckAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me._Option3_3.BackColor = System.Drawing.SystemColors.Control
		Me._Option3_3.CausesValidation = True
		Me._Option3_3.Enabled = True
		Me._Option3_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Option3_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._Option3_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Option3_3.Appearance = System.Windows.Forms.Appearance.Normal
		Me._Option3_3.TabStop = True
		Me._Option3_3.Checked = False
		Me._Option3_3.Visible = True
		Me._Option3_3.Name = "_Option3_3"
		Me._Option3_2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me._Option3_2.Text = "Red Green"
		Me._Option3_2.Size = New System.Drawing.Size(73, 25)
		Me._Option3_2.Location = New System.Drawing.Point(8, 104)
		Me._Option3_2.TabIndex = 19
		Me._Option3_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Option3_2.CheckAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me._Option3_2.BackColor = System.Drawing.SystemColors.Control
		Me._Option3_2.CausesValidation = True
		Me._Option3_2.Enabled = True
		Me._Option3_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Option3_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._Option3_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Option3_2.Appearance = System.Windows.Forms.Appearance.Normal
		Me._Option3_2.TabStop = True
		Me._Option3_2.Checked = False
		Me._Option3_2.Visible = True
		Me._Option3_2.Name = "_Option3_2"
		Me._Option3_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me._Option3_1.Text = "Green"
		Me._Option3_1.Size = New System.Drawing.Size(73, 25)
		Me._Option3_1.Location = New System.Drawing.Point(8, 64)
		Me._Option3_1.TabIndex = 18
		Me._Option3_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Option3_1.CheckAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me._Option3_1.BackColor = System.Drawing.SystemColors.Control
		Me._Option3_1.CausesValidation = True
		Me._Option3_1.Enabled = True
		Me._Option3_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Option3_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._Option3_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Option3_1.Appearance = System.Windows.Forms.Appearance.Normal
		Me._Option3_1.TabStop = True
		Me._Option3_1.Checked = False
		Me._Option3_1.Visible = True
		Me._Option3_1.Name = "_Option3_1"
		Me._Option3_0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me._Option3_0.Text = "Red"
		Me._Option3_0.Size = New System.Drawing.Size(73, 25)
		Me._Option3_0.Location = New System.Drawing.Point(8, 24)
		Me._Option3_0.TabIndex = 17
		Me._Option3_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Option3_0.CheckAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me._Option3_0.BackColor = System.Drawing.SystemColors.Control
		Me._Option3_0.CausesValidation = True
		Me._Option3_0.Enabled = True
		Me._Option3_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Option3_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._Option3_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Option3_0.Appearance = System.Windows.Forms.Appearance.Normal
		Me._Option3_0.TabStop = True
		Me._Option3_0.Checked = False
		Me._Option3_0.Visible = True
		Me._Option3_0.Name = "_Option3_0"
		Me.Frame2.Text = "CIS Rear value"
		Me.Frame2.Size = New System.Drawing.Size(105, 193)
		Me.Frame2.Location = New System.Drawing.Point(232, 112)
		Me.Frame2.TabIndex = 11
		Me.Frame2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame2.BackColor = System.Drawing.SystemColors.Control
		Me.Frame2.Enabled = True
		Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame2.Visible = True
		Me.Frame2.Name = "Frame2"
		Me._Option2_3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me._Option2_3.Text = "Infrared"
		Me._Option2_3.Size = New System.Drawing.Size(73, 25)
		Me._Option2_3.Location = New System.Drawing.Point(8, 144)
		Me._Option2_3.TabIndex = 15
		Me._Option2_3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Option2_3.CheckAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me._Option2_3.BackColor = System.Drawing.SystemColors.Control
		Me._Option2_3.CausesValidation = True
		Me._Option2_3.Enabled = True
		Me._Option2_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Option2_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._Option2_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Option2_3.Appearance = System.Windows.Forms.Appearance.Normal
		Me._Option2_3.TabStop = True
		Me._Option2_3.Checked = False
		Me._Option2_3.Visible = True
		Me._Option2_3.Name = "_Option2_3"
		Me._Option2_2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me._Option2_2.Text = "Red Green"
		Me._Option2_2.Size = New System.Drawing.Size(73, 25)
		Me._Option2_2.Location = New System.Drawing.Point(8, 104)
		Me._Option2_2.TabIndex = 14
		Me._Option2_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Option2_2.CheckAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me._Option2_2.BackColor = System.Drawing.SystemColors.Control
		Me._Option2_2.CausesValidation = True
		Me._Option2_2.Enabled = True
		Me._Option2_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Option2_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._Option2_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Option2_2.Appearance = System.Windows.Forms.Appearance.Normal
		Me._Option2_2.TabStop = True
		Me._Option2_2.Checked = False
		Me._Option2_2.Visible = True
		Me._Option2_2.Name = "_Option2_2"
		Me._Option2_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me._Option2_1.Text = "Green"
		Me._Option2_1.Size = New System.Drawing.Size(73, 25)
		Me._Option2_1.Location = New System.Drawing.Point(8, 64)
		Me._Option2_1.TabIndex = 13
		Me._Option2_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Option2_1.CheckAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me._Option2_1.BackColor = System.Drawing.SystemColors.Control
		Me._Option2_1.CausesValidation = True
		Me._Option2_1.Enabled = True
		Me._Option2_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Option2_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._Option2_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Option2_1.Appearance = System.Windows.Forms.Appearance.Normal
		Me._Option2_1.TabStop = True
		Me._Option2_1.Checked = False
		Me._Option2_1.Visible = True
		Me._Option2_1.Name = "_Option2_1"
		Me._Option2_0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me._Option2_0.Text = "Red"
		Me._Option2_0.Size = New System.Drawing.Size(73, 25)
		Me._Option2_0.Location = New System.Drawing.Point(8, 24)
		Me._Option2_0.TabIndex = 12
		Me._Option2_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Option2_0.CheckAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me._Option2_0.BackColor = System.Drawing.SystemColors.Control
		Me._Option2_0.CausesValidation = True
		Me._Option2_0.Enabled = True
		Me._Option2_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Option2_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._Option2_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Option2_0.Appearance = System.Windows.Forms.Appearance.Normal
		Me._Option2_0.TabStop = True
		Me._Option2_0.Checked = False
		Me._Option2_0.Visible = True
		Me._Option2_0.Name = "_Option2_0"
		Me.Frame1.Text = "Aquisition Type FRONT"
		Me.Frame1.Size = New System.Drawing.Size(161, 89)
		Me.Frame1.Location = New System.Drawing.Point(24, 112)
		Me.Frame1.TabIndex = 8
		Me.Frame1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Enabled = True
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Visible = True
		Me.Frame1.Name = "Frame1"
		Me._TypeFront_2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me._TypeFront_2.Text = "Reverse"
		Me._TypeFront_2.Size = New System.Drawing.Size(81, 25)
		Me._TypeFront_2.Location = New System.Drawing.Point(8, 56)
		Me._TypeFront_2.TabIndex = 10
		Me._TypeFront_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._TypeFront_2.CheckAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me._TypeFront_2.BackColor = System.Drawing.SystemColors.Control
		Me._TypeFront_2.CausesValidation = True
		Me._TypeFront_2.Enabled = True
		Me._TypeFront_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._TypeFront_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._TypeFront_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._TypeFront_2.Appearance = System.Windows.Forms.Appearance.Normal
		Me._TypeFront_2.TabStop = True
		Me._TypeFront_2.Checked = False
		Me._TypeFront_2.Visible = True
		Me._TypeFront_2.Name = "_TypeFront_2"
		Me._TypeFront_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me._TypeFront_1.Text = "Forward"
		Me._TypeFront_1.Size = New System.Drawing.Size(89, 25)
		Me._TypeFront_1.Location = New System.Drawing.Point(8, 24)
		Me._TypeFront_1.TabIndex = 9
		Me._TypeFront_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._TypeFront_1.CheckAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me._TypeFront_1.BackColor = System.Drawing.SystemColors.Control
		Me._TypeFront_1.CausesValidation = True
		Me._TypeFront_1.Enabled = True
		Me._TypeFront_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._TypeFront_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._TypeFront_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._TypeFront_1.Appearance = System.Windows.Forms.Appearance.Normal
		Me._TypeFront_1.TabStop = True
		Me._TypeFront_1.Checked = False
		Me._TypeFront_1.Visible = True
		Me._TypeFront_1.Name = "_TypeFront_1"
		Me.E_Type.AutoSize = False
		Me.E_Type.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.E_Type.Size = New System.Drawing.Size(33, 19)
		Me.E_Type.Location = New System.Drawing.Point(480, 24)
		Me.E_Type.TabIndex = 7
		Me.E_Type.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.E_Type.AcceptsReturn = True
		Me.E_Type.BackColor = System.Drawing.SystemColors.Window
		Me.E_Type.CausesValidation = True
		Me.E_Type.Enabled = True
		Me.E_Type.ForeColor = System.Drawing.SystemColors.WindowText
		Me.E_Type.HideSelection = True
		Me.E_Type.ReadOnly = False
		Me.E_Type.MaxLength = 0
		Me.E_Type.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.E_Type.MultiLine = False
		Me.E_Type.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.E_Type.ScrollBars = System.Windows.Forms.ScrollBars.None
		Me.E_Type.TabStop = True
		Me.E_Type.Visible = True
		Me.E_Type.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.E_Type.Name = "E_Type"
		Me.rc1.AutoSize = False
		Me.rc1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.rc1.Size = New System.Drawing.Size(241, 19)
		Me.rc1.Location = New System.Drawing.Point(160, 344)
		Me.rc1.ReadOnly = True
		Me.rc1.TabIndex = 5
		Me.rc1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.rc1.AcceptsReturn = True
		Me.rc1.BackColor = System.Drawing.SystemColors.Window
		Me.rc1.CausesValidation = True
		Me.rc1.Enabled = True
		Me.rc1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.rc1.HideSelection = True
		Me.rc1.MaxLength = 0
		Me.rc1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.rc1.MultiLine = False
		Me.rc1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.rc1.ScrollBars = System.Windows.Forms.ScrollBars.None
		Me.rc1.TabStop = True
		Me.rc1.Visible = True
		Me.rc1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.rc1.Name = "rc1"
		Me.canale.AutoSize = False
		Me.canale.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.canale.Size = New System.Drawing.Size(65, 19)
		Me.canale.Location = New System.Drawing.Point(168, 24)
		Me.canale.TabIndex = 3
		Me.canale.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.canale.AcceptsReturn = True
		Me.canale.BackColor = System.Drawing.SystemColors.Window
		Me.canale.CausesValidation = True
		Me.canale.Enabled = True
		Me.canale.ForeColor = System.Drawing.SystemColors.WindowText
		Me.canale.HideSelection = True
		Me.canale.ReadOnly = False
		Me.canale.MaxLength = 0
		Me.canale.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.canale.MultiLine = False
		Me.canale.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.canale.ScrollBars = System.Windows.Forms.ScrollBars.None
		Me.canale.TabStop = True
		Me.canale.Visible = True
		Me.canale.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.canale.Name = "canale"
		Me.OK.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.OK.Text = "OK"
		Me.OK.Size = New System.Drawing.Size(65, 41)
		Me.OK.Location = New System.Drawing.Point(56, 384)
		Me.OK.TabIndex = 1
		Me.OK.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.OK.BackColor = System.Drawing.SystemColors.Control
		Me.OK.CausesValidation = True
		Me.OK.Enabled = True
		Me.OK.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OK.Cursor = System.Windows.Forms.Cursors.Default
		Me.OK.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OK.TabStop = True
		Me.OK.Name = "OK"
		Me.Cancel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.Cancel.Text = "Cancel"
		Me.Cancel.Size = New System.Drawing.Size(65, 41)
		Me.Cancel.Location = New System.Drawing.Point(432, 384)
		Me.Cancel.TabIndex = 0
		Me.Cancel.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Cancel.BackColor = System.Drawing.SystemColors.Control
		Me.Cancel.CausesValidation = True
		Me.Cancel.Enabled = True
		Me.Cancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Cancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.Cancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Cancel.TabStop = True
		Me.Cancel.Name = "Cancel"
		Me.Label2.Text = "Scanner Resolution Type ( 1 = 203 Dpi ; 2 = 200 Dpi ) "
		Me.Label2.Size = New System.Drawing.Size(257, 13)
		Me.Label2.Location = New System.Drawing.Point(27, 64)
		Me.Label2.TabIndex = 21
		Me.Label2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopLeft
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.Enabled = True
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.UseMnemonic = True
		Me.Label2.Visible = True
		Me.Label2.AutoSize = True
		Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.Label2.Name = "Label2"
		Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.Label8.Text = "Eject Type ( 1 = by_command 2=automatic ) "
		Me.Label8.Size = New System.Drawing.Size(213, 13)
		Me.Label8.Location = New System.Drawing.Point(258, 24)
		Me.Label8.TabIndex = 6
		Me.Label8.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label8.BackColor = System.Drawing.SystemColors.Control
		Me.Label8.Enabled = True
		Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label8.UseMnemonic = True
		Me.Label8.Visible = True
		Me.Label8.AutoSize = True
		Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.Label8.Name = "Label8"
		Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.Label15.Text = "Reply"
		Me.Label15.Size = New System.Drawing.Size(29, 13)
		Me.Label15.Location = New System.Drawing.Point(264, 328)
		Me.Label15.TabIndex = 4
		Me.Label15.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label15.BackColor = System.Drawing.SystemColors.Control
		Me.Label15.Enabled = True
		Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label15.UseMnemonic = True
		Me.Label15.Visible = True
		Me.Label15.AutoSize = True
		Me.Label15.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.Label15.Name = "Label15"
		Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.Label1.Text = "Channel ( USBxx )"
		Me.Label1.Size = New System.Drawing.Size(123, 13)
		Me.Label1.Location = New System.Drawing.Point(27, 24)
		Me.Label1.TabIndex = 2
		Me.Label1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Enabled = True
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.UseMnemonic = True
		Me.Label1.Visible = True
		Me.Label1.AutoSize = True
		Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.Label1.Name = "Label1"
		Me.Controls.Add(Frame4)
		Me.Controls.Add(Txt_Scanner_Res)
		Me.Controls.Add(Frame3)
		Me.Controls.Add(Frame2)
		Me.Controls.Add(Frame1)
		Me.Controls.Add(E_Type)
		Me.Controls.Add(rc1)
		Me.Controls.Add(canale)
		Me.Controls.Add(OK)
		Me.Controls.Add(Cancel)
		Me.Controls.Add(Label2)
		Me.Controls.Add(Label8)
		Me.Controls.Add(Label15)
		Me.Controls.Add(Label1)
		Me.Frame4.Controls.Add(_TypeRear_1)
		Me.Frame4.Controls.Add(_TypeRear_2)
		Me.Frame3.Controls.Add(_Option3_3)
		Me.Frame3.Controls.Add(_Option3_2)
		Me.Frame3.Controls.Add(_Option3_1)
		Me.Frame3.Controls.Add(_Option3_0)
		Me.Frame2.Controls.Add(_Option2_3)
		Me.Frame2.Controls.Add(_Option2_2)
		Me.Frame2.Controls.Add(_Option2_1)
		Me.Frame2.Controls.Add(_Option2_0)
		Me.Frame1.Controls.Add(_TypeFront_2)
		Me.Frame1.Controls.Add(_TypeFront_1)
		Me.Option2.SetIndex(_Option2_3, CType(3, Short))
		Me.Option2.SetIndex(_Option2_2, CType(2, Short))
		Me.Option2.SetIndex(_Option2_1, CType(1, Short))
		Me.Option2.SetIndex(_Option2_0, CType(0, Short))
		Me.Option3.SetIndex(_Option3_3, CType(3, Short))
		Me.Option3.SetIndex(_Option3_2, CType(2, Short))
		Me.Option3.SetIndex(_Option3_1, CType(1, Short))
		Me.Option3.SetIndex(_Option3_0, CType(0, Short))
		Me.TypeFront.SetIndex(_TypeFront_2, CType(2, Short))
		Me.TypeFront.SetIndex(_TypeFront_1, CType(1, Short))
		Me.TypeRear.SetIndex(_TypeRear_1, CType(1, Short))
		Me.TypeRear.SetIndex(_TypeRear_2, CType(2, Short))
		CType(Me.TypeRear, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.TypeFront, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Option3, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Option2, System.ComponentModel.ISupportInitialize).EndInit()
		Frame4.ResumeLayout(False)
		Frame3.ResumeLayout(False)
		Frame2.ResumeLayout(False)
		Frame1.ResumeLayout(False)
		Me.ResumeLayout(False)
		Me.PerformLayout()
	End Sub
#End Region 
End Class
