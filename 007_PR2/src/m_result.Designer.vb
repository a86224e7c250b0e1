<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class m_result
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
	Public WithEvents tot As System.Windows.Forms.TextBox
	Public WithEvents vers As System.Windows.Forms.TextBox
	Public WithEvents Command3 As System.Windows.Forms.Button
	Public WithEvents ind As System.Windows.Forms.TextBox
	Public WithEvents Command2 As System.Windows.Forms.Button
	Public WithEvents lin_num As System.Windows.Forms.TextBox
	Public WithEvents lin_count As System.Windows.Forms.TextBox
	Public WithEvents str_rej As System.Windows.Forms.TextBox
	Public WithEvents str_read As System.Windows.Forms.TextBox
	Public WithEvents ll_cam As System.Windows.Forms.TextBox
	Public WithEvents ty_cam As System.Windows.Forms.TextBox
	Public WithEvents id_cam As System.Windows.Forms.TextBox
	Public WithEvents Exit_Renamed As System.Windows.Forms.Button
	Public WithEvents risp As System.Windows.Forms.TextBox
	Public WithEvents stat As System.Windows.Forms.TextBox
	Public WithEvents num_cam As System.Windows.Forms.TextBox
	Public WithEvents Label13 As System.Windows.Forms.Label
	Public WithEvents Label12 As System.Windows.Forms.Label
	Public WithEvents Label11 As System.Windows.Forms.Label
	Public WithEvents Label10 As System.Windows.Forms.Label
	Public WithEvents Label9 As System.Windows.Forms.Label
	Public WithEvents Label8 As System.Windows.Forms.Label
	Public WithEvents Label7 As System.Windows.Forms.Label
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents num_camp As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.tot = New System.Windows.Forms.TextBox
        Me.vers = New System.Windows.Forms.TextBox
        Me.Command3 = New System.Windows.Forms.Button
        Me.ind = New System.Windows.Forms.TextBox
        Me.Command2 = New System.Windows.Forms.Button
        Me.lin_num = New System.Windows.Forms.TextBox
        Me.lin_count = New System.Windows.Forms.TextBox
        Me.str_rej = New System.Windows.Forms.TextBox
        Me.str_read = New System.Windows.Forms.TextBox
        Me.ll_cam = New System.Windows.Forms.TextBox
        Me.ty_cam = New System.Windows.Forms.TextBox
        Me.id_cam = New System.Windows.Forms.TextBox
        Me.Exit_Renamed = New System.Windows.Forms.Button
        Me.risp = New System.Windows.Forms.TextBox
        Me.stat = New System.Windows.Forms.TextBox
        Me.num_cam = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.num_camp = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'tot
        '
        Me.tot.AcceptsReturn = True
        Me.tot.BackColor = System.Drawing.SystemColors.Window
        Me.tot.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.tot.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tot.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tot.Location = New System.Drawing.Point(536, 336)
        Me.tot.MaxLength = 0
        Me.tot.Name = "tot"
        Me.tot.ReadOnly = True
        Me.tot.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tot.Size = New System.Drawing.Size(33, 20)
        Me.tot.TabIndex = 28
        Me.tot.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'vers
        '
        Me.vers.AcceptsReturn = True
        Me.vers.BackColor = System.Drawing.SystemColors.Window
        Me.vers.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.vers.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.vers.ForeColor = System.Drawing.SystemColors.WindowText
        Me.vers.Location = New System.Drawing.Point(104, 48)
        Me.vers.MaxLength = 0
        Me.vers.Name = "vers"
        Me.vers.ReadOnly = True
        Me.vers.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.vers.Size = New System.Drawing.Size(89, 20)
        Me.vers.TabIndex = 27
        Me.vers.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Command3
        '
        Me.Command3.BackColor = System.Drawing.SystemColors.Control
        Me.Command3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command3.Location = New System.Drawing.Point(64, 392)
        Me.Command3.Name = "Command3"
        Me.Command3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command3.Size = New System.Drawing.Size(65, 25)
        Me.Command3.TabIndex = 26
        Me.Command3.Text = "Previous"
        Me.Command3.UseVisualStyleBackColor = False
        '
        'ind
        '
        Me.ind.AcceptsReturn = True
        Me.ind.BackColor = System.Drawing.SystemColors.Window
        Me.ind.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.ind.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ind.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ind.Location = New System.Drawing.Point(384, 88)
        Me.ind.MaxLength = 0
        Me.ind.Name = "ind"
        Me.ind.ReadOnly = True
        Me.ind.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ind.Size = New System.Drawing.Size(33, 20)
        Me.ind.TabIndex = 25
        Me.ind.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Command2
        '
        Me.Command2.BackColor = System.Drawing.SystemColors.Control
        Me.Command2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command2.Location = New System.Drawing.Point(272, 392)
        Me.Command2.Name = "Command2"
        Me.Command2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command2.Size = New System.Drawing.Size(65, 25)
        Me.Command2.TabIndex = 24
        Me.Command2.Text = "Next"
        Me.Command2.UseVisualStyleBackColor = False
        '
        'lin_num
        '
        Me.lin_num.AcceptsReturn = True
        Me.lin_num.BackColor = System.Drawing.SystemColors.Window
        Me.lin_num.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.lin_num.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lin_num.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lin_num.Location = New System.Drawing.Point(296, 168)
        Me.lin_num.MaxLength = 0
        Me.lin_num.Name = "lin_num"
        Me.lin_num.ReadOnly = True
        Me.lin_num.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lin_num.Size = New System.Drawing.Size(33, 20)
        Me.lin_num.TabIndex = 21
        Me.lin_num.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lin_count
        '
        Me.lin_count.AcceptsReturn = True
        Me.lin_count.BackColor = System.Drawing.SystemColors.Window
        Me.lin_count.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.lin_count.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lin_count.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lin_count.Location = New System.Drawing.Point(136, 168)
        Me.lin_count.MaxLength = 0
        Me.lin_count.Name = "lin_count"
        Me.lin_count.ReadOnly = True
        Me.lin_count.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lin_count.Size = New System.Drawing.Size(33, 20)
        Me.lin_count.TabIndex = 19
        Me.lin_count.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'str_rej
        '
        Me.str_rej.AcceptsReturn = True
        Me.str_rej.BackColor = System.Drawing.SystemColors.Window
        Me.str_rej.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.str_rej.ForeColor = System.Drawing.SystemColors.WindowText
        Me.str_rej.Location = New System.Drawing.Point(104, 256)
        Me.str_rej.MaxLength = 0
        Me.str_rej.Name = "str_rej"
        Me.str_rej.ReadOnly = True
        Me.str_rej.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.str_rej.Size = New System.Drawing.Size(513, 20)
        Me.str_rej.TabIndex = 17
        '
        'str_read
        '
        Me.str_read.AcceptsReturn = True
        Me.str_read.BackColor = System.Drawing.SystemColors.Window
        Me.str_read.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.str_read.ForeColor = System.Drawing.SystemColors.WindowText
        Me.str_read.Location = New System.Drawing.Point(104, 216)
        Me.str_read.MaxLength = 0
        Me.str_read.Name = "str_read"
        Me.str_read.ReadOnly = True
        Me.str_read.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.str_read.Size = New System.Drawing.Size(513, 20)
        Me.str_read.TabIndex = 15
        '
        'll_cam
        '
        Me.ll_cam.AcceptsReturn = True
        Me.ll_cam.BackColor = System.Drawing.SystemColors.Window
        Me.ll_cam.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.ll_cam.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ll_cam.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ll_cam.Location = New System.Drawing.Point(528, 128)
        Me.ll_cam.MaxLength = 0
        Me.ll_cam.Name = "ll_cam"
        Me.ll_cam.ReadOnly = True
        Me.ll_cam.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ll_cam.Size = New System.Drawing.Size(33, 20)
        Me.ll_cam.TabIndex = 13
        Me.ll_cam.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ty_cam
        '
        Me.ty_cam.AcceptsReturn = True
        Me.ty_cam.BackColor = System.Drawing.SystemColors.Window
        Me.ty_cam.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.ty_cam.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ty_cam.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ty_cam.Location = New System.Drawing.Point(288, 128)
        Me.ty_cam.MaxLength = 0
        Me.ty_cam.Name = "ty_cam"
        Me.ty_cam.ReadOnly = True
        Me.ty_cam.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ty_cam.Size = New System.Drawing.Size(89, 20)
        Me.ty_cam.TabIndex = 11
        Me.ty_cam.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'id_cam
        '
        Me.id_cam.AcceptsReturn = True
        Me.id_cam.BackColor = System.Drawing.SystemColors.Window
        Me.id_cam.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.id_cam.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.id_cam.ForeColor = System.Drawing.SystemColors.WindowText
        Me.id_cam.Location = New System.Drawing.Point(144, 128)
        Me.id_cam.MaxLength = 0
        Me.id_cam.Name = "id_cam"
        Me.id_cam.ReadOnly = True
        Me.id_cam.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.id_cam.Size = New System.Drawing.Size(33, 20)
        Me.id_cam.TabIndex = 9
        Me.id_cam.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Exit_Renamed
        '
        Me.Exit_Renamed.BackColor = System.Drawing.SystemColors.Control
        Me.Exit_Renamed.Cursor = System.Windows.Forms.Cursors.Default
        Me.Exit_Renamed.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Exit_Renamed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Exit_Renamed.Location = New System.Drawing.Point(488, 392)
        Me.Exit_Renamed.Name = "Exit_Renamed"
        Me.Exit_Renamed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Exit_Renamed.Size = New System.Drawing.Size(65, 25)
        Me.Exit_Renamed.TabIndex = 7
        Me.Exit_Renamed.Text = "Exit"
        Me.Exit_Renamed.UseVisualStyleBackColor = False
        '
        'risp
        '
        Me.risp.AcceptsReturn = True
        Me.risp.BackColor = System.Drawing.SystemColors.Window
        Me.risp.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.risp.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.risp.ForeColor = System.Drawing.SystemColors.WindowText
        Me.risp.Location = New System.Drawing.Point(192, 344)
        Me.risp.MaxLength = 0
        Me.risp.Name = "risp"
        Me.risp.ReadOnly = True
        Me.risp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.risp.Size = New System.Drawing.Size(201, 20)
        Me.risp.TabIndex = 6
        Me.risp.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'stat
        '
        Me.stat.AcceptsReturn = True
        Me.stat.BackColor = System.Drawing.SystemColors.Window
        Me.stat.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.stat.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stat.ForeColor = System.Drawing.SystemColors.WindowText
        Me.stat.Location = New System.Drawing.Point(472, 48)
        Me.stat.MaxLength = 0
        Me.stat.Name = "stat"
        Me.stat.ReadOnly = True
        Me.stat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.stat.Size = New System.Drawing.Size(33, 20)
        Me.stat.TabIndex = 4
        Me.stat.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'num_cam
        '
        Me.num_cam.AcceptsReturn = True
        Me.num_cam.BackColor = System.Drawing.SystemColors.Window
        Me.num_cam.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.num_cam.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.num_cam.ForeColor = System.Drawing.SystemColors.WindowText
        Me.num_cam.Location = New System.Drawing.Point(344, 48)
        Me.num_cam.MaxLength = 0
        Me.num_cam.Name = "num_cam"
        Me.num_cam.ReadOnly = True
        Me.num_cam.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.num_cam.Size = New System.Drawing.Size(33, 20)
        Me.num_cam.TabIndex = 2
        Me.num_cam.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(496, 304)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(105, 17)
        Me.Label13.TabIndex = 29
        Me.Label13.Text = "Execution time in sec."
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(240, 8)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(137, 17)
        Me.Label12.TabIndex = 23
        Me.Label12.Text = "Image Informations"
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(216, 88)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(145, 17)
        Me.Label11.TabIndex = 22
        Me.Label11.Text = "Informations of Field"
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(208, 168)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(82, 17)
        Me.Label10.TabIndex = 20
        Me.Label10.Text = "Line number"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(24, 168)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(105, 17)
        Me.Label9.TabIndex = 18
        Me.Label9.Text = "Line numbers read"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(16, 256)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(82, 17)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "Field with Error"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(32, 216)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(57, 17)
        Me.Label7.TabIndex = 14
        Me.Label7.Text = "Field Read"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(440, 128)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(65, 17)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "Field Length"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(216, 128)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(57, 17)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Field Type"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(32, 128)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(97, 17)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Field identification"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(272, 312)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(57, 17)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Reply"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(416, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(50, 17)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Status"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'num_camp
        '
        Me.num_camp.BackColor = System.Drawing.SystemColors.Control
        Me.num_camp.Cursor = System.Windows.Forms.Cursors.Default
        Me.num_camp.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.num_camp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.num_camp.Location = New System.Drawing.Point(240, 48)
        Me.num_camp.Name = "num_camp"
        Me.num_camp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.num_camp.Size = New System.Drawing.Size(89, 17)
        Me.num_camp.TabIndex = 1
        Me.num_camp.Text = "Number of fields read"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(48, 48)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(41, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Version"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'm_result
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(638, 436)
        Me.Controls.Add(Me.tot)
        Me.Controls.Add(Me.vers)
        Me.Controls.Add(Me.Command3)
        Me.Controls.Add(Me.ind)
        Me.Controls.Add(Me.Command2)
        Me.Controls.Add(Me.lin_num)
        Me.Controls.Add(Me.lin_count)
        Me.Controls.Add(Me.str_rej)
        Me.Controls.Add(Me.str_read)
        Me.Controls.Add(Me.ll_cam)
        Me.Controls.Add(Me.ty_cam)
        Me.Controls.Add(Me.id_cam)
        Me.Controls.Add(Me.Exit_Renamed)
        Me.Controls.Add(Me.risp)
        Me.Controls.Add(Me.stat)
        Me.Controls.Add(Me.num_cam)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.num_camp)
        Me.Controls.Add(Me.Label1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Location = New System.Drawing.Point(76, 101)
        Me.Name = "m_result"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ICRXI_GetCurrentResult"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region 
End Class
