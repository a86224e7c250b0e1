<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class m_ScanSetPlus
	Inherits System.Windows.Forms.Form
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
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label8 As System.Windows.Forms.Label
	Public WithEvents Label15 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Option2 As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
	Public WithEvents Option3 As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
	Public WithEvents TypeFront As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
	Public WithEvents TypeRear As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
    Friend WithEvents CmbResolution As System.Windows.Forms.ComboBox
    Friend WithEvents CmbColorOrder As System.Windows.Forms.ComboBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.Frame4 = New System.Windows.Forms.GroupBox
		Me._TypeRear_1 = New System.Windows.Forms.RadioButton
		Me._TypeRear_2 = New System.Windows.Forms.RadioButton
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
		Me.Label3 = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me.Label8 = New System.Windows.Forms.Label
		Me.Label15 = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me.Option2 = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
		Me.Option3 = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
		Me.TypeFront = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
		Me.TypeRear = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
		Me.CmbResolution = New System.Windows.Forms.ComboBox
		Me.CmbColorOrder = New System.Windows.Forms.ComboBox
		Me.Frame4.SuspendLayout()
		Me.Frame3.SuspendLayout()
		Me.Frame2.SuspendLayout()
		Me.Frame1.SuspendLayout()
		CType(Me.Option2, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Option3, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.TypeFront, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.TypeRear, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		Me.Frame4.BackColor = System.Drawing.SystemColors.Control
		Me.Frame4.Controls.Add(Me._TypeRear_1)
		Me.Frame4.Controls.Add(Me._TypeRear_2)
		Me.Frame4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame4.Location = New System.Drawing.Point(24, 240)
		Me.Frame4.Name = "Frame4"
		Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame4.Size = New System.Drawing.Size(161, 97)
		Me.Frame4.TabIndex = 23
		Me.Frame4.TabStop = False
		Me.Frame4.Text = "Aquisition Type REAR"
		Me._TypeRear_1.BackColor = System.Drawing.SystemColors.Control
		Me._TypeRear_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._TypeRear_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._TypeRear_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.TypeRear.SetIndex(Me._TypeRear_1, CType(1, Short))
		Me._TypeRear_1.Location = New System.Drawing.Point(8, 24)
		Me._TypeRear_1.Name = "_TypeRear_1"
		Me._TypeRear_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._TypeRear_1.Size = New System.Drawing.Size(89, 25)
		Me._TypeRear_1.TabIndex = 25
		Me._TypeRear_1.TabStop = True
		Me._TypeRear_1.Text = "Forward"
		Me._TypeRear_1.UseVisualStyleBackColor = False
		Me._TypeRear_2.BackColor = System.Drawing.SystemColors.Control
		Me._TypeRear_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._TypeRear_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._TypeRear_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.TypeRear.SetIndex(Me._TypeRear_2, CType(2, Short))
		Me._TypeRear_2.Location = New System.Drawing.Point(8, 56)
		Me._TypeRear_2.Name = "_TypeRear_2"
		Me._TypeRear_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._TypeRear_2.Size = New System.Drawing.Size(81, 25)
		Me._TypeRear_2.TabIndex = 24
		Me._TypeRear_2.TabStop = True
		Me._TypeRear_2.Text = "Reverse"
		Me._TypeRear_2.UseVisualStyleBackColor = False
		Me.Frame3.BackColor = System.Drawing.SystemColors.Control
		Me.Frame3.Controls.Add(Me._Option3_3)
		Me.Frame3.Controls.Add(Me._Option3_2)
		Me.Frame3.Controls.Add(Me._Option3_1)
		Me.Frame3.Controls.Add(Me._Option3_0)
		Me.Frame3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame3.Location = New System.Drawing.Point(384, 144)
		Me.Frame3.Name = "Frame3"
		Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame3.Size = New System.Drawing.Size(113, 193)
		Me.Frame3.TabIndex = 16
		Me.Frame3.TabStop = False
		Me.Frame3.Text = "CIS Front value"
		Me._Option3_3.BackColor = System.Drawing.SystemColors.Control
		Me._Option3_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._Option3_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Option3_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Option3.SetIndex(Me._Option3_3, CType(3, Short))
		Me._Option3_3.Location = New System.Drawing.Point(8, 144)
		Me._Option3_3.Name = "_Option3_3"
		Me._Option3_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Option3_3.Size = New System.Drawing.Size(73, 25)
		Me._Option3_3.TabIndex = 20
		Me._Option3_3.TabStop = True
		Me._Option3_3.Text = "Blue"
		Me._Option3_3.UseVisualStyleBackColor = False
		Me._Option3_2.BackColor = System.Drawing.SystemColors.Control
		Me._Option3_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._Option3_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Option3_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Option3.SetIndex(Me._Option3_2, CType(2, Short))
		Me._Option3_2.Location = New System.Drawing.Point(8, 104)
		Me._Option3_2.Name = "_Option3_2"
		Me._Option3_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Option3_2.Size = New System.Drawing.Size(97, 25)
		Me._Option3_2.TabIndex = 19
		Me._Option3_2.TabStop = True
		Me._Option3_2.Text = "Red Green Blue"
		Me._Option3_2.UseVisualStyleBackColor = False
		Me._Option3_1.BackColor = System.Drawing.SystemColors.Control
		Me._Option3_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._Option3_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Option3_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Option3.SetIndex(Me._Option3_1, CType(1, Short))
		Me._Option3_1.Location = New System.Drawing.Point(8, 64)
		Me._Option3_1.Name = "_Option3_1"
		Me._Option3_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Option3_1.Size = New System.Drawing.Size(73, 25)
		Me._Option3_1.TabIndex = 18
		Me._Option3_1.TabStop = True
		Me._Option3_1.Text = "Green"
		Me._Option3_1.UseVisualStyleBackColor = False
		Me._Option3_0.BackColor = System.Drawing.SystemColors.Control
		Me._Option3_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._Option3_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Option3_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Option3.SetIndex(Me._Option3_0, CType(0, Short))
		Me._Option3_0.Location = New System.Drawing.Point(8, 24)
		Me._Option3_0.Name = "_Option3_0"
		Me._Option3_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Option3_0.Size = New System.Drawing.Size(73, 25)
		Me._Option3_0.TabIndex = 17
		Me._Option3_0.TabStop = True
		Me._Option3_0.Text = "Red"
		Me._Option3_0.UseVisualStyleBackColor = False
		Me.Frame2.BackColor = System.Drawing.SystemColors.Control
		Me.Frame2.Controls.Add(Me._Option2_3)
		Me.Frame2.Controls.Add(Me._Option2_2)
		Me.Frame2.Controls.Add(Me._Option2_1)
		Me.Frame2.Controls.Add(Me._Option2_0)
		Me.Frame2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame2.Location = New System.Drawing.Point(232, 144)
		Me.Frame2.Name = "Frame2"
		Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame2.Size = New System.Drawing.Size(113, 193)
		Me.Frame2.TabIndex = 11
		Me.Frame2.TabStop = False
		Me.Frame2.Text = "CIS Rear value"
		Me._Option2_3.BackColor = System.Drawing.SystemColors.Control
		Me._Option2_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._Option2_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Option2_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Option2.SetIndex(Me._Option2_3, CType(3, Short))
		Me._Option2_3.Location = New System.Drawing.Point(8, 144)
		Me._Option2_3.Name = "_Option2_3"
		Me._Option2_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Option2_3.Size = New System.Drawing.Size(73, 25)
		Me._Option2_3.TabIndex = 15
		Me._Option2_3.TabStop = True
		Me._Option2_3.Text = "Blue"
		Me._Option2_3.UseVisualStyleBackColor = False
		Me._Option2_2.BackColor = System.Drawing.SystemColors.Control
		Me._Option2_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._Option2_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Option2_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Option2.SetIndex(Me._Option2_2, CType(2, Short))
		Me._Option2_2.Location = New System.Drawing.Point(8, 104)
		Me._Option2_2.Name = "_Option2_2"
		Me._Option2_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Option2_2.Size = New System.Drawing.Size(97, 25)
		Me._Option2_2.TabIndex = 14
		Me._Option2_2.TabStop = True
		Me._Option2_2.Text = "Red Green Blue"
		Me._Option2_2.UseVisualStyleBackColor = False
		Me._Option2_1.BackColor = System.Drawing.SystemColors.Control
		Me._Option2_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._Option2_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Option2_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Option2.SetIndex(Me._Option2_1, CType(1, Short))
		Me._Option2_1.Location = New System.Drawing.Point(8, 64)
		Me._Option2_1.Name = "_Option2_1"
		Me._Option2_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Option2_1.Size = New System.Drawing.Size(73, 25)
		Me._Option2_1.TabIndex = 13
		Me._Option2_1.TabStop = True
		Me._Option2_1.Text = "Green"
		Me._Option2_1.UseVisualStyleBackColor = False
		Me._Option2_0.BackColor = System.Drawing.SystemColors.Control
		Me._Option2_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._Option2_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Option2_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Option2.SetIndex(Me._Option2_0, CType(0, Short))
		Me._Option2_0.Location = New System.Drawing.Point(8, 24)
		Me._Option2_0.Name = "_Option2_0"
		Me._Option2_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Option2_0.Size = New System.Drawing.Size(73, 25)
		Me._Option2_0.TabIndex = 12
		Me._Option2_0.TabStop = True
		Me._Option2_0.Text = "Red"
		Me._Option2_0.UseVisualStyleBackColor = False
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Controls.Add(Me._TypeFront_2)
		Me.Frame1.Controls.Add(Me._TypeFront_1)
		Me.Frame1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(24, 144)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(161, 89)
		Me.Frame1.TabIndex = 8
		Me.Frame1.TabStop = False
		Me.Frame1.Text = "Aquisition Type FRONT"
		Me._TypeFront_2.BackColor = System.Drawing.SystemColors.Control
		Me._TypeFront_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._TypeFront_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._TypeFront_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.TypeFront.SetIndex(Me._TypeFront_2, CType(2, Short))
		Me._TypeFront_2.Location = New System.Drawing.Point(8, 56)
		Me._TypeFront_2.Name = "_TypeFront_2"
		Me._TypeFront_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._TypeFront_2.Size = New System.Drawing.Size(81, 25)
		Me._TypeFront_2.TabIndex = 10
		Me._TypeFront_2.TabStop = True
		Me._TypeFront_2.Text = "Reverse"
		Me._TypeFront_2.UseVisualStyleBackColor = False
		Me._TypeFront_1.BackColor = System.Drawing.SystemColors.Control
		Me._TypeFront_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._TypeFront_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._TypeFront_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.TypeFront.SetIndex(Me._TypeFront_1, CType(1, Short))
		Me._TypeFront_1.Location = New System.Drawing.Point(8, 24)
		Me._TypeFront_1.Name = "_TypeFront_1"
		Me._TypeFront_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._TypeFront_1.Size = New System.Drawing.Size(89, 25)
		Me._TypeFront_1.TabIndex = 9
		Me._TypeFront_1.TabStop = True
		Me._TypeFront_1.Text = "Forward"
		Me._TypeFront_1.UseVisualStyleBackColor = False
		Me.E_Type.AcceptsReturn = True
		Me.E_Type.BackColor = System.Drawing.SystemColors.Window
		Me.E_Type.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.E_Type.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.E_Type.ForeColor = System.Drawing.SystemColors.WindowText
		Me.E_Type.Location = New System.Drawing.Point(480, 24)
		Me.E_Type.MaxLength = 0
		Me.E_Type.Name = "E_Type"
		Me.E_Type.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.E_Type.Size = New System.Drawing.Size(33, 20)
		Me.E_Type.TabIndex = 7
		Me.E_Type.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.rc1.AcceptsReturn = True
		Me.rc1.BackColor = System.Drawing.SystemColors.Window
		Me.rc1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.rc1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.rc1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.rc1.Location = New System.Drawing.Point(160, 360)
		Me.rc1.MaxLength = 0
		Me.rc1.Name = "rc1"
		Me.rc1.ReadOnly = True
		Me.rc1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.rc1.Size = New System.Drawing.Size(241, 20)
		Me.rc1.TabIndex = 5
		Me.rc1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.canale.AcceptsReturn = True
		Me.canale.BackColor = System.Drawing.SystemColors.Window
		Me.canale.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.canale.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.canale.ForeColor = System.Drawing.SystemColors.WindowText
		Me.canale.Location = New System.Drawing.Point(140, 21)
		Me.canale.MaxLength = 0
		Me.canale.Name = "canale"
		Me.canale.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.canale.Size = New System.Drawing.Size(65, 20)
		Me.canale.TabIndex = 3
		Me.canale.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.OK.BackColor = System.Drawing.SystemColors.Control
		Me.OK.Cursor = System.Windows.Forms.Cursors.Default
		Me.OK.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.OK.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OK.Location = New System.Drawing.Point(56, 384)
		Me.OK.Name = "OK"
		Me.OK.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OK.Size = New System.Drawing.Size(65, 41)
		Me.OK.TabIndex = 1
		Me.OK.Text = "OK"
		Me.OK.UseVisualStyleBackColor = False
		Me.Cancel.BackColor = System.Drawing.SystemColors.Control
		Me.Cancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.Cancel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Cancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Cancel.Location = New System.Drawing.Point(432, 384)
		Me.Cancel.Name = "Cancel"
		Me.Cancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Cancel.Size = New System.Drawing.Size(65, 41)
		Me.Cancel.TabIndex = 0
		Me.Cancel.Text = "Cancel"
		Me.Cancel.UseVisualStyleBackColor = False
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(29, 73)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(72, 19)
		Me.Label3.TabIndex = 26
		Me.Label3.Text = "Color Order"
		Me.Label2.AutoSize = True
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(258, 73)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(130, 14)
		Me.Label2.TabIndex = 21
		Me.Label2.Text = "Scanner Resolution Type "
		Me.Label8.AutoSize = True
		Me.Label8.BackColor = System.Drawing.SystemColors.Control
		Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label8.Location = New System.Drawing.Point(258, 24)
		Me.Label8.Name = "Label8"
		Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label8.Size = New System.Drawing.Size(219, 14)
		Me.Label8.TabIndex = 6
		Me.Label8.Text = "Eject Type ( 1 = by_command 2=automatic ) "
		Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.Label15.AutoSize = True
		Me.Label15.BackColor = System.Drawing.SystemColors.Control
		Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label15.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label15.Location = New System.Drawing.Point(264, 344)
		Me.Label15.Name = "Label15"
		Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label15.Size = New System.Drawing.Size(34, 14)
		Me.Label15.TabIndex = 4
		Me.Label15.Text = "Reply"
		Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.Label1.AutoSize = True
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(27, 24)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(96, 14)
		Me.Label1.TabIndex = 2
		Me.Label1.Text = "Channel ( USBxx )"
		Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.CmbResolution.FormattingEnabled = True
		Me.CmbResolution.Items.AddRange(New Object() {"200DPI", "300DPI", "600DPI"})
		Me.CmbResolution.Location = New System.Drawing.Point(394, 70)
		Me.CmbResolution.Name = "CmbResolution"
		Me.CmbResolution.Size = New System.Drawing.Size(83, 22)
		Me.CmbResolution.TabIndex = 28
		Me.CmbColorOrder.FormattingEnabled = True
		Me.CmbColorOrder.Items.AddRange(New Object() {"GRAY", "RGB", "BGR"})
		Me.CmbColorOrder.Location = New System.Drawing.Point(114, 70)
		Me.CmbColorOrder.Name = "CmbColorOrder"
		Me.CmbColorOrder.Size = New System.Drawing.Size(103, 22)
		Me.CmbColorOrder.TabIndex = 29
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(594, 455)
		Me.Controls.Add(Me.CmbColorOrder)
		Me.Controls.Add(Me.CmbResolution)
		Me.Controls.Add(Me.Frame4)
		Me.Controls.Add(Me.Frame3)
		Me.Controls.Add(Me.Frame2)
		Me.Controls.Add(Me.Frame1)
		Me.Controls.Add(Me.E_Type)
		Me.Controls.Add(Me.rc1)
		Me.Controls.Add(Me.canale)
		Me.Controls.Add(Me.OK)
		Me.Controls.Add(Me.Cancel)
		Me.Controls.Add(Me.Label3)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.Label8)
		Me.Controls.Add(Me.Label15)
		Me.Controls.Add(Me.Label1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Location = New System.Drawing.Point(82, 134)
		Me.Name = "m_ScanSetPlus"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "ScanSet_Plus"
		Me.Frame4.ResumeLayout(False)
		Me.Frame3.ResumeLayout(False)
		Me.Frame2.ResumeLayout(False)
		Me.Frame1.ResumeLayout(False)
		CType(Me.Option2, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Option3, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.TypeFront, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.TypeRear, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region 
End Class
