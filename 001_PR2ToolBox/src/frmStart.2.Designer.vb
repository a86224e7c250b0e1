Partial Class frmStart
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmStart))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.picLayer4 = New System.Windows.Forms.Panel
        Me.cmdCancel4 = New System.Windows.Forms.Button
        Me._picIcon_9 = New System.Windows.Forms.PictureBox
        Me._picIcon_12 = New System.Windows.Forms.PictureBox
        Me._picIcon_13 = New System.Windows.Forms.PictureBox
        Me._picIcon_11 = New System.Windows.Forms.PictureBox
        Me._picLogo_3 = New System.Windows.Forms.PictureBox
        Me._picIcon_10 = New System.Windows.Forms.PictureBox
        Me._lblIcon_9 = New System.Windows.Forms.Label
        Me._lblIcon_12 = New System.Windows.Forms.Label
        Me._lblIcon_13 = New System.Windows.Forms.Label
        Me._lblIcon_11 = New System.Windows.Forms.Label
        Me._lblHelp_2 = New System.Windows.Forms.Label
        Me._lblIcon_10 = New System.Windows.Forms.Label
        Me.picLayer1 = New System.Windows.Forms.Panel
        Me._picIcon_8 = New System.Windows.Forms.PictureBox
        Me._picIcon_7 = New System.Windows.Forms.PictureBox
        Me._picLogo_0 = New System.Windows.Forms.PictureBox
        Me._picIcon_6 = New System.Windows.Forms.PictureBox
        Me._picIcon_5 = New System.Windows.Forms.PictureBox
        Me._picIcon_2 = New System.Windows.Forms.PictureBox
        Me._picIcon_4 = New System.Windows.Forms.PictureBox
        Me._picIcon_3 = New System.Windows.Forms.PictureBox
        Me._picIcon_1 = New System.Windows.Forms.PictureBox
        Me._lblIcon_8 = New System.Windows.Forms.Label
        Me._lblIcon_7 = New System.Windows.Forms.Label
        Me._lblIcon_6 = New System.Windows.Forms.Label
        Me._lblHelp_0 = New System.Windows.Forms.Label
        Me._lblIcon_5 = New System.Windows.Forms.Label
        Me._lblIcon_2 = New System.Windows.Forms.Label
        Me._lblIcon_4 = New System.Windows.Forms.Label
        Me._lblIcon_3 = New System.Windows.Forms.Label
        Me._lblIcon_1 = New System.Windows.Forms.Label
        Me.picLayer2 = New System.Windows.Forms.Panel
        Me._picLogo_1 = New System.Windows.Forms.PictureBox
        Me.picLayer3 = New System.Windows.Forms.Panel
        Me.frmLANSettings = New System.Windows.Forms.GroupBox
        Me.frmLANPort = New System.Windows.Forms.GroupBox
        Me.txtLANPort = New System.Windows.Forms.TextBox
        Me.frmIPAddress = New System.Windows.Forms.GroupBox
        Me.txtIPAddress = New System.Windows.Forms.TextBox
        Me._picLogo_2 = New System.Windows.Forms.PictureBox
        Me.frmLPTSettings = New System.Windows.Forms.GroupBox
        Me.chkECP = New System.Windows.Forms.CheckBox
        Me.frmCOMSettings = New System.Windows.Forms.GroupBox
        Me.frmStopBit = New System.Windows.Forms.GroupBox
        Me._StopBit_0 = New System.Windows.Forms.RadioButton
        Me._StopBit_1 = New System.Windows.Forms.RadioButton
        Me.frmDataBit = New System.Windows.Forms.GroupBox
        Me._DataBit_0 = New System.Windows.Forms.RadioButton
        Me._DataBit_1 = New System.Windows.Forms.RadioButton
        Me.frmParity = New System.Windows.Forms.GroupBox
        Me._Parity_0 = New System.Windows.Forms.RadioButton
        Me._Parity_1 = New System.Windows.Forms.RadioButton
        Me._Parity_2 = New System.Windows.Forms.RadioButton
        Me.frmBaudRate = New System.Windows.Forms.GroupBox
        Me._BaudRate_7 = New System.Windows.Forms.RadioButton
        Me._BaudRate_6 = New System.Windows.Forms.RadioButton
        Me._BaudRate_5 = New System.Windows.Forms.RadioButton
        Me._BaudRate_0 = New System.Windows.Forms.RadioButton
        Me._BaudRate_1 = New System.Windows.Forms.RadioButton
        Me._BaudRate_2 = New System.Windows.Forms.RadioButton
        Me._BaudRate_3 = New System.Windows.Forms.RadioButton
        Me._BaudRate_4 = New System.Windows.Forms.RadioButton
        Me.cmdOK3 = New System.Windows.Forms.Button
        Me.cmdCancel3 = New System.Windows.Forms.Button
        Me.cmdApply = New System.Windows.Forms.Button
        Me.frmPort = New System.Windows.Forms.GroupBox
        Me._Port_15 = New System.Windows.Forms.RadioButton
        Me._Port_14 = New System.Windows.Forms.RadioButton
        Me._Port_3 = New System.Windows.Forms.RadioButton
        Me._Port_2 = New System.Windows.Forms.RadioButton
        Me._Port_1 = New System.Windows.Forms.RadioButton
        Me._Port_0 = New System.Windows.Forms.RadioButton
        Me._Port_8 = New System.Windows.Forms.RadioButton
        Me._Port_9 = New System.Windows.Forms.RadioButton
        Me._Port_10 = New System.Windows.Forms.RadioButton
        Me._Port_4 = New System.Windows.Forms.RadioButton
        Me._Port_5 = New System.Windows.Forms.RadioButton
        Me._Port_6 = New System.Windows.Forms.RadioButton
        Me._Port_7 = New System.Windows.Forms.RadioButton
        Me._Port_11 = New System.Windows.Forms.RadioButton
        Me._Port_12 = New System.Windows.Forms.RadioButton
        Me._Port_13 = New System.Windows.Forms.RadioButton
        Me._lblHelp_1 = New System.Windows.Forms.Label
        Me.tmrHideDisabledWnd = New System.Windows.Forms.Timer(Me.components)
        Me.tmrDevDetection = New System.Windows.Forms.Timer(Me.components)
        Me.lblDevState = New System.Windows.Forms.Label
        Me.BaudRate = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
        Me.DataBit = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
        Me.Parity = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
        Me.Port = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
        Me.StopBit = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
        Me.lblHelp = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.lblIcon = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.picIcon = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.picLogo = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.picLayer4.SuspendLayout()
        CType(Me._picIcon_9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._picIcon_12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._picIcon_13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._picIcon_11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._picLogo_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._picIcon_10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.picLayer1.SuspendLayout()
        CType(Me._picIcon_8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._picIcon_7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._picLogo_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._picIcon_6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._picIcon_5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._picIcon_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._picIcon_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._picIcon_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._picIcon_1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.picLayer2.SuspendLayout()
        CType(Me._picLogo_1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.picLayer3.SuspendLayout()
        Me.frmLANSettings.SuspendLayout()
        Me.frmLANPort.SuspendLayout()
        Me.frmIPAddress.SuspendLayout()
        CType(Me._picLogo_2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frmLPTSettings.SuspendLayout()
        Me.frmCOMSettings.SuspendLayout()
        Me.frmStopBit.SuspendLayout()
        Me.frmDataBit.SuspendLayout()
        Me.frmParity.SuspendLayout()
        Me.frmBaudRate.SuspendLayout()
        Me.frmPort.SuspendLayout()
        CType(Me.BaudRate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataBit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Parity, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Port, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StopBit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblHelp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picLayer4
        '
        Me.picLayer4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.picLayer4.Controls.Add(Me.cmdCancel4)
        Me.picLayer4.Controls.Add(Me._picIcon_9)
        Me.picLayer4.Controls.Add(Me._picIcon_12)
        Me.picLayer4.Controls.Add(Me._picIcon_13)
        Me.picLayer4.Controls.Add(Me._picIcon_11)
        Me.picLayer4.Controls.Add(Me._picLogo_3)
        Me.picLayer4.Controls.Add(Me._picIcon_10)
        Me.picLayer4.Controls.Add(Me._lblIcon_9)
        Me.picLayer4.Controls.Add(Me._lblIcon_12)
        Me.picLayer4.Controls.Add(Me._lblIcon_13)
        Me.picLayer4.Controls.Add(Me._lblIcon_11)
        Me.picLayer4.Controls.Add(Me._lblHelp_2)
        Me.picLayer4.Controls.Add(Me._lblIcon_10)
        Me.picLayer4.Cursor = System.Windows.Forms.Cursors.Default
        Me.picLayer4.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picLayer4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picLayer4.Location = New System.Drawing.Point(16, 40)
        Me.picLayer4.Name = "picLayer4"
        Me.picLayer4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picLayer4.Size = New System.Drawing.Size(721, 417)
        Me.picLayer4.TabIndex = 73
        '
        'cmdCancel4
        '
        Me.cmdCancel4.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel4.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel4.Location = New System.Drawing.Point(24, 368)
        Me.cmdCancel4.Name = "cmdCancel4"
        Me.cmdCancel4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel4.Size = New System.Drawing.Size(89, 25)
        Me.cmdCancel4.TabIndex = 86
        Me.cmdCancel4.Text = "Cancel"
        Me.cmdCancel4.UseVisualStyleBackColor = False
        '
        '_picIcon_9
        '
        Me._picIcon_9.BackColor = System.Drawing.SystemColors.Control
        Me._picIcon_9.Cursor = System.Windows.Forms.Cursors.Default
        Me._picIcon_9.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._picIcon_9.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picIcon.SetIndex(Me._picIcon_9, CType(9, Short))
        Me._picIcon_9.Location = New System.Drawing.Point(56, 24)
        Me._picIcon_9.Name = "_picIcon_9"
        Me._picIcon_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._picIcon_9.Size = New System.Drawing.Size(90, 64)
        Me._picIcon_9.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me._picIcon_9.TabIndex = 79
        Me._picIcon_9.TabStop = False
        Me._picIcon_9.Tag = "SETUP"
        '
        '_picIcon_12
        '
        Me._picIcon_12.BackColor = System.Drawing.SystemColors.Control
        Me._picIcon_12.Cursor = System.Windows.Forms.Cursors.Default
        Me._picIcon_12.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._picIcon_12.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picIcon.SetIndex(Me._picIcon_12, CType(12, Short))
        Me._picIcon_12.Location = New System.Drawing.Point(56, 176)
        Me._picIcon_12.Name = "_picIcon_12"
        Me._picIcon_12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._picIcon_12.Size = New System.Drawing.Size(90, 64)
        Me._picIcon_12.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me._picIcon_12.TabIndex = 78
        Me._picIcon_12.TabStop = False
        Me._picIcon_12.Tag = "PRINTER_FW"
        '
        '_picIcon_13
        '
        Me._picIcon_13.BackColor = System.Drawing.SystemColors.Control
        Me._picIcon_13.Cursor = System.Windows.Forms.Cursors.Default
        Me._picIcon_13.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._picIcon_13.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picIcon.SetIndex(Me._picIcon_13, CType(13, Short))
        Me._picIcon_13.Location = New System.Drawing.Point(240, 176)
        Me._picIcon_13.Name = "_picIcon_13"
        Me._picIcon_13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._picIcon_13.Size = New System.Drawing.Size(90, 64)
        Me._picIcon_13.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me._picIcon_13.TabIndex = 77
        Me._picIcon_13.TabStop = False
        Me._picIcon_13.Tag = "MICR_FW"
        '
        '_picIcon_11
        '
        Me._picIcon_11.BackColor = System.Drawing.SystemColors.Control
        Me._picIcon_11.Cursor = System.Windows.Forms.Cursors.Default
        Me._picIcon_11.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._picIcon_11.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picIcon.SetIndex(Me._picIcon_11, CType(11, Short))
        Me._picIcon_11.Location = New System.Drawing.Point(424, 24)
        Me._picIcon_11.Name = "_picIcon_11"
        Me._picIcon_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._picIcon_11.Size = New System.Drawing.Size(90, 64)
        Me._picIcon_11.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me._picIcon_11.TabIndex = 76
        Me._picIcon_11.TabStop = False
        Me._picIcon_11.Tag = "MAINT"
        '
        '_picLogo_3
        '
        Me._picLogo_3.BackColor = System.Drawing.SystemColors.Control
        Me._picLogo_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._picLogo_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._picLogo_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picLogo.SetIndex(Me._picLogo_3, CType(3, Short))
        Me._picLogo_3.Location = New System.Drawing.Point(600, 24)
        Me._picLogo_3.Name = "_picLogo_3"
        Me._picLogo_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._picLogo_3.Size = New System.Drawing.Size(84, 84)
        Me._picLogo_3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me._picLogo_3.TabIndex = 75
        Me._picLogo_3.TabStop = False
        Me._picLogo_3.Tag = "SCAN_TO_FILE"
        '
        '_picIcon_10
        '
        Me._picIcon_10.BackColor = System.Drawing.SystemColors.Control
        Me._picIcon_10.Cursor = System.Windows.Forms.Cursors.Default
        Me._picIcon_10.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._picIcon_10.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picIcon.SetIndex(Me._picIcon_10, CType(10, Short))
        Me._picIcon_10.Location = New System.Drawing.Point(240, 24)
        Me._picIcon_10.Name = "_picIcon_10"
        Me._picIcon_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._picIcon_10.Size = New System.Drawing.Size(90, 64)
        Me._picIcon_10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me._picIcon_10.TabIndex = 74
        Me._picIcon_10.TabStop = False
        Me._picIcon_10.Tag = "MACRO"
        '
        '_lblIcon_9
        '
        Me._lblIcon_9.BackColor = System.Drawing.SystemColors.Control
        Me._lblIcon_9.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblIcon_9.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblIcon_9.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblIcon.SetIndex(Me._lblIcon_9, CType(9, Short))
        Me._lblIcon_9.Location = New System.Drawing.Point(24, 104)
        Me._lblIcon_9.Name = "_lblIcon_9"
        Me._lblIcon_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblIcon_9.Size = New System.Drawing.Size(153, 41)
        Me._lblIcon_9.TabIndex = 85
        Me._lblIcon_9.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_lblIcon_12
        '
        Me._lblIcon_12.BackColor = System.Drawing.SystemColors.Control
        Me._lblIcon_12.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblIcon_12.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblIcon_12.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblIcon.SetIndex(Me._lblIcon_12, CType(12, Short))
        Me._lblIcon_12.Location = New System.Drawing.Point(24, 256)
        Me._lblIcon_12.Name = "_lblIcon_12"
        Me._lblIcon_12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblIcon_12.Size = New System.Drawing.Size(153, 41)
        Me._lblIcon_12.TabIndex = 84
        Me._lblIcon_12.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_lblIcon_13
        '
        Me._lblIcon_13.BackColor = System.Drawing.SystemColors.Control
        Me._lblIcon_13.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblIcon_13.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblIcon_13.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblIcon.SetIndex(Me._lblIcon_13, CType(13, Short))
        Me._lblIcon_13.Location = New System.Drawing.Point(208, 256)
        Me._lblIcon_13.Name = "_lblIcon_13"
        Me._lblIcon_13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblIcon_13.Size = New System.Drawing.Size(153, 41)
        Me._lblIcon_13.TabIndex = 83
        Me._lblIcon_13.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_lblIcon_11
        '
        Me._lblIcon_11.BackColor = System.Drawing.SystemColors.Control
        Me._lblIcon_11.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblIcon_11.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblIcon_11.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblIcon.SetIndex(Me._lblIcon_11, CType(11, Short))
        Me._lblIcon_11.Location = New System.Drawing.Point(392, 104)
        Me._lblIcon_11.Name = "_lblIcon_11"
        Me._lblIcon_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblIcon_11.Size = New System.Drawing.Size(153, 41)
        Me._lblIcon_11.TabIndex = 82
        Me._lblIcon_11.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_lblHelp_2
        '
        Me._lblHelp_2.BackColor = System.Drawing.SystemColors.Control
        Me._lblHelp_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblHelp_2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblHelp_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblHelp.SetIndex(Me._lblHelp_2, CType(2, Short))
        Me._lblHelp_2.Location = New System.Drawing.Point(576, 136)
        Me._lblHelp_2.Name = "_lblHelp_2"
        Me._lblHelp_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblHelp_2.Size = New System.Drawing.Size(129, 153)
        Me._lblHelp_2.TabIndex = 81
        '
        '_lblIcon_10
        '
        Me._lblIcon_10.BackColor = System.Drawing.SystemColors.Control
        Me._lblIcon_10.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblIcon_10.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblIcon_10.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblIcon.SetIndex(Me._lblIcon_10, CType(10, Short))
        Me._lblIcon_10.Location = New System.Drawing.Point(208, 104)
        Me._lblIcon_10.Name = "_lblIcon_10"
        Me._lblIcon_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblIcon_10.Size = New System.Drawing.Size(153, 41)
        Me._lblIcon_10.TabIndex = 80
        Me._lblIcon_10.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'picLayer1
        '
        Me.picLayer1.BackColor = System.Drawing.SystemColors.Window
        Me.picLayer1.Controls.Add(Me._picIcon_8)
        Me.picLayer1.Controls.Add(Me._picIcon_7)
        Me.picLayer1.Controls.Add(Me._picLogo_0)
        Me.picLayer1.Controls.Add(Me._picIcon_6)
        Me.picLayer1.Controls.Add(Me._picIcon_5)
        Me.picLayer1.Controls.Add(Me._picIcon_2)
        Me.picLayer1.Controls.Add(Me._picIcon_4)
        Me.picLayer1.Controls.Add(Me._picIcon_3)
        Me.picLayer1.Controls.Add(Me._picIcon_1)
        Me.picLayer1.Controls.Add(Me._lblIcon_8)
        Me.picLayer1.Controls.Add(Me._lblIcon_7)
        Me.picLayer1.Controls.Add(Me._lblIcon_6)
        Me.picLayer1.Controls.Add(Me._lblHelp_0)
        Me.picLayer1.Controls.Add(Me._lblIcon_5)
        Me.picLayer1.Controls.Add(Me._lblIcon_2)
        Me.picLayer1.Controls.Add(Me._lblIcon_4)
        Me.picLayer1.Controls.Add(Me._lblIcon_3)
        Me.picLayer1.Controls.Add(Me._lblIcon_1)
        Me.picLayer1.Cursor = System.Windows.Forms.Cursors.Default
        Me.picLayer1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picLayer1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picLayer1.Location = New System.Drawing.Point(16, 16)
        Me.picLayer1.Name = "picLayer1"
        Me.picLayer1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picLayer1.Size = New System.Drawing.Size(721, 417)
        Me.picLayer1.TabIndex = 0
        '
        '_picIcon_8
        '
        Me._picIcon_8.BackColor = System.Drawing.SystemColors.Control
        Me._picIcon_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._picIcon_8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._picIcon_8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picIcon.SetIndex(Me._picIcon_8, CType(8, Short))
        Me._picIcon_8.Location = New System.Drawing.Point(248, 24)
        Me._picIcon_8.Name = "_picIcon_8"
        Me._picIcon_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._picIcon_8.Size = New System.Drawing.Size(64, 64)
        Me._picIcon_8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me._picIcon_8.TabIndex = 69
        Me._picIcon_8.TabStop = False
        Me._picIcon_8.Tag = "SCAN_PRG_MAN"
        '
        '_picIcon_7
        '
        Me._picIcon_7.BackColor = System.Drawing.SystemColors.Control
        Me._picIcon_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._picIcon_7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._picIcon_7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picIcon.SetIndex(Me._picIcon_7, CType(7, Short))
        Me._picIcon_7.Location = New System.Drawing.Point(72, 296)
        Me._picIcon_7.Name = "_picIcon_7"
        Me._picIcon_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._picIcon_7.Size = New System.Drawing.Size(64, 64)
        Me._picIcon_7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me._picIcon_7.TabIndex = 7
        Me._picIcon_7.TabStop = False
        Me._picIcon_7.Tag = "PRINTER_PORT"
        '
        '_picLogo_0
        '
        Me._picLogo_0.BackColor = System.Drawing.SystemColors.Control
        Me._picLogo_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._picLogo_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._picLogo_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picLogo.SetIndex(Me._picLogo_0, CType(0, Short))
        Me._picLogo_0.Location = New System.Drawing.Point(600, 24)
        Me._picLogo_0.Name = "_picLogo_0"
        Me._picLogo_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._picLogo_0.Size = New System.Drawing.Size(84, 84)
        Me._picLogo_0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me._picLogo_0.TabIndex = 54
        Me._picLogo_0.TabStop = False
        Me._picLogo_0.Tag = "SCAN_TO_FILE"
        '
        '_picIcon_6
        '
        Me._picIcon_6.BackColor = System.Drawing.SystemColors.Control
        Me._picIcon_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._picIcon_6.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._picIcon_6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picIcon.SetIndex(Me._picIcon_6, CType(6, Short))
        Me._picIcon_6.Location = New System.Drawing.Point(576, 312)
        Me._picIcon_6.Name = "_picIcon_6"
        Me._picIcon_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._picIcon_6.Size = New System.Drawing.Size(129, 17)
        Me._picIcon_6.TabIndex = 6
        Me._picIcon_6.TabStop = False
        Me._picIcon_6.Tag = "SETTINGS"
        '
        '_picIcon_5
        '
        Me._picIcon_5.BackColor = System.Drawing.SystemColors.Control
        Me._picIcon_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._picIcon_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._picIcon_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picIcon.SetIndex(Me._picIcon_5, CType(5, Short))
        Me._picIcon_5.Location = New System.Drawing.Point(424, 160)
        Me._picIcon_5.Name = "_picIcon_5"
        Me._picIcon_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._picIcon_5.Size = New System.Drawing.Size(92, 66)
        Me._picIcon_5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me._picIcon_5.TabIndex = 5
        Me._picIcon_5.TabStop = False
        Me._picIcon_5.Tag = "SCAN_TO_FILE"
        '
        '_picIcon_2
        '
        Me._picIcon_2.BackColor = System.Drawing.SystemColors.Control
        Me._picIcon_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._picIcon_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._picIcon_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picIcon.SetIndex(Me._picIcon_2, CType(2, Short))
        Me._picIcon_2.Location = New System.Drawing.Point(432, 24)
        Me._picIcon_2.Name = "_picIcon_2"
        Me._picIcon_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._picIcon_2.Size = New System.Drawing.Size(64, 64)
        Me._picIcon_2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me._picIcon_2.TabIndex = 2
        Me._picIcon_2.TabStop = False
        Me._picIcon_2.Tag = "USER_MANUAL"
        '
        '_picIcon_4
        '
        Me._picIcon_4.BackColor = System.Drawing.SystemColors.Control
        Me._picIcon_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._picIcon_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._picIcon_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picIcon.SetIndex(Me._picIcon_4, CType(4, Short))
        Me._picIcon_4.Location = New System.Drawing.Point(248, 160)
        Me._picIcon_4.Name = "_picIcon_4"
        Me._picIcon_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._picIcon_4.Size = New System.Drawing.Size(64, 64)
        Me._picIcon_4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me._picIcon_4.TabIndex = 4
        Me._picIcon_4.TabStop = False
        Me._picIcon_4.Tag = "DEMO"
        '
        '_picIcon_3
        '
        Me._picIcon_3.BackColor = System.Drawing.SystemColors.Control
        Me._picIcon_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._picIcon_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._picIcon_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picIcon.SetIndex(Me._picIcon_3, CType(3, Short))
        Me._picIcon_3.Location = New System.Drawing.Point(64, 160)
        Me._picIcon_3.Name = "_picIcon_3"
        Me._picIcon_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._picIcon_3.Size = New System.Drawing.Size(72, 58)
        Me._picIcon_3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me._picIcon_3.TabIndex = 3
        Me._picIcon_3.TabStop = False
        Me._picIcon_3.Tag = "RES_KIT"
        '
        '_picIcon_1
        '
        Me._picIcon_1.BackColor = System.Drawing.SystemColors.Control
        Me._picIcon_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._picIcon_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._picIcon_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picIcon.SetIndex(Me._picIcon_1, CType(1, Short))
        Me._picIcon_1.Location = New System.Drawing.Point(72, 24)
        Me._picIcon_1.Name = "_picIcon_1"
        Me._picIcon_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._picIcon_1.Size = New System.Drawing.Size(64, 64)
        Me._picIcon_1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me._picIcon_1.TabIndex = 1
        Me._picIcon_1.TabStop = False
        Me._picIcon_1.Tag = "PRG_MANUAL"
        '
        '_lblIcon_8
        '
        Me._lblIcon_8.BackColor = System.Drawing.SystemColors.Control
        Me._lblIcon_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblIcon_8.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblIcon_8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblIcon.SetIndex(Me._lblIcon_8, CType(8, Short))
        Me._lblIcon_8.Location = New System.Drawing.Point(200, 104)
        Me._lblIcon_8.Name = "_lblIcon_8"
        Me._lblIcon_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblIcon_8.Size = New System.Drawing.Size(161, 41)
        Me._lblIcon_8.TabIndex = 70
        Me._lblIcon_8.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_lblIcon_7
        '
        Me._lblIcon_7.BackColor = System.Drawing.SystemColors.Control
        Me._lblIcon_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblIcon_7.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblIcon_7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblIcon.SetIndex(Me._lblIcon_7, CType(7, Short))
        Me._lblIcon_7.Location = New System.Drawing.Point(24, 376)
        Me._lblIcon_7.Name = "_lblIcon_7"
        Me._lblIcon_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblIcon_7.Size = New System.Drawing.Size(161, 17)
        Me._lblIcon_7.TabIndex = 58
        Me._lblIcon_7.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_lblIcon_6
        '
        Me._lblIcon_6.BackColor = System.Drawing.SystemColors.Window
        Me._lblIcon_6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblIcon_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblIcon_6.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblIcon_6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblIcon.SetIndex(Me._lblIcon_6, CType(6, Short))
        Me._lblIcon_6.Location = New System.Drawing.Point(576, 312)
        Me._lblIcon_6.Name = "_lblIcon_6"
        Me._lblIcon_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblIcon_6.Size = New System.Drawing.Size(129, 17)
        Me._lblIcon_6.TabIndex = 52
        Me._lblIcon_6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_lblHelp_0
        '
        Me._lblHelp_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblHelp_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblHelp_0.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblHelp_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblHelp.SetIndex(Me._lblHelp_0, CType(0, Short))
        Me._lblHelp_0.Location = New System.Drawing.Point(576, 136)
        Me._lblHelp_0.Name = "_lblHelp_0"
        Me._lblHelp_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblHelp_0.Size = New System.Drawing.Size(129, 153)
        Me._lblHelp_0.TabIndex = 51
        '
        '_lblIcon_5
        '
        Me._lblIcon_5.BackColor = System.Drawing.SystemColors.Control
        Me._lblIcon_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblIcon_5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblIcon_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblIcon.SetIndex(Me._lblIcon_5, CType(5, Short))
        Me._lblIcon_5.Location = New System.Drawing.Point(384, 240)
        Me._lblIcon_5.Name = "_lblIcon_5"
        Me._lblIcon_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblIcon_5.Size = New System.Drawing.Size(161, 17)
        Me._lblIcon_5.TabIndex = 50
        Me._lblIcon_5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_lblIcon_2
        '
        Me._lblIcon_2.BackColor = System.Drawing.SystemColors.Control
        Me._lblIcon_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblIcon_2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblIcon_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblIcon.SetIndex(Me._lblIcon_2, CType(2, Short))
        Me._lblIcon_2.Location = New System.Drawing.Point(384, 104)
        Me._lblIcon_2.Name = "_lblIcon_2"
        Me._lblIcon_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblIcon_2.Size = New System.Drawing.Size(161, 33)
        Me._lblIcon_2.TabIndex = 49
        Me._lblIcon_2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_lblIcon_4
        '
        Me._lblIcon_4.BackColor = System.Drawing.SystemColors.Control
        Me._lblIcon_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblIcon_4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblIcon_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblIcon.SetIndex(Me._lblIcon_4, CType(4, Short))
        Me._lblIcon_4.Location = New System.Drawing.Point(200, 240)
        Me._lblIcon_4.Name = "_lblIcon_4"
        Me._lblIcon_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblIcon_4.Size = New System.Drawing.Size(161, 17)
        Me._lblIcon_4.TabIndex = 48
        Me._lblIcon_4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_lblIcon_3
        '
        Me._lblIcon_3.BackColor = System.Drawing.SystemColors.Control
        Me._lblIcon_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblIcon_3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblIcon_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblIcon.SetIndex(Me._lblIcon_3, CType(3, Short))
        Me._lblIcon_3.Location = New System.Drawing.Point(24, 240)
        Me._lblIcon_3.Name = "_lblIcon_3"
        Me._lblIcon_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblIcon_3.Size = New System.Drawing.Size(161, 17)
        Me._lblIcon_3.TabIndex = 47
        Me._lblIcon_3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_lblIcon_1
        '
        Me._lblIcon_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblIcon_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblIcon_1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblIcon_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblIcon.SetIndex(Me._lblIcon_1, CType(1, Short))
        Me._lblIcon_1.Location = New System.Drawing.Point(24, 104)
        Me._lblIcon_1.Name = "_lblIcon_1"
        Me._lblIcon_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblIcon_1.Size = New System.Drawing.Size(161, 33)
        Me._lblIcon_1.TabIndex = 46
        Me._lblIcon_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'picLayer2
        '
        Me.picLayer2.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.picLayer2.Controls.Add(Me._picLogo_1)
        Me.picLayer2.Cursor = System.Windows.Forms.Cursors.Default
        Me.picLayer2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picLayer2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picLayer2.Location = New System.Drawing.Point(16, 40)
        Me.picLayer2.Name = "picLayer2"
        Me.picLayer2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picLayer2.Size = New System.Drawing.Size(721, 417)
        Me.picLayer2.TabIndex = 53
        '
        '_picLogo_1
        '
        Me._picLogo_1.BackColor = System.Drawing.SystemColors.Control
        Me._picLogo_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._picLogo_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._picLogo_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picLogo.SetIndex(Me._picLogo_1, CType(1, Short))
        Me._picLogo_1.Location = New System.Drawing.Point(600, 24)
        Me._picLogo_1.Name = "_picLogo_1"
        Me._picLogo_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._picLogo_1.Size = New System.Drawing.Size(84, 84)
        Me._picLogo_1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me._picLogo_1.TabIndex = 55
        Me._picLogo_1.TabStop = False
        Me._picLogo_1.Tag = "SCAN_TO_FILE"
        '
        'picLayer3
        '
        Me.picLayer3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.picLayer3.Controls.Add(Me.frmLANSettings)
        Me.picLayer3.Controls.Add(Me._picLogo_2)
        Me.picLayer3.Controls.Add(Me.frmLPTSettings)
        Me.picLayer3.Controls.Add(Me.frmCOMSettings)
        Me.picLayer3.Controls.Add(Me.cmdOK3)
        Me.picLayer3.Controls.Add(Me.cmdCancel3)
        Me.picLayer3.Controls.Add(Me.cmdApply)
        Me.picLayer3.Controls.Add(Me.frmPort)
        Me.picLayer3.Controls.Add(Me._lblHelp_1)
        Me.picLayer3.Cursor = System.Windows.Forms.Cursors.Default
        Me.picLayer3.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picLayer3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picLayer3.Location = New System.Drawing.Point(0, 8)
        Me.picLayer3.Name = "picLayer3"
        Me.picLayer3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picLayer3.Size = New System.Drawing.Size(721, 417)
        Me.picLayer3.TabIndex = 60
        '
        'frmLANSettings
        '
        Me.frmLANSettings.BackColor = System.Drawing.SystemColors.Control
        Me.frmLANSettings.Controls.Add(Me.frmLANPort)
        Me.frmLANSettings.Controls.Add(Me.frmIPAddress)
        Me.frmLANSettings.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frmLANSettings.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmLANSettings.Location = New System.Drawing.Point(320, 8)
        Me.frmLANSettings.Name = "frmLANSettings"
        Me.frmLANSettings.Padding = New System.Windows.Forms.Padding(0)
        Me.frmLANSettings.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frmLANSettings.Size = New System.Drawing.Size(241, 178)
        Me.frmLANSettings.TabIndex = 73
        Me.frmLANSettings.TabStop = False
        Me.frmLANSettings.Text = "LAN settings"
        '
        'frmLANPort
        '
        Me.frmLANPort.BackColor = System.Drawing.SystemColors.Control
        Me.frmLANPort.Controls.Add(Me.txtLANPort)
        Me.frmLANPort.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frmLANPort.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmLANPort.Location = New System.Drawing.Point(24, 97)
        Me.frmLANPort.Name = "frmLANPort"
        Me.frmLANPort.Padding = New System.Windows.Forms.Padding(0)
        Me.frmLANPort.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frmLANPort.Size = New System.Drawing.Size(196, 60)
        Me.frmLANPort.TabIndex = 66
        Me.frmLANPort.TabStop = False
        Me.frmLANPort.Text = "Port"
        '
        'txtLANPort
        '
        Me.txtLANPort.AcceptsReturn = True
        Me.txtLANPort.BackColor = System.Drawing.SystemColors.Window
        Me.txtLANPort.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLANPort.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLANPort.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLANPort.Location = New System.Drawing.Point(8, 24)
        Me.txtLANPort.MaxLength = 0
        Me.txtLANPort.Name = "txtLANPort"
        Me.txtLANPort.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLANPort.Size = New System.Drawing.Size(178, 21)
        Me.txtLANPort.TabIndex = 219
        '
        'frmIPAddress
        '
        Me.frmIPAddress.BackColor = System.Drawing.SystemColors.Control
        Me.frmIPAddress.Controls.Add(Me.txtIPAddress)
        Me.frmIPAddress.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frmIPAddress.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmIPAddress.Location = New System.Drawing.Point(24, 25)
        Me.frmIPAddress.Name = "frmIPAddress"
        Me.frmIPAddress.Padding = New System.Windows.Forms.Padding(0)
        Me.frmIPAddress.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frmIPAddress.Size = New System.Drawing.Size(196, 60)
        Me.frmIPAddress.TabIndex = 65
        Me.frmIPAddress.TabStop = False
        Me.frmIPAddress.Text = "IP Address"
        '
        'txtIPAddress
        '
        Me.txtIPAddress.AcceptsReturn = True
        Me.txtIPAddress.BackColor = System.Drawing.SystemColors.Window
        Me.txtIPAddress.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtIPAddress.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIPAddress.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtIPAddress.Location = New System.Drawing.Point(8, 24)
        Me.txtIPAddress.MaxLength = 0
        Me.txtIPAddress.Name = "txtIPAddress"
        Me.txtIPAddress.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtIPAddress.Size = New System.Drawing.Size(178, 21)
        Me.txtIPAddress.TabIndex = 218
        '
        '_picLogo_2
        '
        Me._picLogo_2.BackColor = System.Drawing.SystemColors.Control
        Me._picLogo_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._picLogo_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._picLogo_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picLogo.SetIndex(Me._picLogo_2, CType(2, Short))
        Me._picLogo_2.Location = New System.Drawing.Point(600, 24)
        Me._picLogo_2.Name = "_picLogo_2"
        Me._picLogo_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._picLogo_2.Size = New System.Drawing.Size(84, 84)
        Me._picLogo_2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me._picLogo_2.TabIndex = 71
        Me._picLogo_2.TabStop = False
        Me._picLogo_2.Tag = "SCAN_TO_FILE"
        '
        'frmLPTSettings
        '
        Me.frmLPTSettings.BackColor = System.Drawing.SystemColors.Control
        Me.frmLPTSettings.Controls.Add(Me.chkECP)
        Me.frmLPTSettings.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frmLPTSettings.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmLPTSettings.Location = New System.Drawing.Point(320, 8)
        Me.frmLPTSettings.Name = "frmLPTSettings"
        Me.frmLPTSettings.Padding = New System.Windows.Forms.Padding(0)
        Me.frmLPTSettings.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frmLPTSettings.Size = New System.Drawing.Size(241, 57)
        Me.frmLPTSettings.TabIndex = 68
        Me.frmLPTSettings.TabStop = False
        Me.frmLPTSettings.Text = "LPT settings"
        '
        'chkECP
        '
        Me.chkECP.BackColor = System.Drawing.SystemColors.Control
        Me.chkECP.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkECP.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkECP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkECP.Location = New System.Drawing.Point(24, 24)
        Me.chkECP.Name = "chkECP"
        Me.chkECP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkECP.Size = New System.Drawing.Size(209, 25)
        Me.chkECP.TabIndex = 43
        Me.chkECP.Text = "Bidirectional support (ECP)"
        Me.chkECP.UseVisualStyleBackColor = False
        '
        'frmCOMSettings
        '
        Me.frmCOMSettings.BackColor = System.Drawing.SystemColors.Control
        Me.frmCOMSettings.Controls.Add(Me.frmStopBit)
        Me.frmCOMSettings.Controls.Add(Me.frmDataBit)
        Me.frmCOMSettings.Controls.Add(Me.frmParity)
        Me.frmCOMSettings.Controls.Add(Me.frmBaudRate)
        Me.frmCOMSettings.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frmCOMSettings.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmCOMSettings.Location = New System.Drawing.Point(320, 8)
        Me.frmCOMSettings.Name = "frmCOMSettings"
        Me.frmCOMSettings.Padding = New System.Windows.Forms.Padding(0)
        Me.frmCOMSettings.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frmCOMSettings.Size = New System.Drawing.Size(241, 305)
        Me.frmCOMSettings.TabIndex = 62
        Me.frmCOMSettings.TabStop = False
        Me.frmCOMSettings.Text = "COM settings"
        '
        'frmStopBit
        '
        Me.frmStopBit.BackColor = System.Drawing.SystemColors.Control
        Me.frmStopBit.Controls.Add(Me._StopBit_0)
        Me.frmStopBit.Controls.Add(Me._StopBit_1)
        Me.frmStopBit.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frmStopBit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmStopBit.Location = New System.Drawing.Point(128, 216)
        Me.frmStopBit.Name = "frmStopBit"
        Me.frmStopBit.Padding = New System.Windows.Forms.Padding(0)
        Me.frmStopBit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frmStopBit.Size = New System.Drawing.Size(97, 81)
        Me.frmStopBit.TabIndex = 66
        Me.frmStopBit.TabStop = False
        Me.frmStopBit.Text = "Stop bits"
        '
        '_StopBit_0
        '
        Me._StopBit_0.BackColor = System.Drawing.SystemColors.Control
        Me._StopBit_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._StopBit_0.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._StopBit_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.StopBit.SetIndex(Me._StopBit_0, CType(0, Short))
        Me._StopBit_0.Location = New System.Drawing.Point(24, 24)
        Me._StopBit_0.Name = "_StopBit_0"
        Me._StopBit_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._StopBit_0.Size = New System.Drawing.Size(65, 25)
        Me._StopBit_0.TabIndex = 39
        Me._StopBit_0.TabStop = True
        Me._StopBit_0.Text = "1"
        Me._StopBit_0.UseVisualStyleBackColor = False
        '
        '_StopBit_1
        '
        Me._StopBit_1.BackColor = System.Drawing.SystemColors.Control
        Me._StopBit_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._StopBit_1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._StopBit_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.StopBit.SetIndex(Me._StopBit_1, CType(1, Short))
        Me._StopBit_1.Location = New System.Drawing.Point(24, 48)
        Me._StopBit_1.Name = "_StopBit_1"
        Me._StopBit_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._StopBit_1.Size = New System.Drawing.Size(65, 25)
        Me._StopBit_1.TabIndex = 40
        Me._StopBit_1.TabStop = True
        Me._StopBit_1.Text = "2"
        Me._StopBit_1.UseVisualStyleBackColor = False
        '
        'frmDataBit
        '
        Me.frmDataBit.BackColor = System.Drawing.SystemColors.Control
        Me.frmDataBit.Controls.Add(Me._DataBit_0)
        Me.frmDataBit.Controls.Add(Me._DataBit_1)
        Me.frmDataBit.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frmDataBit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmDataBit.Location = New System.Drawing.Point(128, 128)
        Me.frmDataBit.Name = "frmDataBit"
        Me.frmDataBit.Padding = New System.Windows.Forms.Padding(0)
        Me.frmDataBit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frmDataBit.Size = New System.Drawing.Size(97, 81)
        Me.frmDataBit.TabIndex = 65
        Me.frmDataBit.TabStop = False
        Me.frmDataBit.Text = "Data bits"
        '
        '_DataBit_0
        '
        Me._DataBit_0.BackColor = System.Drawing.SystemColors.Control
        Me._DataBit_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._DataBit_0.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._DataBit_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DataBit.SetIndex(Me._DataBit_0, CType(0, Short))
        Me._DataBit_0.Location = New System.Drawing.Point(24, 24)
        Me._DataBit_0.Name = "_DataBit_0"
        Me._DataBit_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._DataBit_0.Size = New System.Drawing.Size(65, 25)
        Me._DataBit_0.TabIndex = 41
        Me._DataBit_0.TabStop = True
        Me._DataBit_0.Text = "7"
        Me._DataBit_0.UseVisualStyleBackColor = False
        '
        '_DataBit_1
        '
        Me._DataBit_1.BackColor = System.Drawing.SystemColors.Control
        Me._DataBit_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._DataBit_1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._DataBit_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DataBit.SetIndex(Me._DataBit_1, CType(1, Short))
        Me._DataBit_1.Location = New System.Drawing.Point(24, 48)
        Me._DataBit_1.Name = "_DataBit_1"
        Me._DataBit_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._DataBit_1.Size = New System.Drawing.Size(65, 25)
        Me._DataBit_1.TabIndex = 42
        Me._DataBit_1.TabStop = True
        Me._DataBit_1.Text = "8"
        Me._DataBit_1.UseVisualStyleBackColor = False
        '
        'frmParity
        '
        Me.frmParity.BackColor = System.Drawing.SystemColors.Control
        Me.frmParity.Controls.Add(Me._Parity_0)
        Me.frmParity.Controls.Add(Me._Parity_1)
        Me.frmParity.Controls.Add(Me._Parity_2)
        Me.frmParity.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frmParity.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmParity.Location = New System.Drawing.Point(128, 16)
        Me.frmParity.Name = "frmParity"
        Me.frmParity.Padding = New System.Windows.Forms.Padding(0)
        Me.frmParity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frmParity.Size = New System.Drawing.Size(97, 105)
        Me.frmParity.TabIndex = 64
        Me.frmParity.TabStop = False
        Me.frmParity.Text = "Parity"
        '
        '_Parity_0
        '
        Me._Parity_0.BackColor = System.Drawing.SystemColors.Control
        Me._Parity_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Parity_0.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Parity_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Parity.SetIndex(Me._Parity_0, CType(0, Short))
        Me._Parity_0.Location = New System.Drawing.Point(16, 24)
        Me._Parity_0.Name = "_Parity_0"
        Me._Parity_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Parity_0.Size = New System.Drawing.Size(73, 25)
        Me._Parity_0.TabIndex = 36
        Me._Parity_0.TabStop = True
        Me._Parity_0.Tag = "N"
        Me._Parity_0.Text = "None"
        Me._Parity_0.UseVisualStyleBackColor = False
        '
        '_Parity_1
        '
        Me._Parity_1.BackColor = System.Drawing.SystemColors.Control
        Me._Parity_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Parity_1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Parity_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Parity.SetIndex(Me._Parity_1, CType(1, Short))
        Me._Parity_1.Location = New System.Drawing.Point(16, 48)
        Me._Parity_1.Name = "_Parity_1"
        Me._Parity_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Parity_1.Size = New System.Drawing.Size(73, 25)
        Me._Parity_1.TabIndex = 37
        Me._Parity_1.TabStop = True
        Me._Parity_1.Tag = "E"
        Me._Parity_1.Text = "Even"
        Me._Parity_1.UseVisualStyleBackColor = False
        '
        '_Parity_2
        '
        Me._Parity_2.BackColor = System.Drawing.SystemColors.Control
        Me._Parity_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Parity_2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Parity_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Parity.SetIndex(Me._Parity_2, CType(2, Short))
        Me._Parity_2.Location = New System.Drawing.Point(16, 72)
        Me._Parity_2.Name = "_Parity_2"
        Me._Parity_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Parity_2.Size = New System.Drawing.Size(73, 25)
        Me._Parity_2.TabIndex = 38
        Me._Parity_2.TabStop = True
        Me._Parity_2.Tag = "O"
        Me._Parity_2.Text = "Odd"
        Me._Parity_2.UseVisualStyleBackColor = False
        '
        'frmBaudRate
        '
        Me.frmBaudRate.BackColor = System.Drawing.SystemColors.Control
        Me.frmBaudRate.Controls.Add(Me._BaudRate_7)
        Me.frmBaudRate.Controls.Add(Me._BaudRate_6)
        Me.frmBaudRate.Controls.Add(Me._BaudRate_5)
        Me.frmBaudRate.Controls.Add(Me._BaudRate_0)
        Me.frmBaudRate.Controls.Add(Me._BaudRate_1)
        Me.frmBaudRate.Controls.Add(Me._BaudRate_2)
        Me.frmBaudRate.Controls.Add(Me._BaudRate_3)
        Me.frmBaudRate.Controls.Add(Me._BaudRate_4)
        Me.frmBaudRate.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frmBaudRate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmBaudRate.Location = New System.Drawing.Point(16, 40)
        Me.frmBaudRate.Name = "frmBaudRate"
        Me.frmBaudRate.Padding = New System.Windows.Forms.Padding(0)
        Me.frmBaudRate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frmBaudRate.Size = New System.Drawing.Size(97, 225)
        Me.frmBaudRate.TabIndex = 63
        Me.frmBaudRate.TabStop = False
        Me.frmBaudRate.Text = "Baud rate"
        '
        '_BaudRate_7
        '
        Me._BaudRate_7.BackColor = System.Drawing.SystemColors.Control
        Me._BaudRate_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._BaudRate_7.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._BaudRate_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BaudRate.SetIndex(Me._BaudRate_7, CType(7, Short))
        Me._BaudRate_7.Location = New System.Drawing.Point(16, 24)
        Me._BaudRate_7.Name = "_BaudRate_7"
        Me._BaudRate_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._BaudRate_7.Size = New System.Drawing.Size(73, 25)
        Me._BaudRate_7.TabIndex = 28
        Me._BaudRate_7.TabStop = True
        Me._BaudRate_7.Text = "115200"
        Me._BaudRate_7.UseVisualStyleBackColor = False
        '
        '_BaudRate_6
        '
        Me._BaudRate_6.BackColor = System.Drawing.SystemColors.Control
        Me._BaudRate_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._BaudRate_6.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._BaudRate_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BaudRate.SetIndex(Me._BaudRate_6, CType(6, Short))
        Me._BaudRate_6.Location = New System.Drawing.Point(16, 48)
        Me._BaudRate_6.Name = "_BaudRate_6"
        Me._BaudRate_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._BaudRate_6.Size = New System.Drawing.Size(73, 25)
        Me._BaudRate_6.TabIndex = 29
        Me._BaudRate_6.TabStop = True
        Me._BaudRate_6.Text = "57600"
        Me._BaudRate_6.UseVisualStyleBackColor = False
        '
        '_BaudRate_5
        '
        Me._BaudRate_5.BackColor = System.Drawing.SystemColors.Control
        Me._BaudRate_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._BaudRate_5.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._BaudRate_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BaudRate.SetIndex(Me._BaudRate_5, CType(5, Short))
        Me._BaudRate_5.Location = New System.Drawing.Point(16, 72)
        Me._BaudRate_5.Name = "_BaudRate_5"
        Me._BaudRate_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._BaudRate_5.Size = New System.Drawing.Size(73, 25)
        Me._BaudRate_5.TabIndex = 30
        Me._BaudRate_5.TabStop = True
        Me._BaudRate_5.Text = "38400"
        Me._BaudRate_5.UseVisualStyleBackColor = False
        '
        '_BaudRate_0
        '
        Me._BaudRate_0.BackColor = System.Drawing.SystemColors.Control
        Me._BaudRate_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._BaudRate_0.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._BaudRate_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BaudRate.SetIndex(Me._BaudRate_0, CType(0, Short))
        Me._BaudRate_0.Location = New System.Drawing.Point(16, 192)
        Me._BaudRate_0.Name = "_BaudRate_0"
        Me._BaudRate_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._BaudRate_0.Size = New System.Drawing.Size(73, 25)
        Me._BaudRate_0.TabIndex = 35
        Me._BaudRate_0.TabStop = True
        Me._BaudRate_0.Text = "1200"
        Me._BaudRate_0.UseVisualStyleBackColor = False
        '
        '_BaudRate_1
        '
        Me._BaudRate_1.BackColor = System.Drawing.SystemColors.Control
        Me._BaudRate_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._BaudRate_1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._BaudRate_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BaudRate.SetIndex(Me._BaudRate_1, CType(1, Short))
        Me._BaudRate_1.Location = New System.Drawing.Point(16, 168)
        Me._BaudRate_1.Name = "_BaudRate_1"
        Me._BaudRate_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._BaudRate_1.Size = New System.Drawing.Size(73, 25)
        Me._BaudRate_1.TabIndex = 34
        Me._BaudRate_1.TabStop = True
        Me._BaudRate_1.Text = "2400"
        Me._BaudRate_1.UseVisualStyleBackColor = False
        '
        '_BaudRate_2
        '
        Me._BaudRate_2.BackColor = System.Drawing.SystemColors.Control
        Me._BaudRate_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._BaudRate_2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._BaudRate_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BaudRate.SetIndex(Me._BaudRate_2, CType(2, Short))
        Me._BaudRate_2.Location = New System.Drawing.Point(16, 144)
        Me._BaudRate_2.Name = "_BaudRate_2"
        Me._BaudRate_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._BaudRate_2.Size = New System.Drawing.Size(73, 25)
        Me._BaudRate_2.TabIndex = 33
        Me._BaudRate_2.TabStop = True
        Me._BaudRate_2.Text = "4800"
        Me._BaudRate_2.UseVisualStyleBackColor = False
        '
        '_BaudRate_3
        '
        Me._BaudRate_3.BackColor = System.Drawing.SystemColors.Control
        Me._BaudRate_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._BaudRate_3.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._BaudRate_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BaudRate.SetIndex(Me._BaudRate_3, CType(3, Short))
        Me._BaudRate_3.Location = New System.Drawing.Point(16, 120)
        Me._BaudRate_3.Name = "_BaudRate_3"
        Me._BaudRate_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._BaudRate_3.Size = New System.Drawing.Size(73, 25)
        Me._BaudRate_3.TabIndex = 32
        Me._BaudRate_3.TabStop = True
        Me._BaudRate_3.Text = "9600"
        Me._BaudRate_3.UseVisualStyleBackColor = False
        '
        '_BaudRate_4
        '
        Me._BaudRate_4.BackColor = System.Drawing.SystemColors.Control
        Me._BaudRate_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._BaudRate_4.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._BaudRate_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BaudRate.SetIndex(Me._BaudRate_4, CType(4, Short))
        Me._BaudRate_4.Location = New System.Drawing.Point(16, 96)
        Me._BaudRate_4.Name = "_BaudRate_4"
        Me._BaudRate_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._BaudRate_4.Size = New System.Drawing.Size(73, 25)
        Me._BaudRate_4.TabIndex = 31
        Me._BaudRate_4.TabStop = True
        Me._BaudRate_4.Text = "19200"
        Me._BaudRate_4.UseVisualStyleBackColor = False
        '
        'cmdOK3
        '
        Me.cmdOK3.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK3.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOK3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK3.Location = New System.Drawing.Point(208, 360)
        Me.cmdOK3.Name = "cmdOK3"
        Me.cmdOK3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK3.Size = New System.Drawing.Size(89, 25)
        Me.cmdOK3.TabIndex = 8
        Me.cmdOK3.Text = "OK"
        Me.cmdOK3.UseVisualStyleBackColor = False
        '
        'cmdCancel3
        '
        Me.cmdCancel3.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel3.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel3.Location = New System.Drawing.Point(208, 320)
        Me.cmdCancel3.Name = "cmdCancel3"
        Me.cmdCancel3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel3.Size = New System.Drawing.Size(89, 25)
        Me.cmdCancel3.TabIndex = 10
        Me.cmdCancel3.Text = "Cancel"
        Me.cmdCancel3.UseVisualStyleBackColor = False
        '
        'cmdApply
        '
        Me.cmdApply.BackColor = System.Drawing.SystemColors.Control
        Me.cmdApply.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdApply.Enabled = False
        Me.cmdApply.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdApply.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdApply.Location = New System.Drawing.Point(208, 280)
        Me.cmdApply.Name = "cmdApply"
        Me.cmdApply.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdApply.Size = New System.Drawing.Size(89, 25)
        Me.cmdApply.TabIndex = 9
        Me.cmdApply.Text = "Apply"
        Me.cmdApply.UseVisualStyleBackColor = False
        '
        'frmPort
        '
        Me.frmPort.BackColor = System.Drawing.SystemColors.Control
        Me.frmPort.Controls.Add(Me._Port_15)
        Me.frmPort.Controls.Add(Me._Port_14)
        Me.frmPort.Controls.Add(Me._Port_3)
        Me.frmPort.Controls.Add(Me._Port_2)
        Me.frmPort.Controls.Add(Me._Port_1)
        Me.frmPort.Controls.Add(Me._Port_0)
        Me.frmPort.Controls.Add(Me._Port_8)
        Me.frmPort.Controls.Add(Me._Port_9)
        Me.frmPort.Controls.Add(Me._Port_10)
        Me.frmPort.Controls.Add(Me._Port_4)
        Me.frmPort.Controls.Add(Me._Port_5)
        Me.frmPort.Controls.Add(Me._Port_6)
        Me.frmPort.Controls.Add(Me._Port_7)
        Me.frmPort.Controls.Add(Me._Port_11)
        Me.frmPort.Controls.Add(Me._Port_12)
        Me.frmPort.Controls.Add(Me._Port_13)
        Me.frmPort.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frmPort.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmPort.Location = New System.Drawing.Point(16, 8)
        Me.frmPort.Name = "frmPort"
        Me.frmPort.Padding = New System.Windows.Forms.Padding(0)
        Me.frmPort.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frmPort.Size = New System.Drawing.Size(169, 402)
        Me.frmPort.TabIndex = 61
        Me.frmPort.TabStop = False
        Me.frmPort.Text = "Device port"
        '
        '_Port_15
        '
        Me._Port_15.BackColor = System.Drawing.SystemColors.Control
        Me._Port_15.Cursor = System.Windows.Forms.Cursors.Default
        Me._Port_15.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Port_15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Port.SetIndex(Me._Port_15, CType(15, Short))
        Me._Port_15.Location = New System.Drawing.Point(32, 376)
        Me._Port_15.Name = "_Port_15"
        Me._Port_15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Port_15.Size = New System.Drawing.Size(73, 25)
        Me._Port_15.TabIndex = 27
        Me._Port_15.TabStop = True
        Me._Port_15.Text = "LAN"
        Me._Port_15.UseVisualStyleBackColor = False
        '
        '_Port_14
        '
        Me._Port_14.BackColor = System.Drawing.SystemColors.Control
        Me._Port_14.Cursor = System.Windows.Forms.Cursors.Default
        Me._Port_14.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Port_14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Port.SetIndex(Me._Port_14, CType(14, Short))
        Me._Port_14.Location = New System.Drawing.Point(32, 208)
        Me._Port_14.Name = "_Port_14"
        Me._Port_14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Port_14.Size = New System.Drawing.Size(73, 25)
        Me._Port_14.TabIndex = 26
        Me._Port_14.TabStop = True
        Me._Port_14.Text = "COM9"
        Me._Port_14.UseVisualStyleBackColor = False
        '
        '_Port_3
        '
        Me._Port_3.BackColor = System.Drawing.SystemColors.Control
        Me._Port_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._Port_3.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Port_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Port.SetIndex(Me._Port_3, CType(3, Short))
        Me._Port_3.Location = New System.Drawing.Point(32, 88)
        Me._Port_3.Name = "_Port_3"
        Me._Port_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Port_3.Size = New System.Drawing.Size(73, 25)
        Me._Port_3.TabIndex = 15
        Me._Port_3.TabStop = True
        Me._Port_3.Text = "COM4"
        Me._Port_3.UseVisualStyleBackColor = False
        '
        '_Port_2
        '
        Me._Port_2.BackColor = System.Drawing.SystemColors.Control
        Me._Port_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Port_2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Port_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Port.SetIndex(Me._Port_2, CType(2, Short))
        Me._Port_2.Location = New System.Drawing.Point(32, 64)
        Me._Port_2.Name = "_Port_2"
        Me._Port_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Port_2.Size = New System.Drawing.Size(73, 25)
        Me._Port_2.TabIndex = 14
        Me._Port_2.TabStop = True
        Me._Port_2.Text = "COM3"
        Me._Port_2.UseVisualStyleBackColor = False
        '
        '_Port_1
        '
        Me._Port_1.BackColor = System.Drawing.SystemColors.Control
        Me._Port_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Port_1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Port_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Port.SetIndex(Me._Port_1, CType(1, Short))
        Me._Port_1.Location = New System.Drawing.Point(32, 40)
        Me._Port_1.Name = "_Port_1"
        Me._Port_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Port_1.Size = New System.Drawing.Size(73, 25)
        Me._Port_1.TabIndex = 13
        Me._Port_1.TabStop = True
        Me._Port_1.Text = "COM2"
        Me._Port_1.UseVisualStyleBackColor = False
        '
        '_Port_0
        '
        Me._Port_0.BackColor = System.Drawing.SystemColors.Control
        Me._Port_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Port_0.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Port_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Port.SetIndex(Me._Port_0, CType(0, Short))
        Me._Port_0.Location = New System.Drawing.Point(32, 16)
        Me._Port_0.Name = "_Port_0"
        Me._Port_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Port_0.Size = New System.Drawing.Size(73, 25)
        Me._Port_0.TabIndex = 12
        Me._Port_0.TabStop = True
        Me._Port_0.Text = "COM1"
        Me._Port_0.UseVisualStyleBackColor = False
        '
        '_Port_8
        '
        Me._Port_8.BackColor = System.Drawing.SystemColors.Control
        Me._Port_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._Port_8.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Port_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Port.SetIndex(Me._Port_8, CType(8, Short))
        Me._Port_8.Location = New System.Drawing.Point(32, 232)
        Me._Port_8.Name = "_Port_8"
        Me._Port_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Port_8.Size = New System.Drawing.Size(73, 25)
        Me._Port_8.TabIndex = 20
        Me._Port_8.TabStop = True
        Me._Port_8.Text = "LPT1"
        Me._Port_8.UseVisualStyleBackColor = False
        '
        '_Port_9
        '
        Me._Port_9.BackColor = System.Drawing.SystemColors.Control
        Me._Port_9.Cursor = System.Windows.Forms.Cursors.Default
        Me._Port_9.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Port_9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Port.SetIndex(Me._Port_9, CType(9, Short))
        Me._Port_9.Location = New System.Drawing.Point(32, 256)
        Me._Port_9.Name = "_Port_9"
        Me._Port_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Port_9.Size = New System.Drawing.Size(73, 25)
        Me._Port_9.TabIndex = 21
        Me._Port_9.TabStop = True
        Me._Port_9.Text = "LPT2"
        Me._Port_9.UseVisualStyleBackColor = False
        '
        '_Port_10
        '
        Me._Port_10.BackColor = System.Drawing.SystemColors.Control
        Me._Port_10.Cursor = System.Windows.Forms.Cursors.Default
        Me._Port_10.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Port_10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Port.SetIndex(Me._Port_10, CType(10, Short))
        Me._Port_10.Location = New System.Drawing.Point(32, 280)
        Me._Port_10.Name = "_Port_10"
        Me._Port_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Port_10.Size = New System.Drawing.Size(73, 25)
        Me._Port_10.TabIndex = 22
        Me._Port_10.TabStop = True
        Me._Port_10.Text = "LPT3"
        Me._Port_10.UseVisualStyleBackColor = False
        '
        '_Port_4
        '
        Me._Port_4.BackColor = System.Drawing.SystemColors.Control
        Me._Port_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._Port_4.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Port_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Port.SetIndex(Me._Port_4, CType(4, Short))
        Me._Port_4.Location = New System.Drawing.Point(32, 112)
        Me._Port_4.Name = "_Port_4"
        Me._Port_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Port_4.Size = New System.Drawing.Size(73, 25)
        Me._Port_4.TabIndex = 16
        Me._Port_4.TabStop = True
        Me._Port_4.Text = "COM5"
        Me._Port_4.UseVisualStyleBackColor = False
        '
        '_Port_5
        '
        Me._Port_5.BackColor = System.Drawing.SystemColors.Control
        Me._Port_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._Port_5.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Port_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Port.SetIndex(Me._Port_5, CType(5, Short))
        Me._Port_5.Location = New System.Drawing.Point(32, 136)
        Me._Port_5.Name = "_Port_5"
        Me._Port_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Port_5.Size = New System.Drawing.Size(73, 25)
        Me._Port_5.TabIndex = 17
        Me._Port_5.TabStop = True
        Me._Port_5.Text = "COM6"
        Me._Port_5.UseVisualStyleBackColor = False
        '
        '_Port_6
        '
        Me._Port_6.BackColor = System.Drawing.SystemColors.Control
        Me._Port_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._Port_6.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Port_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Port.SetIndex(Me._Port_6, CType(6, Short))
        Me._Port_6.Location = New System.Drawing.Point(32, 160)
        Me._Port_6.Name = "_Port_6"
        Me._Port_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Port_6.Size = New System.Drawing.Size(73, 25)
        Me._Port_6.TabIndex = 18
        Me._Port_6.TabStop = True
        Me._Port_6.Text = "COM7"
        Me._Port_6.UseVisualStyleBackColor = False
        '
        '_Port_7
        '
        Me._Port_7.BackColor = System.Drawing.SystemColors.Control
        Me._Port_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._Port_7.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Port_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Port.SetIndex(Me._Port_7, CType(7, Short))
        Me._Port_7.Location = New System.Drawing.Point(32, 184)
        Me._Port_7.Name = "_Port_7"
        Me._Port_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Port_7.Size = New System.Drawing.Size(73, 25)
        Me._Port_7.TabIndex = 19
        Me._Port_7.TabStop = True
        Me._Port_7.Text = "COM8"
        Me._Port_7.UseVisualStyleBackColor = False
        '
        '_Port_11
        '
        Me._Port_11.BackColor = System.Drawing.SystemColors.Control
        Me._Port_11.Cursor = System.Windows.Forms.Cursors.Default
        Me._Port_11.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Port_11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Port.SetIndex(Me._Port_11, CType(11, Short))
        Me._Port_11.Location = New System.Drawing.Point(32, 304)
        Me._Port_11.Name = "_Port_11"
        Me._Port_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Port_11.Size = New System.Drawing.Size(73, 25)
        Me._Port_11.TabIndex = 23
        Me._Port_11.TabStop = True
        Me._Port_11.Text = "LPT4"
        Me._Port_11.UseVisualStyleBackColor = False
        '
        '_Port_12
        '
        Me._Port_12.BackColor = System.Drawing.SystemColors.Control
        Me._Port_12.Cursor = System.Windows.Forms.Cursors.Default
        Me._Port_12.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Port_12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Port.SetIndex(Me._Port_12, CType(12, Short))
        Me._Port_12.Location = New System.Drawing.Point(32, 328)
        Me._Port_12.Name = "_Port_12"
        Me._Port_12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Port_12.Size = New System.Drawing.Size(73, 25)
        Me._Port_12.TabIndex = 24
        Me._Port_12.TabStop = True
        Me._Port_12.Text = "LPT5"
        Me._Port_12.UseVisualStyleBackColor = False
        '
        '_Port_13
        '
        Me._Port_13.BackColor = System.Drawing.SystemColors.Control
        Me._Port_13.Cursor = System.Windows.Forms.Cursors.Default
        Me._Port_13.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Port_13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Port.SetIndex(Me._Port_13, CType(13, Short))
        Me._Port_13.Location = New System.Drawing.Point(32, 352)
        Me._Port_13.Name = "_Port_13"
        Me._Port_13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Port_13.Size = New System.Drawing.Size(73, 25)
        Me._Port_13.TabIndex = 25
        Me._Port_13.TabStop = True
        Me._Port_13.Text = "USB"
        Me._Port_13.UseVisualStyleBackColor = False
        '
        '_lblHelp_1
        '
        Me._lblHelp_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblHelp_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblHelp_1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblHelp_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblHelp.SetIndex(Me._lblHelp_1, CType(1, Short))
        Me._lblHelp_1.Location = New System.Drawing.Point(576, 136)
        Me._lblHelp_1.Name = "_lblHelp_1"
        Me._lblHelp_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblHelp_1.Size = New System.Drawing.Size(129, 153)
        Me._lblHelp_1.TabIndex = 72
        '
        'tmrDevDetection
        '
        Me.tmrDevDetection.Interval = 3000
        '
        'lblDevState
        '
        Me.lblDevState.AutoSize = True
        Me.lblDevState.BackColor = System.Drawing.Color.Transparent
        Me.lblDevState.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDevState.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDevState.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblDevState.Location = New System.Drawing.Point(16, 452)
        Me.lblDevState.Name = "lblDevState"
        Me.lblDevState.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDevState.Size = New System.Drawing.Size(91, 13)
        Me.lblDevState.TabIndex = 59
        Me.lblDevState.Text = "device state:"
        '
        'frmStart
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(754, 476)
        Me.Controls.Add(Me.lblDevState)
        Me.Controls.Add(Me.picLayer3)
        Me.Controls.Add(Me.picLayer1)
        Me.Controls.Add(Me.picLayer4)
        Me.Controls.Add(Me.picLayer2)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 29)
        Me.MaximizeBox = False
        Me.Name = "frmStart"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.picLayer4.ResumeLayout(False)
        Me.picLayer4.PerformLayout()
        CType(Me._picIcon_9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._picIcon_12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._picIcon_13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._picIcon_11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._picLogo_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._picIcon_10, System.ComponentModel.ISupportInitialize).EndInit()
        Me.picLayer1.ResumeLayout(False)
        Me.picLayer1.PerformLayout()
        CType(Me._picIcon_8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._picIcon_7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._picLogo_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._picIcon_6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._picIcon_5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._picIcon_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._picIcon_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._picIcon_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._picIcon_1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.picLayer2.ResumeLayout(False)
        Me.picLayer2.PerformLayout()
        CType(Me._picLogo_1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.picLayer3.ResumeLayout(False)
        Me.picLayer3.PerformLayout()
        Me.frmLANSettings.ResumeLayout(False)
        Me.frmLANPort.ResumeLayout(False)
        Me.frmLANPort.PerformLayout()
        Me.frmIPAddress.ResumeLayout(False)
        Me.frmIPAddress.PerformLayout()
        CType(Me._picLogo_2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frmLPTSettings.ResumeLayout(False)
        Me.frmCOMSettings.ResumeLayout(False)
        Me.frmStopBit.ResumeLayout(False)
        Me.frmDataBit.ResumeLayout(False)
        Me.frmParity.ResumeLayout(False)
        Me.frmBaudRate.ResumeLayout(False)
        Me.frmPort.ResumeLayout(False)
        CType(Me.BaudRate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataBit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Parity, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Port, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StopBit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblHelp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
