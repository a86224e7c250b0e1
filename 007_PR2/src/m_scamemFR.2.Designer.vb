Partial Class m_scamemFR
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.memh2R = New System.Windows.Forms.TextBox
		Me.limg2R = New System.Windows.Forms.TextBox
		Me.memh3R = New System.Windows.Forms.TextBox
		Me.memh4R = New System.Windows.Forms.TextBox
		Me.limg3R = New System.Windows.Forms.TextBox
		Me.limg4R = New System.Windows.Forms.TextBox
		Me.memh5R = New System.Windows.Forms.TextBox
		Me.memh6R = New System.Windows.Forms.TextBox
		Me.limg5R = New System.Windows.Forms.TextBox
		Me.limg6R = New System.Windows.Forms.TextBox
		Me.memh7R = New System.Windows.Forms.TextBox
		Me.limg7R = New System.Windows.Forms.TextBox
		Me.memh8R = New System.Windows.Forms.TextBox
		Me.limg8R = New System.Windows.Forms.TextBox
		Me.memh9R = New System.Windows.Forms.TextBox
		Me.limg9R = New System.Windows.Forms.TextBox
		Me.memh1R = New System.Windows.Forms.TextBox
		Me.limg1R = New System.Windows.Forms.TextBox
		Me.Frame2 = New System.Windows.Forms.GroupBox
		Me.scR = New System.Windows.Forms.TextBox
		Me.soR = New System.Windows.Forms.TextBox
		Me.luR = New System.Windows.Forms.TextBox
		Me.CheckR = New System.Windows.Forms.CheckBox
		Me.Label28 = New System.Windows.Forms.Label
		Me.Label5 = New System.Windows.Forms.Label
		Me.Label4 = New System.Windows.Forms.Label
		Me.tot = New System.Windows.Forms.TextBox
		Me.limg9F = New System.Windows.Forms.TextBox
		Me.memh9F = New System.Windows.Forms.TextBox
		Me.limg8F = New System.Windows.Forms.TextBox
		Me.memh8F = New System.Windows.Forms.TextBox
		Me.limg7F = New System.Windows.Forms.TextBox
		Me.memh7F = New System.Windows.Forms.TextBox
		Me.limg6F = New System.Windows.Forms.TextBox
		Me.limg5F = New System.Windows.Forms.TextBox
		Me.memh6F = New System.Windows.Forms.TextBox
		Me.memh5F = New System.Windows.Forms.TextBox
		Me.limg4F = New System.Windows.Forms.TextBox
		Me.limg3F = New System.Windows.Forms.TextBox
		Me.memh4F = New System.Windows.Forms.TextBox
		Me.memh3F = New System.Windows.Forms.TextBox
		Me.limg2F = New System.Windows.Forms.TextBox
		Me.memh2F = New System.Windows.Forms.TextBox
		Me.limg1F = New System.Windows.Forms.TextBox
		Me.view = New System.Windows.Forms.Button
		Me.fl = New System.Windows.Forms.TextBox
		Me.nw = New System.Windows.Forms.TextBox
		Me.memh1F = New System.Windows.Forms.TextBox
		Me.ey = New System.Windows.Forms.TextBox
		Me.ex = New System.Windows.Forms.TextBox
		Me.sy = New System.Windows.Forms.TextBox
		Me.sx = New System.Windows.Forms.TextBox
		Me.soF = New System.Windows.Forms.TextBox
		Me.luF = New System.Windows.Forms.TextBox
		Me.scF = New System.Windows.Forms.TextBox
		Me.rc1 = New System.Windows.Forms.TextBox
		Me.canale = New System.Windows.Forms.TextBox
		Me.OK = New System.Windows.Forms.Button
		Me.Cancel = New System.Windows.Forms.Button
		Me.Frame1 = New System.Windows.Forms.GroupBox
		Me.CheckF = New System.Windows.Forms.CheckBox
		Me.Label27 = New System.Windows.Forms.Label
		Me.Label3 = New System.Windows.Forms.Label
		Me.Label26 = New System.Windows.Forms.Label
		Me.Frame3 = New System.Windows.Forms.GroupBox
		Me.Label13 = New System.Windows.Forms.Label
		Me.Label12 = New System.Windows.Forms.Label
		Me.Label11 = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me.Label30 = New System.Windows.Forms.Label
		Me.Label29 = New System.Windows.Forms.Label
		Me.Label14 = New System.Windows.Forms.Label
		Me.Label25 = New System.Windows.Forms.Label
		Me.Label24 = New System.Windows.Forms.Label
		Me.Label23 = New System.Windows.Forms.Label
		Me.Label22 = New System.Windows.Forms.Label
		Me.Label21 = New System.Windows.Forms.Label
		Me.Label20 = New System.Windows.Forms.Label
		Me.Label19 = New System.Windows.Forms.Label
		Me.Label18 = New System.Windows.Forms.Label
		Me.Label17 = New System.Windows.Forms.Label
		Me.Label16 = New System.Windows.Forms.Label
		Me.Label10 = New System.Windows.Forms.Label
		Me.Label9 = New System.Windows.Forms.Label
		Me.Label8 = New System.Windows.Forms.Label
		Me.Label7 = New System.Windows.Forms.Label
		Me.Label6 = New System.Windows.Forms.Label
		Me.Label15 = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me.Frame2.SuspendLayout()
		Me.Frame1.SuspendLayout()
		Me.Frame3.SuspendLayout()
		Me.SuspendLayout()
		'
		'memh2R
		'
		Me.memh2R.AcceptsReturn = True
		Me.memh2R.BackColor = System.Drawing.SystemColors.Window
		Me.memh2R.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.memh2R.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.memh2R.ForeColor = System.Drawing.SystemColors.WindowText
		Me.memh2R.Location = New System.Drawing.Point(160, 336)
		Me.memh2R.MaxLength = 80
		Me.memh2R.Name = "memh2R"
		Me.memh2R.ReadOnly = True
		Me.memh2R.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.memh2R.Size = New System.Drawing.Size(57, 20)
		Me.memh2R.TabIndex = 87
		Me.memh2R.TabStop = False
		Me.memh2R.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'limg2R
		'
		Me.limg2R.AcceptsReturn = True
		Me.limg2R.BackColor = System.Drawing.SystemColors.Window
		Me.limg2R.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.limg2R.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.limg2R.ForeColor = System.Drawing.SystemColors.WindowText
		Me.limg2R.Location = New System.Drawing.Point(160, 360)
		Me.limg2R.MaxLength = 80
		Me.limg2R.Name = "limg2R"
		Me.limg2R.ReadOnly = True
		Me.limg2R.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.limg2R.Size = New System.Drawing.Size(57, 20)
		Me.limg2R.TabIndex = 86
		Me.limg2R.TabStop = False
		Me.limg2R.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'memh3R
		'
		Me.memh3R.AcceptsReturn = True
		Me.memh3R.BackColor = System.Drawing.SystemColors.Window
		Me.memh3R.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.memh3R.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.memh3R.ForeColor = System.Drawing.SystemColors.WindowText
		Me.memh3R.Location = New System.Drawing.Point(224, 336)
		Me.memh3R.MaxLength = 80
		Me.memh3R.Name = "memh3R"
		Me.memh3R.ReadOnly = True
		Me.memh3R.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.memh3R.Size = New System.Drawing.Size(57, 20)
		Me.memh3R.TabIndex = 85
		Me.memh3R.TabStop = False
		Me.memh3R.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'memh4R
		'
		Me.memh4R.AcceptsReturn = True
		Me.memh4R.BackColor = System.Drawing.SystemColors.Window
		Me.memh4R.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.memh4R.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.memh4R.ForeColor = System.Drawing.SystemColors.WindowText
		Me.memh4R.Location = New System.Drawing.Point(288, 336)
		Me.memh4R.MaxLength = 80
		Me.memh4R.Name = "memh4R"
		Me.memh4R.ReadOnly = True
		Me.memh4R.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.memh4R.Size = New System.Drawing.Size(57, 20)
		Me.memh4R.TabIndex = 84
		Me.memh4R.TabStop = False
		Me.memh4R.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'limg3R
		'
		Me.limg3R.AcceptsReturn = True
		Me.limg3R.BackColor = System.Drawing.SystemColors.Window
		Me.limg3R.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.limg3R.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.limg3R.ForeColor = System.Drawing.SystemColors.WindowText
		Me.limg3R.Location = New System.Drawing.Point(224, 360)
		Me.limg3R.MaxLength = 80
		Me.limg3R.Name = "limg3R"
		Me.limg3R.ReadOnly = True
		Me.limg3R.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.limg3R.Size = New System.Drawing.Size(57, 20)
		Me.limg3R.TabIndex = 83
		Me.limg3R.TabStop = False
		Me.limg3R.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'limg4R
		'
		Me.limg4R.AcceptsReturn = True
		Me.limg4R.BackColor = System.Drawing.SystemColors.Window
		Me.limg4R.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.limg4R.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.limg4R.ForeColor = System.Drawing.SystemColors.WindowText
		Me.limg4R.Location = New System.Drawing.Point(288, 360)
		Me.limg4R.MaxLength = 80
		Me.limg4R.Name = "limg4R"
		Me.limg4R.ReadOnly = True
		Me.limg4R.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.limg4R.Size = New System.Drawing.Size(57, 20)
		Me.limg4R.TabIndex = 82
		Me.limg4R.TabStop = False
		Me.limg4R.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'memh5R
		'
		Me.memh5R.AcceptsReturn = True
		Me.memh5R.BackColor = System.Drawing.SystemColors.Window
		Me.memh5R.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.memh5R.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.memh5R.ForeColor = System.Drawing.SystemColors.WindowText
		Me.memh5R.Location = New System.Drawing.Point(352, 336)
		Me.memh5R.MaxLength = 80
		Me.memh5R.Name = "memh5R"
		Me.memh5R.ReadOnly = True
		Me.memh5R.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.memh5R.Size = New System.Drawing.Size(57, 20)
		Me.memh5R.TabIndex = 81
		Me.memh5R.TabStop = False
		Me.memh5R.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'memh6R
		'
		Me.memh6R.AcceptsReturn = True
		Me.memh6R.BackColor = System.Drawing.SystemColors.Window
		Me.memh6R.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.memh6R.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.memh6R.ForeColor = System.Drawing.SystemColors.WindowText
		Me.memh6R.Location = New System.Drawing.Point(416, 336)
		Me.memh6R.MaxLength = 80
		Me.memh6R.Name = "memh6R"
		Me.memh6R.ReadOnly = True
		Me.memh6R.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.memh6R.Size = New System.Drawing.Size(57, 20)
		Me.memh6R.TabIndex = 80
		Me.memh6R.TabStop = False
		Me.memh6R.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'limg5R
		'
		Me.limg5R.AcceptsReturn = True
		Me.limg5R.BackColor = System.Drawing.SystemColors.Window
		Me.limg5R.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.limg5R.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.limg5R.ForeColor = System.Drawing.SystemColors.WindowText
		Me.limg5R.Location = New System.Drawing.Point(352, 360)
		Me.limg5R.MaxLength = 80
		Me.limg5R.Name = "limg5R"
		Me.limg5R.ReadOnly = True
		Me.limg5R.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.limg5R.Size = New System.Drawing.Size(57, 20)
		Me.limg5R.TabIndex = 79
		Me.limg5R.TabStop = False
		Me.limg5R.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'limg6R
		'
		Me.limg6R.AcceptsReturn = True
		Me.limg6R.BackColor = System.Drawing.SystemColors.Window
		Me.limg6R.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.limg6R.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.limg6R.ForeColor = System.Drawing.SystemColors.WindowText
		Me.limg6R.Location = New System.Drawing.Point(416, 360)
		Me.limg6R.MaxLength = 80
		Me.limg6R.Name = "limg6R"
		Me.limg6R.ReadOnly = True
		Me.limg6R.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.limg6R.Size = New System.Drawing.Size(57, 20)
		Me.limg6R.TabIndex = 78
		Me.limg6R.TabStop = False
		Me.limg6R.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'memh7R
		'
		Me.memh7R.AcceptsReturn = True
		Me.memh7R.BackColor = System.Drawing.SystemColors.Window
		Me.memh7R.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.memh7R.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.memh7R.ForeColor = System.Drawing.SystemColors.WindowText
		Me.memh7R.Location = New System.Drawing.Point(480, 336)
		Me.memh7R.MaxLength = 80
		Me.memh7R.Name = "memh7R"
		Me.memh7R.ReadOnly = True
		Me.memh7R.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.memh7R.Size = New System.Drawing.Size(57, 20)
		Me.memh7R.TabIndex = 77
		Me.memh7R.TabStop = False
		Me.memh7R.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'limg7R
		'
		Me.limg7R.AcceptsReturn = True
		Me.limg7R.BackColor = System.Drawing.SystemColors.Window
		Me.limg7R.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.limg7R.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.limg7R.ForeColor = System.Drawing.SystemColors.WindowText
		Me.limg7R.Location = New System.Drawing.Point(480, 360)
		Me.limg7R.MaxLength = 80
		Me.limg7R.Name = "limg7R"
		Me.limg7R.ReadOnly = True
		Me.limg7R.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.limg7R.Size = New System.Drawing.Size(57, 20)
		Me.limg7R.TabIndex = 76
		Me.limg7R.TabStop = False
		Me.limg7R.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'memh8R
		'
		Me.memh8R.AcceptsReturn = True
		Me.memh8R.BackColor = System.Drawing.SystemColors.Window
		Me.memh8R.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.memh8R.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.memh8R.ForeColor = System.Drawing.SystemColors.WindowText
		Me.memh8R.Location = New System.Drawing.Point(544, 336)
		Me.memh8R.MaxLength = 80
		Me.memh8R.Name = "memh8R"
		Me.memh8R.ReadOnly = True
		Me.memh8R.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.memh8R.Size = New System.Drawing.Size(57, 20)
		Me.memh8R.TabIndex = 75
		Me.memh8R.TabStop = False
		Me.memh8R.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'limg8R
		'
		Me.limg8R.AcceptsReturn = True
		Me.limg8R.BackColor = System.Drawing.SystemColors.Window
		Me.limg8R.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.limg8R.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.limg8R.ForeColor = System.Drawing.SystemColors.WindowText
		Me.limg8R.Location = New System.Drawing.Point(544, 360)
		Me.limg8R.MaxLength = 80
		Me.limg8R.Name = "limg8R"
		Me.limg8R.ReadOnly = True
		Me.limg8R.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.limg8R.Size = New System.Drawing.Size(57, 20)
		Me.limg8R.TabIndex = 74
		Me.limg8R.TabStop = False
		Me.limg8R.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'memh9R
		'
		Me.memh9R.AcceptsReturn = True
		Me.memh9R.BackColor = System.Drawing.SystemColors.Window
		Me.memh9R.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.memh9R.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.memh9R.ForeColor = System.Drawing.SystemColors.WindowText
		Me.memh9R.Location = New System.Drawing.Point(608, 336)
		Me.memh9R.MaxLength = 80
		Me.memh9R.Name = "memh9R"
		Me.memh9R.ReadOnly = True
		Me.memh9R.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.memh9R.Size = New System.Drawing.Size(57, 20)
		Me.memh9R.TabIndex = 73
		Me.memh9R.TabStop = False
		Me.memh9R.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'limg9R
		'
		Me.limg9R.AcceptsReturn = True
		Me.limg9R.BackColor = System.Drawing.SystemColors.Window
		Me.limg9R.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.limg9R.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.limg9R.ForeColor = System.Drawing.SystemColors.WindowText
		Me.limg9R.Location = New System.Drawing.Point(608, 360)
		Me.limg9R.MaxLength = 80
		Me.limg9R.Name = "limg9R"
		Me.limg9R.ReadOnly = True
		Me.limg9R.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.limg9R.Size = New System.Drawing.Size(57, 20)
		Me.limg9R.TabIndex = 72
		Me.limg9R.TabStop = False
		Me.limg9R.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'memh1R
		'
		Me.memh1R.AcceptsReturn = True
		Me.memh1R.BackColor = System.Drawing.SystemColors.Window
		Me.memh1R.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.memh1R.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.memh1R.ForeColor = System.Drawing.SystemColors.WindowText
		Me.memh1R.Location = New System.Drawing.Point(96, 336)
		Me.memh1R.MaxLength = 80
		Me.memh1R.Name = "memh1R"
		Me.memh1R.ReadOnly = True
		Me.memh1R.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.memh1R.Size = New System.Drawing.Size(57, 20)
		Me.memh1R.TabIndex = 71
		Me.memh1R.TabStop = False
		Me.memh1R.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'limg1R
		'
		Me.limg1R.AcceptsReturn = True
		Me.limg1R.BackColor = System.Drawing.SystemColors.Window
		Me.limg1R.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.limg1R.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.limg1R.ForeColor = System.Drawing.SystemColors.WindowText
		Me.limg1R.Location = New System.Drawing.Point(96, 360)
		Me.limg1R.MaxLength = 80
		Me.limg1R.Name = "limg1R"
		Me.limg1R.ReadOnly = True
		Me.limg1R.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.limg1R.Size = New System.Drawing.Size(57, 20)
		Me.limg1R.TabIndex = 70
		Me.limg1R.TabStop = False
		Me.limg1R.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'Frame2
		'
		Me.Frame2.BackColor = System.Drawing.SystemColors.Control
		Me.Frame2.Controls.Add(Me.scR)
		Me.Frame2.Controls.Add(Me.soR)
		Me.Frame2.Controls.Add(Me.luR)
		Me.Frame2.Controls.Add(Me.CheckR)
		Me.Frame2.Controls.Add(Me.Label28)
		Me.Frame2.Controls.Add(Me.Label5)
		Me.Frame2.Controls.Add(Me.Label4)
		Me.Frame2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame2.Location = New System.Drawing.Point(8, 120)
		Me.Frame2.Name = "Frame2"
		Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame2.Size = New System.Drawing.Size(513, 73)
		Me.Frame2.TabIndex = 59
		Me.Frame2.TabStop = False
		Me.Frame2.Text = "Rear Parameters"
		'
		'scR
		'
		Me.scR.AcceptsReturn = True
		Me.scR.BackColor = System.Drawing.SystemColors.Window
		Me.scR.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.scR.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.scR.ForeColor = System.Drawing.SystemColors.WindowText
		Me.scR.Location = New System.Drawing.Point(371, 46)
		Me.scR.MaxLength = 0
		Me.scR.Name = "scR"
		Me.scR.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.scR.Size = New System.Drawing.Size(33, 20)
		Me.scR.TabIndex = 10
		Me.scR.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'soR
		'
		Me.soR.AcceptsReturn = True
		Me.soR.BackColor = System.Drawing.SystemColors.Window
		Me.soR.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.soR.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.soR.ForeColor = System.Drawing.SystemColors.WindowText
		Me.soR.Location = New System.Drawing.Point(424, 16)
		Me.soR.MaxLength = 0
		Me.soR.Name = "soR"
		Me.soR.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.soR.Size = New System.Drawing.Size(33, 20)
		Me.soR.TabIndex = 9
		Me.soR.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'luR
		'
		Me.luR.AcceptsReturn = True
		Me.luR.BackColor = System.Drawing.SystemColors.Window
		Me.luR.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.luR.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.luR.ForeColor = System.Drawing.SystemColors.WindowText
		Me.luR.Location = New System.Drawing.Point(240, 16)
		Me.luR.MaxLength = 0
		Me.luR.Name = "luR"
		Me.luR.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.luR.Size = New System.Drawing.Size(33, 20)
		Me.luR.TabIndex = 8
		Me.luR.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'CheckR
		'
		Me.CheckR.BackColor = System.Drawing.SystemColors.Control
		Me.CheckR.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.CheckR.Cursor = System.Windows.Forms.Cursors.Default
		Me.CheckR.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CheckR.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CheckR.Location = New System.Drawing.Point(16, 16)
		Me.CheckR.Name = "CheckR"
		Me.CheckR.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CheckR.Size = New System.Drawing.Size(65, 17)
		Me.CheckR.TabIndex = 7
		Me.CheckR.Text = "Enable"
		Me.CheckR.UseVisualStyleBackColor = False
		'
		'Label28
		'
		Me.Label28.BackColor = System.Drawing.SystemColors.Control
		Me.Label28.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label28.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label28.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label28.Location = New System.Drawing.Point(16, 48)
		Me.Label28.Name = "Label28"
		Me.Label28.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label28.Size = New System.Drawing.Size(353, 17)
		Me.Label28.TabIndex = 62
		Me.Label28.Text = "Grayscale ( 0=White/Black  1=16 Level of gray 2=256 Level of gray )"
		'
		'Label5
		'
		Me.Label5.BackColor = System.Drawing.SystemColors.Control
		Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label5.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label5.Location = New System.Drawing.Point(312, 16)
		Me.Label5.Name = "Label5"
		Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label5.Size = New System.Drawing.Size(105, 17)
		Me.Label5.TabIndex = 61
		Me.Label5.Text = "Threshold ( 1-255 )"
		'
		'Label4
		'
		Me.Label4.BackColor = System.Drawing.SystemColors.Control
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label4.Location = New System.Drawing.Point(128, 16)
		Me.Label4.Name = "Label4"
		Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label4.Size = New System.Drawing.Size(106, 17)
		Me.Label4.TabIndex = 60
		Me.Label4.Text = "Brightness ( 1-255 )"
		'
		'tot
		'
		Me.tot.AcceptsReturn = True
		Me.tot.BackColor = System.Drawing.SystemColors.Window
		Me.tot.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.tot.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.tot.ForeColor = System.Drawing.SystemColors.WindowText
		Me.tot.Location = New System.Drawing.Point(296, 464)
		Me.tot.MaxLength = 0
		Me.tot.Name = "tot"
		Me.tot.ReadOnly = True
		Me.tot.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.tot.Size = New System.Drawing.Size(33, 20)
		Me.tot.TabIndex = 53
		Me.tot.TabStop = False
		Me.tot.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'limg9F
		'
		Me.limg9F.AcceptsReturn = True
		Me.limg9F.BackColor = System.Drawing.SystemColors.Window
		Me.limg9F.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.limg9F.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.limg9F.ForeColor = System.Drawing.SystemColors.WindowText
		Me.limg9F.Location = New System.Drawing.Point(608, 304)
		Me.limg9F.MaxLength = 80
		Me.limg9F.Name = "limg9F"
		Me.limg9F.ReadOnly = True
		Me.limg9F.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.limg9F.Size = New System.Drawing.Size(57, 20)
		Me.limg9F.TabIndex = 42
		Me.limg9F.TabStop = False
		Me.limg9F.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'memh9F
		'
		Me.memh9F.AcceptsReturn = True
		Me.memh9F.BackColor = System.Drawing.SystemColors.Window
		Me.memh9F.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.memh9F.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.memh9F.ForeColor = System.Drawing.SystemColors.WindowText
		Me.memh9F.Location = New System.Drawing.Point(608, 280)
		Me.memh9F.MaxLength = 80
		Me.memh9F.Name = "memh9F"
		Me.memh9F.ReadOnly = True
		Me.memh9F.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.memh9F.Size = New System.Drawing.Size(57, 20)
		Me.memh9F.TabIndex = 41
		Me.memh9F.TabStop = False
		Me.memh9F.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'limg8F
		'
		Me.limg8F.AcceptsReturn = True
		Me.limg8F.BackColor = System.Drawing.SystemColors.Window
		Me.limg8F.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.limg8F.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.limg8F.ForeColor = System.Drawing.SystemColors.WindowText
		Me.limg8F.Location = New System.Drawing.Point(544, 304)
		Me.limg8F.MaxLength = 80
		Me.limg8F.Name = "limg8F"
		Me.limg8F.ReadOnly = True
		Me.limg8F.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.limg8F.Size = New System.Drawing.Size(57, 20)
		Me.limg8F.TabIndex = 40
		Me.limg8F.TabStop = False
		Me.limg8F.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'memh8F
		'
		Me.memh8F.AcceptsReturn = True
		Me.memh8F.BackColor = System.Drawing.SystemColors.Window
		Me.memh8F.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.memh8F.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.memh8F.ForeColor = System.Drawing.SystemColors.WindowText
		Me.memh8F.Location = New System.Drawing.Point(544, 280)
		Me.memh8F.MaxLength = 80
		Me.memh8F.Name = "memh8F"
		Me.memh8F.ReadOnly = True
		Me.memh8F.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.memh8F.Size = New System.Drawing.Size(57, 20)
		Me.memh8F.TabIndex = 39
		Me.memh8F.TabStop = False
		Me.memh8F.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'limg7F
		'
		Me.limg7F.AcceptsReturn = True
		Me.limg7F.BackColor = System.Drawing.SystemColors.Window
		Me.limg7F.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.limg7F.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.limg7F.ForeColor = System.Drawing.SystemColors.WindowText
		Me.limg7F.Location = New System.Drawing.Point(480, 304)
		Me.limg7F.MaxLength = 80
		Me.limg7F.Name = "limg7F"
		Me.limg7F.ReadOnly = True
		Me.limg7F.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.limg7F.Size = New System.Drawing.Size(57, 20)
		Me.limg7F.TabIndex = 38
		Me.limg7F.TabStop = False
		Me.limg7F.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'memh7F
		'
		Me.memh7F.AcceptsReturn = True
		Me.memh7F.BackColor = System.Drawing.SystemColors.Window
		Me.memh7F.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.memh7F.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.memh7F.ForeColor = System.Drawing.SystemColors.WindowText
		Me.memh7F.Location = New System.Drawing.Point(480, 280)
		Me.memh7F.MaxLength = 80
		Me.memh7F.Name = "memh7F"
		Me.memh7F.ReadOnly = True
		Me.memh7F.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.memh7F.Size = New System.Drawing.Size(57, 20)
		Me.memh7F.TabIndex = 37
		Me.memh7F.TabStop = False
		Me.memh7F.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'limg6F
		'
		Me.limg6F.AcceptsReturn = True
		Me.limg6F.BackColor = System.Drawing.SystemColors.Window
		Me.limg6F.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.limg6F.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.limg6F.ForeColor = System.Drawing.SystemColors.WindowText
		Me.limg6F.Location = New System.Drawing.Point(416, 304)
		Me.limg6F.MaxLength = 80
		Me.limg6F.Name = "limg6F"
		Me.limg6F.ReadOnly = True
		Me.limg6F.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.limg6F.Size = New System.Drawing.Size(57, 20)
		Me.limg6F.TabIndex = 36
		Me.limg6F.TabStop = False
		Me.limg6F.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'limg5F
		'
		Me.limg5F.AcceptsReturn = True
		Me.limg5F.BackColor = System.Drawing.SystemColors.Window
		Me.limg5F.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.limg5F.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.limg5F.ForeColor = System.Drawing.SystemColors.WindowText
		Me.limg5F.Location = New System.Drawing.Point(352, 304)
		Me.limg5F.MaxLength = 80
		Me.limg5F.Name = "limg5F"
		Me.limg5F.ReadOnly = True
		Me.limg5F.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.limg5F.Size = New System.Drawing.Size(57, 20)
		Me.limg5F.TabIndex = 35
		Me.limg5F.TabStop = False
		Me.limg5F.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'memh6F
		'
		Me.memh6F.AcceptsReturn = True
		Me.memh6F.BackColor = System.Drawing.SystemColors.Window
		Me.memh6F.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.memh6F.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.memh6F.ForeColor = System.Drawing.SystemColors.WindowText
		Me.memh6F.Location = New System.Drawing.Point(416, 280)
		Me.memh6F.MaxLength = 80
		Me.memh6F.Name = "memh6F"
		Me.memh6F.ReadOnly = True
		Me.memh6F.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.memh6F.Size = New System.Drawing.Size(57, 20)
		Me.memh6F.TabIndex = 34
		Me.memh6F.TabStop = False
		Me.memh6F.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'memh5F
		'
		Me.memh5F.AcceptsReturn = True
		Me.memh5F.BackColor = System.Drawing.SystemColors.Window
		Me.memh5F.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.memh5F.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.memh5F.ForeColor = System.Drawing.SystemColors.WindowText
		Me.memh5F.Location = New System.Drawing.Point(352, 280)
		Me.memh5F.MaxLength = 80
		Me.memh5F.Name = "memh5F"
		Me.memh5F.ReadOnly = True
		Me.memh5F.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.memh5F.Size = New System.Drawing.Size(57, 20)
		Me.memh5F.TabIndex = 33
		Me.memh5F.TabStop = False
		Me.memh5F.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'limg4F
		'
		Me.limg4F.AcceptsReturn = True
		Me.limg4F.BackColor = System.Drawing.SystemColors.Window
		Me.limg4F.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.limg4F.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.limg4F.ForeColor = System.Drawing.SystemColors.WindowText
		Me.limg4F.Location = New System.Drawing.Point(288, 304)
		Me.limg4F.MaxLength = 80
		Me.limg4F.Name = "limg4F"
		Me.limg4F.ReadOnly = True
		Me.limg4F.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.limg4F.Size = New System.Drawing.Size(57, 20)
		Me.limg4F.TabIndex = 32
		Me.limg4F.TabStop = False
		Me.limg4F.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'limg3F
		'
		Me.limg3F.AcceptsReturn = True
		Me.limg3F.BackColor = System.Drawing.SystemColors.Window
		Me.limg3F.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.limg3F.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.limg3F.ForeColor = System.Drawing.SystemColors.WindowText
		Me.limg3F.Location = New System.Drawing.Point(224, 304)
		Me.limg3F.MaxLength = 80
		Me.limg3F.Name = "limg3F"
		Me.limg3F.ReadOnly = True
		Me.limg3F.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.limg3F.Size = New System.Drawing.Size(57, 20)
		Me.limg3F.TabIndex = 31
		Me.limg3F.TabStop = False
		Me.limg3F.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'memh4F
		'
		Me.memh4F.AcceptsReturn = True
		Me.memh4F.BackColor = System.Drawing.SystemColors.Window
		Me.memh4F.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.memh4F.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.memh4F.ForeColor = System.Drawing.SystemColors.WindowText
		Me.memh4F.Location = New System.Drawing.Point(288, 280)
		Me.memh4F.MaxLength = 80
		Me.memh4F.Name = "memh4F"
		Me.memh4F.ReadOnly = True
		Me.memh4F.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.memh4F.Size = New System.Drawing.Size(57, 20)
		Me.memh4F.TabIndex = 30
		Me.memh4F.TabStop = False
		Me.memh4F.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'memh3F
		'
		Me.memh3F.AcceptsReturn = True
		Me.memh3F.BackColor = System.Drawing.SystemColors.Window
		Me.memh3F.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.memh3F.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.memh3F.ForeColor = System.Drawing.SystemColors.WindowText
		Me.memh3F.Location = New System.Drawing.Point(224, 280)
		Me.memh3F.MaxLength = 80
		Me.memh3F.Name = "memh3F"
		Me.memh3F.ReadOnly = True
		Me.memh3F.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.memh3F.Size = New System.Drawing.Size(57, 20)
		Me.memh3F.TabIndex = 29
		Me.memh3F.TabStop = False
		Me.memh3F.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'limg2F
		'
		Me.limg2F.AcceptsReturn = True
		Me.limg2F.BackColor = System.Drawing.SystemColors.Window
		Me.limg2F.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.limg2F.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.limg2F.ForeColor = System.Drawing.SystemColors.WindowText
		Me.limg2F.Location = New System.Drawing.Point(160, 304)
		Me.limg2F.MaxLength = 80
		Me.limg2F.Name = "limg2F"
		Me.limg2F.ReadOnly = True
		Me.limg2F.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.limg2F.Size = New System.Drawing.Size(57, 20)
		Me.limg2F.TabIndex = 28
		Me.limg2F.TabStop = False
		Me.limg2F.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'memh2F
		'
		Me.memh2F.AcceptsReturn = True
		Me.memh2F.BackColor = System.Drawing.SystemColors.Window
		Me.memh2F.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.memh2F.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.memh2F.ForeColor = System.Drawing.SystemColors.WindowText
		Me.memh2F.Location = New System.Drawing.Point(160, 280)
		Me.memh2F.MaxLength = 80
		Me.memh2F.Name = "memh2F"
		Me.memh2F.ReadOnly = True
		Me.memh2F.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.memh2F.Size = New System.Drawing.Size(57, 20)
		Me.memh2F.TabIndex = 27
		Me.memh2F.TabStop = False
		Me.memh2F.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'limg1F
		'
		Me.limg1F.AcceptsReturn = True
		Me.limg1F.BackColor = System.Drawing.SystemColors.Window
		Me.limg1F.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.limg1F.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.limg1F.ForeColor = System.Drawing.SystemColors.WindowText
		Me.limg1F.Location = New System.Drawing.Point(96, 304)
		Me.limg1F.MaxLength = 80
		Me.limg1F.Name = "limg1F"
		Me.limg1F.ReadOnly = True
		Me.limg1F.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.limg1F.Size = New System.Drawing.Size(57, 20)
		Me.limg1F.TabIndex = 26
		Me.limg1F.TabStop = False
		Me.limg1F.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'view
		'
		Me.view.BackColor = System.Drawing.SystemColors.Control
		Me.view.Cursor = System.Windows.Forms.Cursors.Default
		Me.view.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.view.ForeColor = System.Drawing.SystemColors.ControlText
		Me.view.Location = New System.Drawing.Point(512, 448)
		Me.view.Name = "view"
		Me.view.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.view.Size = New System.Drawing.Size(65, 41)
		Me.view.TabIndex = 16
		Me.view.Text = "View Image"
		Me.view.UseVisualStyleBackColor = False
		'
		'fl
		'
		Me.fl.AcceptsReturn = True
		Me.fl.BackColor = System.Drawing.SystemColors.Window
		Me.fl.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.fl.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fl.ForeColor = System.Drawing.SystemColors.WindowText
		Me.fl.Location = New System.Drawing.Point(632, 16)
		Me.fl.MaxLength = 0
		Me.fl.Name = "fl"
		Me.fl.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fl.Size = New System.Drawing.Size(33, 20)
		Me.fl.TabIndex = 2
		Me.fl.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'nw
		'
		Me.nw.AcceptsReturn = True
		Me.nw.BackColor = System.Drawing.SystemColors.Window
		Me.nw.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.nw.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.nw.ForeColor = System.Drawing.SystemColors.WindowText
		Me.nw.Location = New System.Drawing.Point(352, 16)
		Me.nw.MaxLength = 0
		Me.nw.Name = "nw"
		Me.nw.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.nw.Size = New System.Drawing.Size(33, 20)
		Me.nw.TabIndex = 1
		Me.nw.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'memh1F
		'
		Me.memh1F.AcceptsReturn = True
		Me.memh1F.BackColor = System.Drawing.SystemColors.Window
		Me.memh1F.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.memh1F.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.memh1F.ForeColor = System.Drawing.SystemColors.WindowText
		Me.memh1F.Location = New System.Drawing.Point(96, 280)
		Me.memh1F.MaxLength = 80
		Me.memh1F.Name = "memh1F"
		Me.memh1F.ReadOnly = True
		Me.memh1F.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.memh1F.Size = New System.Drawing.Size(57, 20)
		Me.memh1F.TabIndex = 22
		Me.memh1F.TabStop = False
		Me.memh1F.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'ey
		'
		Me.ey.AcceptsReturn = True
		Me.ey.BackColor = System.Drawing.SystemColors.Window
		Me.ey.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.ey.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ey.ForeColor = System.Drawing.SystemColors.WindowText
		Me.ey.Location = New System.Drawing.Point(480, 216)
		Me.ey.MaxLength = 0
		Me.ey.Name = "ey"
		Me.ey.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ey.Size = New System.Drawing.Size(33, 20)
		Me.ey.TabIndex = 14
		Me.ey.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'ex
		'
		Me.ex.AcceptsReturn = True
		Me.ex.BackColor = System.Drawing.SystemColors.Window
		Me.ex.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.ex.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ex.ForeColor = System.Drawing.SystemColors.WindowText
		Me.ex.Location = New System.Drawing.Point(328, 216)
		Me.ex.MaxLength = 0
		Me.ex.Name = "ex"
		Me.ex.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ex.Size = New System.Drawing.Size(33, 20)
		Me.ex.TabIndex = 13
		Me.ex.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'sy
		'
		Me.sy.AcceptsReturn = True
		Me.sy.BackColor = System.Drawing.SystemColors.Window
		Me.sy.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.sy.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.sy.ForeColor = System.Drawing.SystemColors.WindowText
		Me.sy.Location = New System.Drawing.Point(168, 216)
		Me.sy.MaxLength = 0
		Me.sy.Name = "sy"
		Me.sy.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.sy.Size = New System.Drawing.Size(33, 20)
		Me.sy.TabIndex = 12
		Me.sy.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'sx
		'
		Me.sx.AcceptsReturn = True
		Me.sx.BackColor = System.Drawing.SystemColors.Window
		Me.sx.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.sx.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.sx.ForeColor = System.Drawing.SystemColors.WindowText
		Me.sx.Location = New System.Drawing.Point(64, 216)
		Me.sx.MaxLength = 0
		Me.sx.Name = "sx"
		Me.sx.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.sx.Size = New System.Drawing.Size(33, 20)
		Me.sx.TabIndex = 11
		Me.sx.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'soF
		'
		Me.soF.AcceptsReturn = True
		Me.soF.BackColor = System.Drawing.SystemColors.Window
		Me.soF.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.soF.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.soF.ForeColor = System.Drawing.SystemColors.WindowText
		Me.soF.Location = New System.Drawing.Point(432, 56)
		Me.soF.MaxLength = 0
		Me.soF.Name = "soF"
		Me.soF.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.soF.Size = New System.Drawing.Size(33, 20)
		Me.soF.TabIndex = 5
		Me.soF.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'luF
		'
		Me.luF.AcceptsReturn = True
		Me.luF.BackColor = System.Drawing.SystemColors.Window
		Me.luF.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.luF.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.luF.ForeColor = System.Drawing.SystemColors.WindowText
		Me.luF.Location = New System.Drawing.Point(248, 56)
		Me.luF.MaxLength = 0
		Me.luF.Name = "luF"
		Me.luF.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.luF.Size = New System.Drawing.Size(33, 20)
		Me.luF.TabIndex = 4
		Me.luF.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'scF
		'
		Me.scF.AcceptsReturn = True
		Me.scF.BackColor = System.Drawing.SystemColors.Window
		Me.scF.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.scF.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.scF.ForeColor = System.Drawing.SystemColors.WindowText
		Me.scF.Location = New System.Drawing.Point(371, 48)
		Me.scF.MaxLength = 0
		Me.scF.Name = "scF"
		Me.scF.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.scF.Size = New System.Drawing.Size(33, 20)
		Me.scF.TabIndex = 6
		Me.scF.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'rc1
		'
		Me.rc1.AcceptsReturn = True
		Me.rc1.BackColor = System.Drawing.SystemColors.Window
		Me.rc1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.rc1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.rc1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.rc1.Location = New System.Drawing.Point(8, 464)
		Me.rc1.MaxLength = 0
		Me.rc1.Name = "rc1"
		Me.rc1.ReadOnly = True
		Me.rc1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.rc1.Size = New System.Drawing.Size(241, 20)
		Me.rc1.TabIndex = 20
		Me.rc1.TabStop = False
		Me.rc1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'canale
		'
		Me.canale.AcceptsReturn = True
		Me.canale.BackColor = System.Drawing.SystemColors.Window
		Me.canale.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.canale.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.canale.ForeColor = System.Drawing.SystemColors.WindowText
		Me.canale.Location = New System.Drawing.Point(131, 13)
		Me.canale.MaxLength = 0
		Me.canale.Name = "canale"
		Me.canale.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.canale.Size = New System.Drawing.Size(65, 20)
		Me.canale.TabIndex = 0
		Me.canale.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'OK
		'
		Me.OK.BackColor = System.Drawing.SystemColors.Control
		Me.OK.Cursor = System.Windows.Forms.Cursors.Default
		Me.OK.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.OK.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OK.Location = New System.Drawing.Point(424, 448)
		Me.OK.Name = "OK"
		Me.OK.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OK.Size = New System.Drawing.Size(65, 41)
		Me.OK.TabIndex = 15
		Me.OK.Text = "OK"
		Me.OK.UseVisualStyleBackColor = False
		'
		'Cancel
		'
		Me.Cancel.BackColor = System.Drawing.SystemColors.Control
		Me.Cancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.Cancel.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Cancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Cancel.Location = New System.Drawing.Point(600, 448)
		Me.Cancel.Name = "Cancel"
		Me.Cancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Cancel.Size = New System.Drawing.Size(65, 41)
		Me.Cancel.TabIndex = 18
		Me.Cancel.Text = "Cancel"
		Me.Cancel.UseVisualStyleBackColor = False
		'
		'Frame1
		'
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Controls.Add(Me.CheckF)
		Me.Frame1.Controls.Add(Me.Label27)
		Me.Frame1.Controls.Add(Me.Label3)
		Me.Frame1.Controls.Add(Me.Label26)
		Me.Frame1.Controls.Add(Me.scF)
		Me.Frame1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(8, 40)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(513, 73)
		Me.Frame1.TabIndex = 55
		Me.Frame1.TabStop = False
		Me.Frame1.Text = "Front Parameters"
		'
		'CheckF
		'
		Me.CheckF.BackColor = System.Drawing.SystemColors.Control
		Me.CheckF.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.CheckF.Cursor = System.Windows.Forms.Cursors.Default
		Me.CheckF.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CheckF.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CheckF.Location = New System.Drawing.Point(16, 16)
		Me.CheckF.Name = "CheckF"
		Me.CheckF.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CheckF.Size = New System.Drawing.Size(65, 17)
		Me.CheckF.TabIndex = 3
		Me.CheckF.Text = "Enable"
		Me.CheckF.UseVisualStyleBackColor = False
		'
		'Label27
		'
		Me.Label27.BackColor = System.Drawing.SystemColors.Control
		Me.Label27.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label27.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label27.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label27.Location = New System.Drawing.Point(312, 16)
		Me.Label27.Name = "Label27"
		Me.Label27.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label27.Size = New System.Drawing.Size(105, 17)
		Me.Label27.TabIndex = 58
		Me.Label27.Text = "Threshold ( 1-255 )"
		'
		'Label3
		'
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(128, 16)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(106, 17)
		Me.Label3.TabIndex = 57
		Me.Label3.Text = "Brightness ( 1-255 )"
		'
		'Label26
		'
		Me.Label26.BackColor = System.Drawing.SystemColors.Control
		Me.Label26.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label26.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label26.Location = New System.Drawing.Point(16, 48)
		Me.Label26.Name = "Label26"
		Me.Label26.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label26.Size = New System.Drawing.Size(349, 17)
		Me.Label26.TabIndex = 56
		Me.Label26.Text = "Grayscale ( 0=White/Black  1=16 Level of gray 2=256 Level of gray )"
		'
		'Frame3
		'
		Me.Frame3.BackColor = System.Drawing.SystemColors.Control
		Me.Frame3.Controls.Add(Me.Label13)
		Me.Frame3.Controls.Add(Me.Label12)
		Me.Frame3.Controls.Add(Me.Label11)
		Me.Frame3.Controls.Add(Me.Label2)
		Me.Frame3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame3.Location = New System.Drawing.Point(8, 200)
		Me.Frame3.Name = "Frame3"
		Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame3.Size = New System.Drawing.Size(513, 41)
		Me.Frame3.TabIndex = 63
		Me.Frame3.TabStop = False
		Me.Frame3.Text = "Window parameters"
		'
		'Label13
		'
		Me.Label13.BackColor = System.Drawing.SystemColors.Control
		Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label13.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label13.Location = New System.Drawing.Point(359, 16)
		Me.Label13.Name = "Label13"
		Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label13.Size = New System.Drawing.Size(107, 17)
		Me.Label13.TabIndex = 67
		Me.Label13.Text = "End Y ( max 2376 )"
		Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Label12
		'
		Me.Label12.BackColor = System.Drawing.SystemColors.Control
		Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label12.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label12.Location = New System.Drawing.Point(216, 16)
		Me.Label12.Name = "Label12"
		Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label12.Size = New System.Drawing.Size(105, 17)
		Me.Label12.TabIndex = 66
		Me.Label12.Text = "End X ( max 1680 )"
		Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Label11
		'
		Me.Label11.BackColor = System.Drawing.SystemColors.Control
		Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label11.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label11.Location = New System.Drawing.Point(120, 16)
		Me.Label11.Name = "Label11"
		Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label11.Size = New System.Drawing.Size(41, 17)
		Me.Label11.TabIndex = 65
		Me.Label11.Text = "Start Y"
		Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Label2
		'
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(16, 16)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(41, 17)
		Me.Label2.TabIndex = 64
		Me.Label2.Text = "Start X"
		Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Label30
		'
		Me.Label30.BackColor = System.Drawing.SystemColors.Control
		Me.Label30.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label30.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label30.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label30.Location = New System.Drawing.Point(248, 256)
		Me.Label30.Name = "Label30"
		Me.Label30.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label30.Size = New System.Drawing.Size(209, 17)
		Me.Label30.TabIndex = 88
		Me.Label30.Text = "--------------- Output Values ---------------"
		'
		'Label29
		'
		Me.Label29.BackColor = System.Drawing.SystemColors.Control
		Me.Label29.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label29.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label29.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label29.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.Label29.Location = New System.Drawing.Point(8, 360)
		Me.Label29.Name = "Label29"
		Me.Label29.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label29.Size = New System.Drawing.Size(89, 17)
		Me.Label29.TabIndex = 69
		Me.Label29.Text = "Img. length Rear"
		'
		'Label14
		'
		Me.Label14.BackColor = System.Drawing.SystemColors.Control
		Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label14.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label14.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.Label14.Location = New System.Drawing.Point(0, 336)
		Me.Label14.Name = "Label14"
		Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label14.Size = New System.Drawing.Size(97, 17)
		Me.Label14.TabIndex = 68
		Me.Label14.Text = "Mem. handle Rear"
		Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label25
		'
		Me.Label25.BackColor = System.Drawing.SystemColors.Control
		Me.Label25.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label25.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label25.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label25.Location = New System.Drawing.Point(272, 440)
		Me.Label25.Name = "Label25"
		Me.Label25.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label25.Size = New System.Drawing.Size(113, 17)
		Me.Label25.TabIndex = 54
		Me.Label25.Text = "Execution time in sec."
		Me.Label25.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Label24
		'
		Me.Label24.BackColor = System.Drawing.SystemColors.Control
		Me.Label24.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label24.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label24.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label24.Location = New System.Drawing.Point(632, 392)
		Me.Label24.Name = "Label24"
		Me.Label24.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label24.Size = New System.Drawing.Size(9, 17)
		Me.Label24.TabIndex = 52
		Me.Label24.Text = "9"
		Me.Label24.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Label23
		'
		Me.Label23.BackColor = System.Drawing.SystemColors.Control
		Me.Label23.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label23.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label23.Location = New System.Drawing.Point(568, 392)
		Me.Label23.Name = "Label23"
		Me.Label23.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label23.Size = New System.Drawing.Size(9, 17)
		Me.Label23.TabIndex = 51
		Me.Label23.Text = "8"
		Me.Label23.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Label22
		'
		Me.Label22.BackColor = System.Drawing.SystemColors.Control
		Me.Label22.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label22.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label22.Location = New System.Drawing.Point(504, 392)
		Me.Label22.Name = "Label22"
		Me.Label22.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label22.Size = New System.Drawing.Size(9, 17)
		Me.Label22.TabIndex = 50
		Me.Label22.Text = "7"
		Me.Label22.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Label21
		'
		Me.Label21.BackColor = System.Drawing.SystemColors.Control
		Me.Label21.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label21.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label21.Location = New System.Drawing.Point(440, 392)
		Me.Label21.Name = "Label21"
		Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label21.Size = New System.Drawing.Size(9, 17)
		Me.Label21.TabIndex = 49
		Me.Label21.Text = "6"
		Me.Label21.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Label20
		'
		Me.Label20.BackColor = System.Drawing.SystemColors.Control
		Me.Label20.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label20.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label20.Location = New System.Drawing.Point(376, 392)
		Me.Label20.Name = "Label20"
		Me.Label20.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label20.Size = New System.Drawing.Size(9, 17)
		Me.Label20.TabIndex = 48
		Me.Label20.Text = "5"
		Me.Label20.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Label19
		'
		Me.Label19.BackColor = System.Drawing.SystemColors.Control
		Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label19.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label19.Location = New System.Drawing.Point(312, 392)
		Me.Label19.Name = "Label19"
		Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label19.Size = New System.Drawing.Size(9, 17)
		Me.Label19.TabIndex = 47
		Me.Label19.Text = "4"
		Me.Label19.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Label18
		'
		Me.Label18.BackColor = System.Drawing.SystemColors.Control
		Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label18.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label18.Location = New System.Drawing.Point(248, 392)
		Me.Label18.Name = "Label18"
		Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label18.Size = New System.Drawing.Size(9, 17)
		Me.Label18.TabIndex = 46
		Me.Label18.Text = "3"
		Me.Label18.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Label17
		'
		Me.Label17.BackColor = System.Drawing.SystemColors.Control
		Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label17.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label17.Location = New System.Drawing.Point(184, 392)
		Me.Label17.Name = "Label17"
		Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label17.Size = New System.Drawing.Size(9, 17)
		Me.Label17.TabIndex = 45
		Me.Label17.Text = "2"
		Me.Label17.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Label16
		'
		Me.Label16.BackColor = System.Drawing.SystemColors.Control
		Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label16.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label16.Location = New System.Drawing.Point(120, 392)
		Me.Label16.Name = "Label16"
		Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label16.Size = New System.Drawing.Size(9, 17)
		Me.Label16.TabIndex = 44
		Me.Label16.Text = "1"
		Me.Label16.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Label10
		'
		Me.Label10.BackColor = System.Drawing.SystemColors.Control
		Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label10.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label10.Location = New System.Drawing.Point(27, 392)
		Me.Label10.Name = "Label10"
		Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label10.Size = New System.Drawing.Size(70, 17)
		Me.Label10.TabIndex = 43
		Me.Label10.Text = "Window N."
		Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Label9
		'
		Me.Label9.BackColor = System.Drawing.SystemColors.Control
		Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label9.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label9.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.Label9.Location = New System.Drawing.Point(8, 304)
		Me.Label9.Name = "Label9"
		Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label9.Size = New System.Drawing.Size(89, 17)
		Me.Label9.TabIndex = 25
		Me.Label9.Text = "Img. length Front"
		'
		'Label8
		'
		Me.Label8.BackColor = System.Drawing.SystemColors.Control
		Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label8.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label8.Location = New System.Drawing.Point(391, 16)
		Me.Label8.Name = "Label8"
		Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label8.Size = New System.Drawing.Size(241, 17)
		Me.Label8.TabIndex = 24
		Me.Label8.Text = "Flag ( 0=last/single window  1=more windows )"
		Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Label7
		'
		Me.Label7.BackColor = System.Drawing.SystemColors.Control
		Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label7.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label7.Location = New System.Drawing.Point(215, 16)
		Me.Label7.Name = "Label7"
		Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label7.Size = New System.Drawing.Size(130, 17)
		Me.Label7.TabIndex = 23
		Me.Label7.Text = "Windows number ( 1-9 )"
		Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Label6
		'
		Me.Label6.BackColor = System.Drawing.SystemColors.Control
		Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label6.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label6.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.Label6.Location = New System.Drawing.Point(0, 280)
		Me.Label6.Name = "Label6"
		Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label6.Size = New System.Drawing.Size(97, 17)
		Me.Label6.TabIndex = 21
		Me.Label6.Text = "Mem. handle Front"
		'
		'Label15
		'
		Me.Label15.BackColor = System.Drawing.SystemColors.Control
		Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label15.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label15.Location = New System.Drawing.Point(96, 440)
		Me.Label15.Name = "Label15"
		Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label15.Size = New System.Drawing.Size(41, 17)
		Me.Label15.TabIndex = 19
		Me.Label15.Text = "Reply"
		Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(8, 16)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(129, 17)
		Me.Label1.TabIndex = 17
		Me.Label1.Text = "Channel ( USBxx )"
		Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'm_scamemFR
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(682, 492)
		Me.Controls.Add(Me.memh2R)
		Me.Controls.Add(Me.limg2R)
		Me.Controls.Add(Me.memh3R)
		Me.Controls.Add(Me.memh4R)
		Me.Controls.Add(Me.limg3R)
		Me.Controls.Add(Me.limg4R)
		Me.Controls.Add(Me.memh5R)
		Me.Controls.Add(Me.memh6R)
		Me.Controls.Add(Me.limg5R)
		Me.Controls.Add(Me.limg6R)
		Me.Controls.Add(Me.memh7R)
		Me.Controls.Add(Me.limg7R)
		Me.Controls.Add(Me.memh8R)
		Me.Controls.Add(Me.limg8R)
		Me.Controls.Add(Me.memh9R)
		Me.Controls.Add(Me.limg9R)
		Me.Controls.Add(Me.memh1R)
		Me.Controls.Add(Me.limg1R)
		Me.Controls.Add(Me.Frame2)
		Me.Controls.Add(Me.tot)
		Me.Controls.Add(Me.limg9F)
		Me.Controls.Add(Me.memh9F)
		Me.Controls.Add(Me.limg8F)
		Me.Controls.Add(Me.memh8F)
		Me.Controls.Add(Me.limg7F)
		Me.Controls.Add(Me.memh7F)
		Me.Controls.Add(Me.limg6F)
		Me.Controls.Add(Me.limg5F)
		Me.Controls.Add(Me.memh6F)
		Me.Controls.Add(Me.memh5F)
		Me.Controls.Add(Me.limg4F)
		Me.Controls.Add(Me.limg3F)
		Me.Controls.Add(Me.memh4F)
		Me.Controls.Add(Me.memh3F)
		Me.Controls.Add(Me.limg2F)
		Me.Controls.Add(Me.memh2F)
		Me.Controls.Add(Me.limg1F)
		Me.Controls.Add(Me.view)
		Me.Controls.Add(Me.fl)
		Me.Controls.Add(Me.nw)
		Me.Controls.Add(Me.memh1F)
		Me.Controls.Add(Me.ey)
		Me.Controls.Add(Me.ex)
		Me.Controls.Add(Me.sy)
		Me.Controls.Add(Me.sx)
		Me.Controls.Add(Me.soF)
		Me.Controls.Add(Me.luF)
		Me.Controls.Add(Me.rc1)
		Me.Controls.Add(Me.canale)
		Me.Controls.Add(Me.OK)
		Me.Controls.Add(Me.Cancel)
		Me.Controls.Add(Me.Frame1)
		Me.Controls.Add(Me.Frame3)
		Me.Controls.Add(Me.Label30)
		Me.Controls.Add(Me.Label29)
		Me.Controls.Add(Me.Label14)
		Me.Controls.Add(Me.Label25)
		Me.Controls.Add(Me.Label24)
		Me.Controls.Add(Me.Label23)
		Me.Controls.Add(Me.Label22)
		Me.Controls.Add(Me.Label21)
		Me.Controls.Add(Me.Label20)
		Me.Controls.Add(Me.Label19)
		Me.Controls.Add(Me.Label18)
		Me.Controls.Add(Me.Label17)
		Me.Controls.Add(Me.Label16)
		Me.Controls.Add(Me.Label10)
		Me.Controls.Add(Me.Label9)
		Me.Controls.Add(Me.Label8)
		Me.Controls.Add(Me.Label7)
		Me.Controls.Add(Me.Label6)
		Me.Controls.Add(Me.Label15)
		Me.Controls.Add(Me.Label1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Location = New System.Drawing.Point(76, 101)
		Me.Name = "m_scamemFR"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "ScanReadMemFR"
		Me.Frame2.ResumeLayout(False)
		Me.Frame2.PerformLayout()
		Me.Frame1.ResumeLayout(False)
		Me.Frame1.PerformLayout()
		Me.Frame3.ResumeLayout(False)
		Me.ResumeLayout(False)
		Me.PerformLayout()

    End Sub
#End Region 
End Class
