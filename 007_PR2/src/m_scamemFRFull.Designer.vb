<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class m_scamemFRFull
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
	Public WithEvents Txt_Flag As System.Windows.Forms.TextBox
	Public WithEvents viewR As System.Windows.Forms.Button
	Public WithEvents memh1R As System.Windows.Forms.TextBox
	Public WithEvents limg1R As System.Windows.Forms.TextBox
	Public WithEvents scR As System.Windows.Forms.TextBox
	Public WithEvents soR As System.Windows.Forms.TextBox
	Public WithEvents luR As System.Windows.Forms.TextBox
	Public WithEvents CheckR As System.Windows.Forms.CheckBox
	Public WithEvents Label28 As System.Windows.Forms.Label
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents tot As System.Windows.Forms.TextBox
	Public WithEvents limg1F As System.Windows.Forms.TextBox
	Public WithEvents viewF As System.Windows.Forms.Button
	Public WithEvents memh1F As System.Windows.Forms.TextBox
	Public WithEvents ey As System.Windows.Forms.TextBox
	Public WithEvents ex As System.Windows.Forms.TextBox
	Public WithEvents soF As System.Windows.Forms.TextBox
	Public WithEvents luF As System.Windows.Forms.TextBox
	Public WithEvents scF As System.Windows.Forms.TextBox
	Public WithEvents rc1 As System.Windows.Forms.TextBox
	Public WithEvents canale As System.Windows.Forms.TextBox
	Public WithEvents OK As System.Windows.Forms.Button
	Public WithEvents Cancel As System.Windows.Forms.Button
	Public WithEvents CheckF As System.Windows.Forms.CheckBox
	Public WithEvents Label27 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label26 As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents Label13 As System.Windows.Forms.Label
	Public WithEvents Label12 As System.Windows.Forms.Label
	Public WithEvents Frame3 As System.Windows.Forms.GroupBox
	Public WithEvents Lbl_Flag As System.Windows.Forms.Label
	Public WithEvents Label30 As System.Windows.Forms.Label
	Public WithEvents Label29 As System.Windows.Forms.Label
	Public WithEvents Label14 As System.Windows.Forms.Label
	Public WithEvents Label25 As System.Windows.Forms.Label
	Public WithEvents Label9 As System.Windows.Forms.Label
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents Label15 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(m_scamemFRFull))
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.Txt_Flag = New System.Windows.Forms.TextBox()
        Me.viewR = New System.Windows.Forms.Button()
        Me.memh1R = New System.Windows.Forms.TextBox()
        Me.limg1R = New System.Windows.Forms.TextBox()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.scR = New System.Windows.Forms.TextBox()
        Me.soR = New System.Windows.Forms.TextBox()
        Me.luR = New System.Windows.Forms.TextBox()
        Me.CheckR = New System.Windows.Forms.CheckBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.tot = New System.Windows.Forms.TextBox()
        Me.limg1F = New System.Windows.Forms.TextBox()
        Me.viewF = New System.Windows.Forms.Button()
        Me.memh1F = New System.Windows.Forms.TextBox()
        Me.ey = New System.Windows.Forms.TextBox()
        Me.ex = New System.Windows.Forms.TextBox()
        Me.soF = New System.Windows.Forms.TextBox()
        Me.luF = New System.Windows.Forms.TextBox()
        Me.scF = New System.Windows.Forms.TextBox()
        Me.rc1 = New System.Windows.Forms.TextBox()
        Me.canale = New System.Windows.Forms.TextBox()
        Me.OK = New System.Windows.Forms.Button()
        Me.Cancel = New System.Windows.Forms.Button()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.CheckF = New System.Windows.Forms.CheckBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Frame3 = New System.Windows.Forms.GroupBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Lbl_Flag = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Frame2.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolTip1
        '
        Me.ToolTip1.Active = True
        '
        'm_scamemFRFull
        '
        Me.Text = "ScanReadMemFullPaperFR"
        Me.ClientSize = New System.Drawing.Size(557, 482)
        Me.Location = New System.Drawing.Point(76, 101)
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
        Me.Name = "m_scamemFRFull"
        '
        'Txt_Flag
        '
        Me.Txt_Flag.AutoSize = False
        Me.Txt_Flag.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Txt_Flag.Size = New System.Drawing.Size(33, 19)
        Me.Txt_Flag.Location = New System.Drawing.Point(512, 16)
        Me.Txt_Flag.TabIndex = 40
        Me.Txt_Flag.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txt_Flag.AcceptsReturn = True
        Me.Txt_Flag.BackColor = System.Drawing.SystemColors.Window
        Me.Txt_Flag.CausesValidation = True
        Me.Txt_Flag.Enabled = True
        Me.Txt_Flag.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Txt_Flag.HideSelection = True
        Me.Txt_Flag.ReadOnly = False
        Me.Txt_Flag.Maxlength = 0
        Me.Txt_Flag.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Txt_Flag.MultiLine = False
        Me.Txt_Flag.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Txt_Flag.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.Txt_Flag.TabStop = True
        Me.Txt_Flag.Visible = True
        Me.Txt_Flag.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Txt_Flag.Name = "Txt_Flag"
        '
        'viewR
        '
        Me.viewR.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.viewR.Text = "View Image Rear"
        Me.viewR.Size = New System.Drawing.Size(65, 41)
        Me.viewR.Location = New System.Drawing.Point(480, 344)
        Me.viewR.TabIndex = 39
        Me.viewR.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.viewR.BackColor = System.Drawing.SystemColors.Control
        Me.viewR.CausesValidation = True
        Me.viewR.Enabled = True
        Me.viewR.ForeColor = System.Drawing.SystemColors.ControlText
        Me.viewR.Cursor = System.Windows.Forms.Cursors.Default
        Me.viewR.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.viewR.TabStop = True
        Me.viewR.Name = "viewR"
        '
        'memh1R
        '
        Me.memh1R.AutoSize = False
        Me.memh1R.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.memh1R.Size = New System.Drawing.Size(57, 19)
        Me.memh1R.Location = New System.Drawing.Point(112, 368)
        Me.memh1R.ReadOnly = True
        Me.memh1R.Maxlength = 80
        Me.memh1R.TabIndex = 37
        Me.memh1R.TabStop = False
        Me.memh1R.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.memh1R.AcceptsReturn = True
        Me.memh1R.BackColor = System.Drawing.SystemColors.Window
        Me.memh1R.CausesValidation = True
        Me.memh1R.Enabled = True
        Me.memh1R.ForeColor = System.Drawing.SystemColors.WindowText
        Me.memh1R.HideSelection = True
        Me.memh1R.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.memh1R.MultiLine = False
        Me.memh1R.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.memh1R.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.memh1R.Visible = True
        Me.memh1R.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.memh1R.Name = "memh1R"
        '
        'limg1R
        '
        Me.limg1R.AutoSize = False
        Me.limg1R.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.limg1R.Size = New System.Drawing.Size(57, 19)
        Me.limg1R.Location = New System.Drawing.Point(288, 368)
        Me.limg1R.ReadOnly = True
        Me.limg1R.Maxlength = 80
        Me.limg1R.TabIndex = 36
        Me.limg1R.TabStop = False
        Me.limg1R.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.limg1R.AcceptsReturn = True
        Me.limg1R.BackColor = System.Drawing.SystemColors.Window
        Me.limg1R.CausesValidation = True
        Me.limg1R.Enabled = True
        Me.limg1R.ForeColor = System.Drawing.SystemColors.WindowText
        Me.limg1R.HideSelection = True
        Me.limg1R.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.limg1R.MultiLine = False
        Me.limg1R.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.limg1R.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.limg1R.Visible = True
        Me.limg1R.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.limg1R.Name = "limg1R"
        '
        'Frame2
        '
        Me.Frame2.Text = "Rear Parameters"
        Me.Frame2.Size = New System.Drawing.Size(537, 73)
        Me.Frame2.Location = New System.Drawing.Point(8, 120)
        Me.Frame2.TabIndex = 27
        Me.Frame2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Enabled = True
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Visible = True
        Me.Frame2.Name = "Frame2"
        '
        'scR
        '
        Me.scR.AutoSize = False
        Me.scR.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.scR.Size = New System.Drawing.Size(33, 19)
        Me.scR.Location = New System.Drawing.Point(360, 48)
        Me.scR.TabIndex = 8
        Me.scR.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.scR.AcceptsReturn = True
        Me.scR.BackColor = System.Drawing.SystemColors.Window
        Me.scR.CausesValidation = True
        Me.scR.Enabled = True
        Me.scR.ForeColor = System.Drawing.SystemColors.WindowText
        Me.scR.HideSelection = True
        Me.scR.ReadOnly = False
        Me.scR.Maxlength = 0
        Me.scR.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.scR.MultiLine = False
        Me.scR.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.scR.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.scR.TabStop = True
        Me.scR.Visible = True
        Me.scR.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.scR.Name = "scR"
        '
        'soR
        '
        Me.soR.AutoSize = False
        Me.soR.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.soR.Size = New System.Drawing.Size(33, 19)
        Me.soR.Location = New System.Drawing.Point(456, 16)
        Me.soR.TabIndex = 7
        Me.soR.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.soR.AcceptsReturn = True
        Me.soR.BackColor = System.Drawing.SystemColors.Window
        Me.soR.CausesValidation = True
        Me.soR.Enabled = True
        Me.soR.ForeColor = System.Drawing.SystemColors.WindowText
        Me.soR.HideSelection = True
        Me.soR.ReadOnly = False
        Me.soR.Maxlength = 0
        Me.soR.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.soR.MultiLine = False
        Me.soR.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.soR.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.soR.TabStop = True
        Me.soR.Visible = True
        Me.soR.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.soR.Name = "soR"
        '
        'luR
        '
        Me.luR.AutoSize = False
        Me.luR.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.luR.Size = New System.Drawing.Size(33, 19)
        Me.luR.Location = New System.Drawing.Point(256, 16)
        Me.luR.TabIndex = 6
        Me.luR.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.luR.AcceptsReturn = True
        Me.luR.BackColor = System.Drawing.SystemColors.Window
        Me.luR.CausesValidation = True
        Me.luR.Enabled = True
        Me.luR.ForeColor = System.Drawing.SystemColors.WindowText
        Me.luR.HideSelection = True
        Me.luR.ReadOnly = False
        Me.luR.Maxlength = 0
        Me.luR.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.luR.MultiLine = False
        Me.luR.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.luR.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.luR.TabStop = True
        Me.luR.Visible = True
        Me.luR.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.luR.Name = "luR"
        '
        'CheckR
        '
        Me.CheckR.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckR.Text = "Enable"
        Me.CheckR.Size = New System.Drawing.Size(65, 17)
        Me.CheckR.Location = New System.Drawing.Point(16, 16)
        Me.CheckR.TabIndex = 5
        Me.CheckR.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckR.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        Me.CheckR.BackColor = System.Drawing.SystemColors.Control
        Me.CheckR.CausesValidation = True
        Me.CheckR.Enabled = True
        Me.CheckR.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckR.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckR.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckR.Appearance = System.Windows.Forms.Appearance.Normal
        Me.CheckR.TabStop = True
        Me.CheckR.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.CheckR.Visible = True
        Me.CheckR.Name = "CheckR"
        '
        'Label28
        '
        Me.Label28.Text = "Grayscale ( 0=White/Black  1=16 Level of gray 2=256 Level of gray )"
        Me.Label28.Size = New System.Drawing.Size(325, 13)
        Me.Label28.Location = New System.Drawing.Point(16, 48)
        Me.Label28.TabIndex = 30
        Me.Label28.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Label28.BackColor = System.Drawing.SystemColors.Control
        Me.Label28.Enabled = True
        Me.Label28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label28.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label28.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label28.UseMnemonic = True
        Me.Label28.Visible = True
        Me.Label28.AutoSize = True
        Me.Label28.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Label28.Name = "Label28"
        '
        'Label5
        '
        Me.Label5.Text = "Threshold ( 1-255 )"
        Me.Label5.Size = New System.Drawing.Size(89, 13)
        Me.Label5.Location = New System.Drawing.Point(352, 16)
        Me.Label5.TabIndex = 29
        Me.Label5.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Enabled = True
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.UseMnemonic = True
        Me.Label5.Visible = True
        Me.Label5.AutoSize = True
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Label5.Name = "Label5"
        '
        'Label4
        '
        Me.Label4.Text = "Brightness ( 1-255 )"
        Me.Label4.Size = New System.Drawing.Size(91, 13)
        Me.Label4.Location = New System.Drawing.Point(152, 16)
        Me.Label4.TabIndex = 28
        Me.Label4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Enabled = True
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.UseMnemonic = True
        Me.Label4.Visible = True
        Me.Label4.AutoSize = True
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Label4.Name = "Label4"
        '
        'tot
        '
        Me.tot.AutoSize = False
        Me.tot.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tot.Size = New System.Drawing.Size(49, 19)
        Me.tot.Location = New System.Drawing.Point(304, 448)
        Me.tot.ReadOnly = True
        Me.tot.TabIndex = 21
        Me.tot.TabStop = False
        Me.tot.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tot.AcceptsReturn = True
        Me.tot.BackColor = System.Drawing.SystemColors.Window
        Me.tot.CausesValidation = True
        Me.tot.Enabled = True
        Me.tot.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tot.HideSelection = True
        Me.tot.Maxlength = 0
        Me.tot.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.tot.MultiLine = False
        Me.tot.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tot.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.tot.Visible = True
        Me.tot.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.tot.Name = "tot"
        '
        'limg1F
        '
        Me.limg1F.AutoSize = False
        Me.limg1F.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.limg1F.Size = New System.Drawing.Size(57, 19)
        Me.limg1F.Location = New System.Drawing.Point(288, 336)
        Me.limg1F.ReadOnly = True
        Me.limg1F.Maxlength = 80
        Me.limg1F.TabIndex = 20
        Me.limg1F.TabStop = False
        Me.limg1F.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.limg1F.AcceptsReturn = True
        Me.limg1F.BackColor = System.Drawing.SystemColors.Window
        Me.limg1F.CausesValidation = True
        Me.limg1F.Enabled = True
        Me.limg1F.ForeColor = System.Drawing.SystemColors.WindowText
        Me.limg1F.HideSelection = True
        Me.limg1F.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.limg1F.MultiLine = False
        Me.limg1F.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.limg1F.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.limg1F.Visible = True
        Me.limg1F.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.limg1F.Name = "limg1F"
        '
        'viewF
        '
        Me.viewF.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.viewF.Text = "View Image  Front"
        Me.viewF.Size = New System.Drawing.Size(65, 41)
        Me.viewF.Location = New System.Drawing.Point(392, 344)
        Me.viewF.TabIndex = 12
        Me.viewF.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.viewF.BackColor = System.Drawing.SystemColors.Control
        Me.viewF.CausesValidation = True
        Me.viewF.Enabled = True
        Me.viewF.ForeColor = System.Drawing.SystemColors.ControlText
        Me.viewF.Cursor = System.Windows.Forms.Cursors.Default
        Me.viewF.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.viewF.TabStop = True
        Me.viewF.Name = "viewF"
        '
        'memh1F
        '
        Me.memh1F.AutoSize = False
        Me.memh1F.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.memh1F.Size = New System.Drawing.Size(57, 19)
        Me.memh1F.Location = New System.Drawing.Point(112, 336)
        Me.memh1F.ReadOnly = True
        Me.memh1F.Maxlength = 80
        Me.memh1F.TabIndex = 18
        Me.memh1F.TabStop = False
        Me.memh1F.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.memh1F.AcceptsReturn = True
        Me.memh1F.BackColor = System.Drawing.SystemColors.Window
        Me.memh1F.CausesValidation = True
        Me.memh1F.Enabled = True
        Me.memh1F.ForeColor = System.Drawing.SystemColors.WindowText
        Me.memh1F.HideSelection = True
        Me.memh1F.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.memh1F.MultiLine = False
        Me.memh1F.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.memh1F.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.memh1F.Visible = True
        Me.memh1F.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.memh1F.Name = "memh1F"
        '
        'ey
        '
        Me.ey.AutoSize = False
        Me.ey.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ey.Size = New System.Drawing.Size(49, 19)
        Me.ey.Location = New System.Drawing.Point(184, 280)
        Me.ey.TabIndex = 10
        Me.ey.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ey.AcceptsReturn = True
        Me.ey.BackColor = System.Drawing.SystemColors.Window
        Me.ey.CausesValidation = True
        Me.ey.Enabled = True
        Me.ey.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ey.HideSelection = True
        Me.ey.ReadOnly = False
        Me.ey.Maxlength = 0
        Me.ey.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.ey.MultiLine = False
        Me.ey.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ey.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.ey.TabStop = True
        Me.ey.Visible = True
        Me.ey.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ey.Name = "ey"
        '
        'ex
        '
        Me.ex.AutoSize = False
        Me.ex.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ex.Size = New System.Drawing.Size(49, 19)
        Me.ex.Location = New System.Drawing.Point(72, 280)
        Me.ex.TabIndex = 9
        Me.ex.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ex.AcceptsReturn = True
        Me.ex.BackColor = System.Drawing.SystemColors.Window
        Me.ex.CausesValidation = True
        Me.ex.Enabled = True
        Me.ex.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ex.HideSelection = True
        Me.ex.ReadOnly = False
        Me.ex.Maxlength = 0
        Me.ex.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.ex.MultiLine = False
        Me.ex.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ex.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.ex.TabStop = True
        Me.ex.Visible = True
        Me.ex.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ex.Name = "ex"
        '
        'soF
        '
        Me.soF.AutoSize = False
        Me.soF.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.soF.Size = New System.Drawing.Size(33, 19)
        Me.soF.Location = New System.Drawing.Point(464, 56)
        Me.soF.TabIndex = 3
        Me.soF.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.soF.AcceptsReturn = True
        Me.soF.BackColor = System.Drawing.SystemColors.Window
        Me.soF.CausesValidation = True
        Me.soF.Enabled = True
        Me.soF.ForeColor = System.Drawing.SystemColors.WindowText
        Me.soF.HideSelection = True
        Me.soF.ReadOnly = False
        Me.soF.Maxlength = 0
        Me.soF.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.soF.MultiLine = False
        Me.soF.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.soF.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.soF.TabStop = True
        Me.soF.Visible = True
        Me.soF.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.soF.Name = "soF"
        '
        'luF
        '
        Me.luF.AutoSize = False
        Me.luF.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.luF.Size = New System.Drawing.Size(33, 19)
        Me.luF.Location = New System.Drawing.Point(264, 56)
        Me.luF.TabIndex = 2
        Me.luF.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.luF.AcceptsReturn = True
        Me.luF.BackColor = System.Drawing.SystemColors.Window
        Me.luF.CausesValidation = True
        Me.luF.Enabled = True
        Me.luF.ForeColor = System.Drawing.SystemColors.WindowText
        Me.luF.HideSelection = True
        Me.luF.ReadOnly = False
        Me.luF.Maxlength = 0
        Me.luF.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.luF.MultiLine = False
        Me.luF.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.luF.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.luF.TabStop = True
        Me.luF.Visible = True
        Me.luF.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.luF.Name = "luF"
        '
        'scF
        '
        Me.scF.AutoSize = False
        Me.scF.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.scF.Size = New System.Drawing.Size(33, 19)
        Me.scF.Location = New System.Drawing.Point(368, 88)
        Me.scF.TabIndex = 4
        Me.scF.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.scF.AcceptsReturn = True
        Me.scF.BackColor = System.Drawing.SystemColors.Window
        Me.scF.CausesValidation = True
        Me.scF.Enabled = True
        Me.scF.ForeColor = System.Drawing.SystemColors.WindowText
        Me.scF.HideSelection = True
        Me.scF.ReadOnly = False
        Me.scF.Maxlength = 0
        Me.scF.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.scF.MultiLine = False
        Me.scF.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.scF.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.scF.TabStop = True
        Me.scF.Visible = True
        Me.scF.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.scF.Name = "scF"
        '
        'rc1
        '
        Me.rc1.AutoSize = False
        Me.rc1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.rc1.Size = New System.Drawing.Size(241, 19)
        Me.rc1.Location = New System.Drawing.Point(16, 448)
        Me.rc1.ReadOnly = True
        Me.rc1.TabIndex = 16
        Me.rc1.TabStop = False
        Me.rc1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rc1.AcceptsReturn = True
        Me.rc1.BackColor = System.Drawing.SystemColors.Window
        Me.rc1.CausesValidation = True
        Me.rc1.Enabled = True
        Me.rc1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.rc1.HideSelection = True
        Me.rc1.Maxlength = 0
        Me.rc1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.rc1.MultiLine = False
        Me.rc1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.rc1.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.rc1.Visible = True
        Me.rc1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.rc1.Name = "rc1"
        '
        'canale
        '
        Me.canale.AutoSize = False
        Me.canale.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.canale.Size = New System.Drawing.Size(65, 19)
        Me.canale.Location = New System.Drawing.Point(144, 16)
        Me.canale.TabIndex = 0
        Me.canale.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.canale.AcceptsReturn = True
        Me.canale.BackColor = System.Drawing.SystemColors.Window
        Me.canale.CausesValidation = True
        Me.canale.Enabled = True
        Me.canale.ForeColor = System.Drawing.SystemColors.WindowText
        Me.canale.HideSelection = True
        Me.canale.ReadOnly = False
        Me.canale.Maxlength = 0
        Me.canale.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.canale.MultiLine = False
        Me.canale.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.canale.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.canale.TabStop = True
        Me.canale.Visible = True
        Me.canale.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.canale.Name = "canale"
        '
        'OK
        '
        Me.OK.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.OK.Text = "OK"
        Me.OK.Size = New System.Drawing.Size(65, 41)
        Me.OK.Location = New System.Drawing.Point(400, 432)
        Me.OK.TabIndex = 11
        Me.OK.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OK.BackColor = System.Drawing.SystemColors.Control
        Me.OK.CausesValidation = True
        Me.OK.Enabled = True
        Me.OK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OK.Cursor = System.Windows.Forms.Cursors.Default
        Me.OK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OK.TabStop = True
        Me.OK.Name = "OK"
        '
        'Cancel
        '
        Me.Cancel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Cancel.Text = "Cancel"
        Me.Cancel.Size = New System.Drawing.Size(65, 41)
        Me.Cancel.Location = New System.Drawing.Point(480, 432)
        Me.Cancel.TabIndex = 14
        Me.Cancel.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cancel.BackColor = System.Drawing.SystemColors.Control
        Me.Cancel.CausesValidation = True
        Me.Cancel.Enabled = True
        Me.Cancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Cancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.Cancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Cancel.TabStop = True
        Me.Cancel.Name = "Cancel"
        '
        'Frame1
        '
        Me.Frame1.Text = "Front Parameters"
        Me.Frame1.Size = New System.Drawing.Size(537, 73)
        Me.Frame1.Location = New System.Drawing.Point(8, 40)
        Me.Frame1.TabIndex = 23
        Me.Frame1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Enabled = True
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Visible = True
        Me.Frame1.Name = "Frame1"
        '
        'CheckF
        '
        Me.CheckF.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckF.Text = "Enable"
        Me.CheckF.Size = New System.Drawing.Size(65, 17)
        Me.CheckF.Location = New System.Drawing.Point(16, 16)
        Me.CheckF.TabIndex = 1
        Me.CheckF.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckF.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        Me.CheckF.BackColor = System.Drawing.SystemColors.Control
        Me.CheckF.CausesValidation = True
        Me.CheckF.Enabled = True
        Me.CheckF.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckF.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckF.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckF.Appearance = System.Windows.Forms.Appearance.Normal
        Me.CheckF.TabStop = True
        Me.CheckF.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.CheckF.Visible = True
        Me.CheckF.Name = "CheckF"
        '
        'Label27
        '
        Me.Label27.Text = "Threshold ( 1-255 )"
        Me.Label27.Size = New System.Drawing.Size(89, 13)
        Me.Label27.Location = New System.Drawing.Point(352, 16)
        Me.Label27.TabIndex = 26
        Me.Label27.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Label27.BackColor = System.Drawing.SystemColors.Control
        Me.Label27.Enabled = True
        Me.Label27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label27.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label27.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label27.UseMnemonic = True
        Me.Label27.Visible = True
        Me.Label27.AutoSize = True
        Me.Label27.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Label27.Name = "Label27"
        '
        'Label3
        '
        Me.Label3.Text = "Brightness ( 1-255 )"
        Me.Label3.Size = New System.Drawing.Size(91, 13)
        Me.Label3.Location = New System.Drawing.Point(152, 16)
        Me.Label3.TabIndex = 25
        Me.Label3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Enabled = True
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.UseMnemonic = True
        Me.Label3.Visible = True
        Me.Label3.AutoSize = True
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Label3.Name = "Label3"
        '
        'Label26
        '
        Me.Label26.Text = "Grayscale ( 0=White/Black  1=16 Level of gray 2=256 Level of gray )"
        Me.Label26.Size = New System.Drawing.Size(325, 13)
        Me.Label26.Location = New System.Drawing.Point(16, 48)
        Me.Label26.TabIndex = 24
        Me.Label26.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Label26.BackColor = System.Drawing.SystemColors.Control
        Me.Label26.Enabled = True
        Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label26.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label26.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label26.UseMnemonic = True
        Me.Label26.Visible = True
        Me.Label26.AutoSize = True
        Me.Label26.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Label26.Name = "Label26"
        '
        'Frame3
        '
        Me.Frame3.Text = "Paper Size dimension returned ( px )"
        Me.Frame3.Size = New System.Drawing.Size(257, 57)
        Me.Frame3.Location = New System.Drawing.Point(8, 256)
        Me.Frame3.TabIndex = 31
        Me.Frame3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Enabled = True
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Visible = True
        Me.Frame3.Name = "Frame3"
        '
        'Label13
        '
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Label13.Text = "Heigth:"
        Me.Label13.Size = New System.Drawing.Size(35, 13)
        Me.Label13.Location = New System.Drawing.Point(131, 24)
        Me.Label13.TabIndex = 33
        Me.Label13.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Enabled = True
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.UseMnemonic = True
        Me.Label13.Visible = True
        Me.Label13.AutoSize = True
        Me.Label13.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Label13.Name = "Label13"
        '
        'Label12
        '
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Label12.Text = "Width: "
        Me.Label12.Size = New System.Drawing.Size(35, 13)
        Me.Label12.Location = New System.Drawing.Point(19, 24)
        Me.Label12.TabIndex = 32
        Me.Label12.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Enabled = True
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.UseMnemonic = True
        Me.Label12.Visible = True
        Me.Label12.AutoSize = True
        Me.Label12.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Label12.Name = "Label12"
        '
        'Lbl_Flag
        '
        Me.Lbl_Flag.Text = "Read Document Dimensions ( 0=Enable , 1=Disable )"
        Me.Lbl_Flag.Size = New System.Drawing.Size(251, 13)
        Me.Lbl_Flag.Location = New System.Drawing.Point(248, 16)
        Me.Lbl_Flag.TabIndex = 41
        Me.Lbl_Flag.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Flag.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Lbl_Flag.BackColor = System.Drawing.SystemColors.Control
        Me.Lbl_Flag.Enabled = True
        Me.Lbl_Flag.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Lbl_Flag.Cursor = System.Windows.Forms.Cursors.Default
        Me.Lbl_Flag.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Lbl_Flag.UseMnemonic = True
        Me.Lbl_Flag.Visible = True
        Me.Lbl_Flag.AutoSize = True
        Me.Lbl_Flag.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Lbl_Flag.Name = "Lbl_Flag"
        '
        'Label30
        '
        Me.Label30.Text = "--------------- Output Values ---------------"
        Me.Label30.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Size = New System.Drawing.Size(209, 16)
        Me.Label30.Location = New System.Drawing.Point(176, 216)
        Me.Label30.TabIndex = 38
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Label30.BackColor = System.Drawing.SystemColors.Control
        Me.Label30.Enabled = True
        Me.Label30.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label30.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label30.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label30.UseMnemonic = True
        Me.Label30.Visible = True
        Me.Label30.AutoSize = True
        Me.Label30.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Label30.Name = "Label30"
        '
        'Label29
        '
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Label29.Text = "Img. length Rear"
        Me.Label29.Size = New System.Drawing.Size(79, 13)
        Me.Label29.Location = New System.Drawing.Point(193, 368)
        Me.Label29.TabIndex = 35
        Me.Label29.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.BackColor = System.Drawing.SystemColors.Control
        Me.Label29.Enabled = True
        Me.Label29.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label29.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label29.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label29.UseMnemonic = True
        Me.Label29.Visible = True
        Me.Label29.AutoSize = True
        Me.Label29.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Label29.Name = "Label29"
        '
        'Label14
        '
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Label14.Text = "Mem. handle Rear"
        Me.Label14.Size = New System.Drawing.Size(89, 13)
        Me.Label14.Location = New System.Drawing.Point(16, 368)
        Me.Label14.TabIndex = 34
        Me.Label14.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.Enabled = True
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.UseMnemonic = True
        Me.Label14.Visible = True
        Me.Label14.AutoSize = True
        Me.Label14.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Label14.Name = "Label14"
        '
        'Label25
        '
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Label25.Text = "Execution time in sec."
        Me.Label25.Size = New System.Drawing.Size(105, 13)
        Me.Label25.Location = New System.Drawing.Point(280, 424)
        Me.Label25.TabIndex = 22
        Me.Label25.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.BackColor = System.Drawing.SystemColors.Control
        Me.Label25.Enabled = True
        Me.Label25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label25.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label25.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label25.UseMnemonic = True
        Me.Label25.Visible = True
        Me.Label25.AutoSize = True
        Me.Label25.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Label25.Name = "Label25"
        '
        'Label9
        '
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Label9.Text = "Img. length Front"
        Me.Label9.Size = New System.Drawing.Size(81, 13)
        Me.Label9.Location = New System.Drawing.Point(192, 336)
        Me.Label9.TabIndex = 19
        Me.Label9.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Enabled = True
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.UseMnemonic = True
        Me.Label9.Visible = True
        Me.Label9.AutoSize = True
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Label9.Name = "Label9"
        '
        'Label6
        '
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Label6.Text = "Mem. handle Front"
        Me.Label6.Size = New System.Drawing.Size(89, 13)
        Me.Label6.Location = New System.Drawing.Point(16, 336)
        Me.Label6.TabIndex = 17
        Me.Label6.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Enabled = True
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.UseMnemonic = True
        Me.Label6.Visible = True
        Me.Label6.AutoSize = True
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Label6.Name = "Label6"
        '
        'Label15
        '
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Label15.Text = "Reply"
        Me.Label15.Size = New System.Drawing.Size(29, 13)
        Me.Label15.Location = New System.Drawing.Point(122, 424)
        Me.Label15.TabIndex = 15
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
        '
        'Label1
        '
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Label1.Text = "Channel ( USBxx )"
        Me.Label1.Size = New System.Drawing.Size(123, 13)
        Me.Label1.Location = New System.Drawing.Point(11, 16)
        Me.Label1.TabIndex = 13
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
        '
        'm_scamemFRFull
        '
        Me.Controls.Add(Txt_Flag)
        Me.Controls.Add(viewR)
        Me.Controls.Add(memh1R)
        Me.Controls.Add(limg1R)
        Me.Controls.Add(Frame2)
        Me.Controls.Add(tot)
        Me.Controls.Add(limg1F)
        Me.Controls.Add(viewF)
        Me.Controls.Add(memh1F)
        Me.Controls.Add(ey)
        Me.Controls.Add(ex)
        Me.Controls.Add(soF)
        Me.Controls.Add(luF)
        Me.Controls.Add(scF)
        Me.Controls.Add(rc1)
        Me.Controls.Add(canale)
        Me.Controls.Add(OK)
        Me.Controls.Add(Cancel)
        Me.Controls.Add(Frame1)
        Me.Controls.Add(Frame3)
        Me.Controls.Add(Lbl_Flag)
        Me.Controls.Add(Label30)
        Me.Controls.Add(Label29)
        Me.Controls.Add(Label14)
        Me.Controls.Add(Label25)
        Me.Controls.Add(Label9)
        Me.Controls.Add(Label6)
        Me.Controls.Add(Label15)
        Me.Controls.Add(Label1)
        Me.Frame2.Controls.Add(scR)
        Me.Frame2.Controls.Add(soR)
        Me.Frame2.Controls.Add(luR)
        Me.Frame2.Controls.Add(CheckR)
        Me.Frame2.Controls.Add(Label28)
        Me.Frame2.Controls.Add(Label5)
        Me.Frame2.Controls.Add(Label4)
        Me.Frame1.Controls.Add(CheckF)
        Me.Frame1.Controls.Add(Label27)
        Me.Frame1.Controls.Add(Label3)
        Me.Frame1.Controls.Add(Label26)
        Me.Frame3.Controls.Add(Label13)
        Me.Frame3.Controls.Add(Label12)
        Me.Frame2.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.Frame3.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
#End Region
End Class
