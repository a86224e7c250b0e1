<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class m_rdscaFullFR
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
        '** Add any initialization after the InitializeComponent() call.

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
	Public WithEvents nmR As System.Windows.Forms.TextBox
	Public WithEvents tot As System.Windows.Forms.TextBox
	Public WithEvents viewF As System.Windows.Forms.Button
	Public WithEvents nmF As System.Windows.Forms.TextBox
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
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label18 As System.Windows.Forms.Label
	Public WithEvents Label16 As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents Label22 As System.Windows.Forms.Label
	Public WithEvents Label21 As System.Windows.Forms.Label
	Public WithEvents Frame3 As System.Windows.Forms.GroupBox
	Public WithEvents CheckR As System.Windows.Forms.CheckBox
	Public WithEvents soR As System.Windows.Forms.TextBox
	Public WithEvents luR As System.Windows.Forms.TextBox
	Public WithEvents scR As System.Windows.Forms.TextBox
	Public WithEvents Label9 As System.Windows.Forms.Label
	Public WithEvents Label20 As System.Windows.Forms.Label
	Public WithEvents Label19 As System.Windows.Forms.Label
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents Lbl_Flag As System.Windows.Forms.Label
	Public WithEvents Label17 As System.Windows.Forms.Label
	Public WithEvents Label15 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Txt_Flag = New System.Windows.Forms.TextBox
        Me.viewR = New System.Windows.Forms.Button
        Me.nmR = New System.Windows.Forms.TextBox
        Me.tot = New System.Windows.Forms.TextBox
        Me.viewF = New System.Windows.Forms.Button
        Me.nmF = New System.Windows.Forms.TextBox
        Me.ey = New System.Windows.Forms.TextBox
        Me.ex = New System.Windows.Forms.TextBox
        Me.soF = New System.Windows.Forms.TextBox
        Me.luF = New System.Windows.Forms.TextBox
        Me.scF = New System.Windows.Forms.TextBox
        Me.rc1 = New System.Windows.Forms.TextBox
        Me.canale = New System.Windows.Forms.TextBox
        Me.OK = New System.Windows.Forms.Button
        Me.Cancel = New System.Windows.Forms.Button
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.CheckF = New System.Windows.Forms.CheckBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Frame3 = New System.Windows.Forms.GroupBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Frame2 = New System.Windows.Forms.GroupBox
        Me.CheckR = New System.Windows.Forms.CheckBox
        Me.soR = New System.Windows.Forms.TextBox
        Me.luR = New System.Windows.Forms.TextBox
        Me.scR = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Lbl_Flag = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Frame1.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Txt_Flag
        '
        Me.Txt_Flag.AcceptsReturn = True
        Me.Txt_Flag.BackColor = System.Drawing.SystemColors.Window
        Me.Txt_Flag.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Txt_Flag.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txt_Flag.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Txt_Flag.Location = New System.Drawing.Point(624, 16)
        Me.Txt_Flag.MaxLength = 0
        Me.Txt_Flag.Name = "Txt_Flag"
        Me.Txt_Flag.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Txt_Flag.Size = New System.Drawing.Size(33, 20)
        Me.Txt_Flag.TabIndex = 36
        Me.Txt_Flag.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'viewR
        '
        Me.viewR.BackColor = System.Drawing.SystemColors.Control
        Me.viewR.Cursor = System.Windows.Forms.Cursors.Default
        Me.viewR.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.viewR.ForeColor = System.Drawing.SystemColors.ControlText
        Me.viewR.Location = New System.Drawing.Point(152, 464)
        Me.viewR.Name = "viewR"
        Me.viewR.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.viewR.Size = New System.Drawing.Size(105, 41)
        Me.viewR.TabIndex = 13
        Me.viewR.Text = "View Image Rear"
        Me.viewR.UseVisualStyleBackColor = False
        '
        'nmR
        '
        Me.nmR.AcceptsReturn = True
        Me.nmR.BackColor = System.Drawing.SystemColors.Window
        Me.nmR.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.nmR.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nmR.ForeColor = System.Drawing.SystemColors.WindowText
        Me.nmR.Location = New System.Drawing.Point(112, 304)
        Me.nmR.MaxLength = 512
        Me.nmR.Name = "nmR"
        Me.nmR.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.nmR.Size = New System.Drawing.Size(505, 20)
        Me.nmR.TabIndex = 11
        '
        'tot
        '
        Me.tot.AcceptsReturn = True
        Me.tot.BackColor = System.Drawing.SystemColors.Window
        Me.tot.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.tot.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tot.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tot.Location = New System.Drawing.Point(432, 416)
        Me.tot.MaxLength = 0
        Me.tot.Name = "tot"
        Me.tot.ReadOnly = True
        Me.tot.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tot.Size = New System.Drawing.Size(33, 20)
        Me.tot.TabIndex = 18
        Me.tot.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'viewF
        '
        Me.viewF.BackColor = System.Drawing.SystemColors.Control
        Me.viewF.Cursor = System.Windows.Forms.Cursors.Default
        Me.viewF.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.viewF.ForeColor = System.Drawing.SystemColors.ControlText
        Me.viewF.Location = New System.Drawing.Point(24, 464)
        Me.viewF.Name = "viewF"
        Me.viewF.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.viewF.Size = New System.Drawing.Size(105, 41)
        Me.viewF.TabIndex = 12
        Me.viewF.Text = "View Image Front"
        Me.viewF.UseVisualStyleBackColor = False
        '
        'nmF
        '
        Me.nmF.AcceptsReturn = True
        Me.nmF.BackColor = System.Drawing.SystemColors.Window
        Me.nmF.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.nmF.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nmF.ForeColor = System.Drawing.SystemColors.WindowText
        Me.nmF.Location = New System.Drawing.Point(112, 152)
        Me.nmF.MaxLength = 512
        Me.nmF.Name = "nmF"
        Me.nmF.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.nmF.Size = New System.Drawing.Size(505, 20)
        Me.nmF.TabIndex = 10
        '
        'ey
        '
        Me.ey.AcceptsReturn = True
        Me.ey.BackColor = System.Drawing.SystemColors.Window
        Me.ey.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.ey.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ey.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ey.Location = New System.Drawing.Point(192, 368)
        Me.ey.MaxLength = 0
        Me.ey.Name = "ey"
        Me.ey.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ey.Size = New System.Drawing.Size(49, 20)
        Me.ey.TabIndex = 9
        Me.ey.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ex
        '
        Me.ex.AcceptsReturn = True
        Me.ex.BackColor = System.Drawing.SystemColors.Window
        Me.ex.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.ex.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ex.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ex.Location = New System.Drawing.Point(80, 368)
        Me.ex.MaxLength = 0
        Me.ex.Name = "ex"
        Me.ex.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ex.Size = New System.Drawing.Size(49, 20)
        Me.ex.TabIndex = 8
        Me.ex.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'soF
        '
        Me.soF.AcceptsReturn = True
        Me.soF.BackColor = System.Drawing.SystemColors.Window
        Me.soF.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.soF.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.soF.ForeColor = System.Drawing.SystemColors.WindowText
        Me.soF.Location = New System.Drawing.Point(416, 32)
        Me.soF.MaxLength = 0
        Me.soF.Name = "soF"
        Me.soF.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.soF.Size = New System.Drawing.Size(33, 20)
        Me.soF.TabIndex = 4
        Me.soF.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'luF
        '
        Me.luF.AcceptsReturn = True
        Me.luF.BackColor = System.Drawing.SystemColors.Window
        Me.luF.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.luF.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.luF.ForeColor = System.Drawing.SystemColors.WindowText
        Me.luF.Location = New System.Drawing.Point(248, 80)
        Me.luF.MaxLength = 0
        Me.luF.Name = "luF"
        Me.luF.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.luF.Size = New System.Drawing.Size(33, 20)
        Me.luF.TabIndex = 3
        Me.luF.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'scF
        '
        Me.scF.AcceptsReturn = True
        Me.scF.BackColor = System.Drawing.SystemColors.Window
        Me.scF.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.scF.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.scF.ForeColor = System.Drawing.SystemColors.WindowText
        Me.scF.Location = New System.Drawing.Point(377, 64)
        Me.scF.MaxLength = 0
        Me.scF.Name = "scF"
        Me.scF.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.scF.Size = New System.Drawing.Size(33, 20)
        Me.scF.TabIndex = 2
        Me.scF.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'rc1
        '
        Me.rc1.AcceptsReturn = True
        Me.rc1.BackColor = System.Drawing.SystemColors.Window
        Me.rc1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.rc1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rc1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.rc1.Location = New System.Drawing.Point(64, 416)
        Me.rc1.MaxLength = 0
        Me.rc1.Name = "rc1"
        Me.rc1.ReadOnly = True
        Me.rc1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.rc1.Size = New System.Drawing.Size(241, 20)
        Me.rc1.TabIndex = 0
        Me.rc1.TabStop = False
        Me.rc1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'canale
        '
        Me.canale.AcceptsReturn = True
        Me.canale.BackColor = System.Drawing.SystemColors.Window
        Me.canale.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.canale.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.canale.ForeColor = System.Drawing.SystemColors.WindowText
        Me.canale.Location = New System.Drawing.Point(187, 16)
        Me.canale.MaxLength = 0
        Me.canale.Name = "canale"
        Me.canale.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.canale.Size = New System.Drawing.Size(65, 20)
        Me.canale.TabIndex = 1
        Me.canale.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'OK
        '
        Me.OK.BackColor = System.Drawing.SystemColors.Control
        Me.OK.Cursor = System.Windows.Forms.Cursors.Default
        Me.OK.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OK.Location = New System.Drawing.Point(456, 464)
        Me.OK.Name = "OK"
        Me.OK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OK.Size = New System.Drawing.Size(89, 41)
        Me.OK.TabIndex = 14
        Me.OK.Text = "OK"
        Me.OK.UseVisualStyleBackColor = False
        '
        'Cancel
        '
        Me.Cancel.BackColor = System.Drawing.SystemColors.Control
        Me.Cancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.Cancel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Cancel.Location = New System.Drawing.Point(560, 464)
        Me.Cancel.Name = "Cancel"
        Me.Cancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Cancel.Size = New System.Drawing.Size(97, 41)
        Me.Cancel.TabIndex = 16
        Me.Cancel.Text = "Cancel"
        Me.Cancel.UseVisualStyleBackColor = False
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.CheckF)
        Me.Frame1.Controls.Add(Me.Label6)
        Me.Frame1.Controls.Add(Me.Label4)
        Me.Frame1.Controls.Add(Me.Label18)
        Me.Frame1.Controls.Add(Me.Label16)
        Me.Frame1.Controls.Add(Me.soF)
        Me.Frame1.Controls.Add(Me.scF)
        Me.Frame1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(16, 48)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(641, 137)
        Me.Frame1.TabIndex = 20
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Front Parameters"
        '
        'CheckF
        '
        Me.CheckF.BackColor = System.Drawing.SystemColors.Control
        Me.CheckF.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckF.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckF.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckF.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckF.Location = New System.Drawing.Point(16, 32)
        Me.CheckF.Name = "CheckF"
        Me.CheckF.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckF.Size = New System.Drawing.Size(65, 17)
        Me.CheckF.TabIndex = 31
        Me.CheckF.Text = "Enable"
        Me.CheckF.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(16, 104)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(78, 14)
        Me.Label6.TabIndex = 33
        Me.Label6.Text = "Bmp pathname"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(16, 64)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(342, 14)
        Me.Label4.TabIndex = 23
        Me.Label4.Text = "Grayscale ( 0=White/Black  1=16 Level of gray  2=256 Level of gray )"
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.SystemColors.Control
        Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label18.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(304, 32)
        Me.Label18.Name = "Label18"
        Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label18.Size = New System.Drawing.Size(106, 17)
        Me.Label18.TabIndex = 22
        Me.Label18.Text = "Threshold ( 1-255 )"
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label16.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(128, 32)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(105, 17)
        Me.Label16.TabIndex = 21
        Me.Label16.Text = "Brightness ( 1-255 )"
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.Label22)
        Me.Frame3.Controls.Add(Me.Label21)
        Me.Frame3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(16, 344)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(241, 57)
        Me.Frame3.TabIndex = 28
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Paper Size dimension returned ( px )"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.SystemColors.Control
        Me.Label22.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label22.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label22.Location = New System.Drawing.Point(128, 24)
        Me.Label22.Name = "Label22"
        Me.Label22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label22.Size = New System.Drawing.Size(37, 14)
        Me.Label22.TabIndex = 30
        Me.Label22.Text = "Heigth"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.SystemColors.Control
        Me.Label21.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label21.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(24, 24)
        Me.Label21.Name = "Label21"
        Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label21.Size = New System.Drawing.Size(34, 14)
        Me.Label21.TabIndex = 29
        Me.Label21.Text = "Width"
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.CheckR)
        Me.Frame2.Controls.Add(Me.soR)
        Me.Frame2.Controls.Add(Me.luR)
        Me.Frame2.Controls.Add(Me.scR)
        Me.Frame2.Controls.Add(Me.Label9)
        Me.Frame2.Controls.Add(Me.Label20)
        Me.Frame2.Controls.Add(Me.Label19)
        Me.Frame2.Controls.Add(Me.Label5)
        Me.Frame2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(16, 200)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(641, 137)
        Me.Frame2.TabIndex = 24
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Rear Parameters"
        '
        'CheckR
        '
        Me.CheckR.BackColor = System.Drawing.SystemColors.Control
        Me.CheckR.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckR.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckR.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckR.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckR.Location = New System.Drawing.Point(16, 32)
        Me.CheckR.Name = "CheckR"
        Me.CheckR.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckR.Size = New System.Drawing.Size(65, 17)
        Me.CheckR.TabIndex = 32
        Me.CheckR.Text = "Enable"
        Me.CheckR.UseVisualStyleBackColor = False
        '
        'soR
        '
        Me.soR.AcceptsReturn = True
        Me.soR.BackColor = System.Drawing.SystemColors.Window
        Me.soR.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.soR.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.soR.ForeColor = System.Drawing.SystemColors.WindowText
        Me.soR.Location = New System.Drawing.Point(416, 32)
        Me.soR.MaxLength = 0
        Me.soR.Name = "soR"
        Me.soR.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.soR.Size = New System.Drawing.Size(33, 20)
        Me.soR.TabIndex = 7
        Me.soR.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'luR
        '
        Me.luR.AcceptsReturn = True
        Me.luR.BackColor = System.Drawing.SystemColors.Window
        Me.luR.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.luR.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.luR.ForeColor = System.Drawing.SystemColors.WindowText
        Me.luR.Location = New System.Drawing.Point(232, 32)
        Me.luR.MaxLength = 0
        Me.luR.Name = "luR"
        Me.luR.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.luR.Size = New System.Drawing.Size(33, 20)
        Me.luR.TabIndex = 6
        Me.luR.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'scR
        '
        Me.scR.AcceptsReturn = True
        Me.scR.BackColor = System.Drawing.SystemColors.Window
        Me.scR.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.scR.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.scR.ForeColor = System.Drawing.SystemColors.WindowText
        Me.scR.Location = New System.Drawing.Point(364, 72)
        Me.scR.MaxLength = 0
        Me.scR.Name = "scR"
        Me.scR.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.scR.Size = New System.Drawing.Size(33, 20)
        Me.scR.TabIndex = 5
        Me.scR.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(16, 104)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(78, 14)
        Me.Label9.TabIndex = 34
        Me.Label9.Text = "Bmp pathname"
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.SystemColors.Control
        Me.Label20.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label20.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(304, 32)
        Me.Label20.Name = "Label20"
        Me.Label20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label20.Size = New System.Drawing.Size(106, 17)
        Me.Label20.TabIndex = 27
        Me.Label20.Text = "Threshold ( 1-255 )"
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.SystemColors.Control
        Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label19.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(120, 32)
        Me.Label19.Name = "Label19"
        Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label19.Size = New System.Drawing.Size(113, 17)
        Me.Label19.TabIndex = 26
        Me.Label19.Text = "Brightness ( 1-255 )"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(16, 72)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(342, 14)
        Me.Label5.TabIndex = 25
        Me.Label5.Text = "Grayscale ( 0=White/Black  1=16 Level of gray  2=256 Level of gray )"
        '
        'Lbl_Flag
        '
        Me.Lbl_Flag.BackColor = System.Drawing.SystemColors.Control
        Me.Lbl_Flag.Cursor = System.Windows.Forms.Cursors.Default
        Me.Lbl_Flag.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Flag.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Lbl_Flag.Location = New System.Drawing.Point(360, 16)
        Me.Lbl_Flag.Name = "Lbl_Flag"
        Me.Lbl_Flag.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Lbl_Flag.Size = New System.Drawing.Size(258, 14)
        Me.Lbl_Flag.TabIndex = 35
        Me.Lbl_Flag.Text = "Read Document Dimensions ( 0=Enable , 1=Disable )"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.SystemColors.Control
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label17.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(320, 416)
        Me.Label17.Name = "Label17"
        Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label17.Size = New System.Drawing.Size(111, 14)
        Me.Label17.TabIndex = 19
        Me.Label17.Text = "Execution time in sec."
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(24, 416)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(34, 14)
        Me.Label15.TabIndex = 17
        Me.Label15.Text = "Reply"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(19, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(162, 14)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "Channel ( USBxx )"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'm_rdscaFullFR
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(667, 524)
        Me.Controls.Add(Me.Txt_Flag)
        Me.Controls.Add(Me.viewR)
        Me.Controls.Add(Me.nmR)
        Me.Controls.Add(Me.tot)
        Me.Controls.Add(Me.viewF)
        Me.Controls.Add(Me.nmF)
        Me.Controls.Add(Me.ey)
        Me.Controls.Add(Me.ex)
        Me.Controls.Add(Me.luF)
        Me.Controls.Add(Me.rc1)
        Me.Controls.Add(Me.canale)
        Me.Controls.Add(Me.OK)
        Me.Controls.Add(Me.Cancel)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.Lbl_Flag)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Location = New System.Drawing.Point(76, 101)
        Me.Name = "m_rdscaFullFR"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ScanReadFullPaperFR"
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region 
End Class
