<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmStart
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
	Public WithEvents picLogo As System.Windows.Forms.PictureBox
	Public WithEvents cmdWriteFactoryID As System.Windows.Forms.Button
	Public WithEvents cmdReadFactoryID As System.Windows.Forms.Button
	Public WithEvents txtFactoryID As System.Windows.Forms.TextBox
	Public WithEvents frmFactoryID As System.Windows.Forms.GroupBox
	Public WithEvents txtID As System.Windows.Forms.TextBox
	Public WithEvents cmdWriteID As System.Windows.Forms.Button
	Public WithEvents cmdReadID As System.Windows.Forms.Button
	Public WithEvents frmID As System.Windows.Forms.GroupBox
    Public WithEvents _txtMaintMem_17 As System.Windows.Forms.TextBox
    Public WithEvents _txtMaintMem_15 As System.Windows.Forms.TextBox
    Public WithEvents _txtMaintMem_10 As System.Windows.Forms.TextBox
    Public WithEvents _txtMaintMem_9 As System.Windows.Forms.TextBox
    Public WithEvents cmdWrite As System.Windows.Forms.Button
    Public WithEvents _txtMaintMem_16 As System.Windows.Forms.TextBox
    Public WithEvents _txtMaintMem_1 As System.Windows.Forms.TextBox
    Public WithEvents _txtMaintMem_3 As System.Windows.Forms.TextBox
    Public WithEvents _txtMaintMem_4 As System.Windows.Forms.TextBox
    Public WithEvents _txtMaintMem_5 As System.Windows.Forms.TextBox
    Public WithEvents _txtMaintMem_6 As System.Windows.Forms.TextBox
    Public WithEvents _txtMaintMem_7 As System.Windows.Forms.TextBox
    Public WithEvents _txtMaintMem_8 As System.Windows.Forms.TextBox
    Public WithEvents _txtMaintMem_11 As System.Windows.Forms.TextBox
    Public WithEvents _txtMaintMem_12 As System.Windows.Forms.TextBox
    Public WithEvents _txtMaintMem_13 As System.Windows.Forms.TextBox
    Public WithEvents _txtMaintMem_14 As System.Windows.Forms.TextBox
    Public WithEvents _txtMaintMem_2 As System.Windows.Forms.TextBox
	Public WithEvents cmdRead As System.Windows.Forms.Button
    Public WithEvents _lblMaintMem_17 As System.Windows.Forms.Label
    Public WithEvents _lblMaintMem_15 As System.Windows.Forms.Label
    Public WithEvents _lblMaintMem_10 As System.Windows.Forms.Label
    Public WithEvents _lblMaintMem_9 As System.Windows.Forms.Label
    Public WithEvents _lblMaintMem_16 As System.Windows.Forms.Label
    Public WithEvents _lblMaintMem_1 As System.Windows.Forms.Label
    Public WithEvents _lblMaintMem_3 As System.Windows.Forms.Label
    Public WithEvents _lblMaintMem_4 As System.Windows.Forms.Label
    Public WithEvents _lblMaintMem_5 As System.Windows.Forms.Label
    Public WithEvents _lblMaintMem_6 As System.Windows.Forms.Label
    Public WithEvents _lblMaintMem_7 As System.Windows.Forms.Label
    Public WithEvents _lblMaintMem_8 As System.Windows.Forms.Label
    Public WithEvents _lblMaintMem_11 As System.Windows.Forms.Label
    Public WithEvents _lblMaintMem_12 As System.Windows.Forms.Label
    Public WithEvents _lblMaintMem_13 As System.Windows.Forms.Label
    Public WithEvents _lblMaintMem_14 As System.Windows.Forms.Label
    Public WithEvents _lblMaintMem_2 As System.Windows.Forms.Label
    Public WithEvents frmMaintMemCurVal As System.Windows.Forms.GroupBox
	Public WithEvents frmMaintMem As System.Windows.Forms.GroupBox
	Public WithEvents lblHelp As System.Windows.Forms.Label
	Public WithEvents picLayer1 As System.Windows.Forms.Panel
    Public WithEvents sbINFO As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents sbREPLY As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents sbLAST As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents sbStart As System.Windows.Forms.StatusStrip
    Public WithEvents lblMaintMem As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents txtMaintMem As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmStart))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.picLayer1 = New System.Windows.Forms.Panel
        Me.picLogo = New System.Windows.Forms.PictureBox
        Me.frmMaintMem = New System.Windows.Forms.GroupBox
        Me.frmFactoryID = New System.Windows.Forms.GroupBox
        Me.cmdWriteFactoryID = New System.Windows.Forms.Button
        Me.cmdReadFactoryID = New System.Windows.Forms.Button
        Me.txtFactoryID = New System.Windows.Forms.TextBox
        Me.frmID = New System.Windows.Forms.GroupBox
        Me.txtID = New System.Windows.Forms.TextBox
        Me.cmdWriteID = New System.Windows.Forms.Button
        Me.cmdReadID = New System.Windows.Forms.Button
        Me.frmMaintMemCurVal = New System.Windows.Forms.GroupBox
        Me.cmdSave = New System.Windows.Forms.Button
        Me._txtMaintMem_17 = New System.Windows.Forms.TextBox
        Me._txtMaintMem_15 = New System.Windows.Forms.TextBox
        Me._txtMaintMem_10 = New System.Windows.Forms.TextBox
        Me._txtMaintMem_9 = New System.Windows.Forms.TextBox
        Me.cmdWrite = New System.Windows.Forms.Button
        Me._txtMaintMem_16 = New System.Windows.Forms.TextBox
        Me._txtMaintMem_1 = New System.Windows.Forms.TextBox
        Me._txtMaintMem_3 = New System.Windows.Forms.TextBox
        Me._txtMaintMem_4 = New System.Windows.Forms.TextBox
        Me._txtMaintMem_5 = New System.Windows.Forms.TextBox
        Me._txtMaintMem_6 = New System.Windows.Forms.TextBox
        Me._txtMaintMem_7 = New System.Windows.Forms.TextBox
        Me._txtMaintMem_8 = New System.Windows.Forms.TextBox
        Me._txtMaintMem_11 = New System.Windows.Forms.TextBox
        Me._txtMaintMem_12 = New System.Windows.Forms.TextBox
        Me._txtMaintMem_13 = New System.Windows.Forms.TextBox
        Me._txtMaintMem_14 = New System.Windows.Forms.TextBox
        Me._txtMaintMem_2 = New System.Windows.Forms.TextBox
        Me.cmdRead = New System.Windows.Forms.Button
        Me._lblMaintMem_17 = New System.Windows.Forms.Label
        Me._lblMaintMem_15 = New System.Windows.Forms.Label
        Me._lblMaintMem_10 = New System.Windows.Forms.Label
        Me._lblMaintMem_9 = New System.Windows.Forms.Label
        Me._lblMaintMem_16 = New System.Windows.Forms.Label
        Me._lblMaintMem_1 = New System.Windows.Forms.Label
        Me._lblMaintMem_3 = New System.Windows.Forms.Label
        Me._lblMaintMem_4 = New System.Windows.Forms.Label
        Me._lblMaintMem_5 = New System.Windows.Forms.Label
        Me._lblMaintMem_6 = New System.Windows.Forms.Label
        Me._lblMaintMem_7 = New System.Windows.Forms.Label
        Me._lblMaintMem_8 = New System.Windows.Forms.Label
        Me._lblMaintMem_11 = New System.Windows.Forms.Label
        Me._lblMaintMem_12 = New System.Windows.Forms.Label
        Me._lblMaintMem_13 = New System.Windows.Forms.Label
        Me._lblMaintMem_14 = New System.Windows.Forms.Label
        Me._lblMaintMem_2 = New System.Windows.Forms.Label
        Me.lblHelp = New System.Windows.Forms.Label
        Me.sbStart = New System.Windows.Forms.StatusStrip
        Me.sbINFO = New System.Windows.Forms.ToolStripStatusLabel
        Me.sbREPLY = New System.Windows.Forms.ToolStripStatusLabel
        Me.sbLAST = New System.Windows.Forms.ToolStripStatusLabel
        Me.lblMaintMem = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.txtMaintMem = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.picLayer1.SuspendLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frmMaintMem.SuspendLayout()
        Me.frmFactoryID.SuspendLayout()
        Me.frmID.SuspendLayout()
        Me.frmMaintMemCurVal.SuspendLayout()
        Me.sbStart.SuspendLayout()
        CType(Me.lblMaintMem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMaintMem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picLayer1
        '
        Me.picLayer1.BackColor = System.Drawing.SystemColors.Window
        Me.picLayer1.Controls.Add(Me.picLogo)
        Me.picLayer1.Controls.Add(Me.frmMaintMem)
        Me.picLayer1.Controls.Add(Me.lblHelp)
        Me.picLayer1.Cursor = System.Windows.Forms.Cursors.Default
        Me.picLayer1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picLayer1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picLayer1.Location = New System.Drawing.Point(16, 16)
        Me.picLayer1.Name = "picLayer1"
        Me.picLayer1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picLayer1.Size = New System.Drawing.Size(721, 433)
        Me.picLayer1.TabIndex = 0
        '
        'picLogo
        '
        Me.picLogo.BackColor = System.Drawing.SystemColors.Control
        Me.picLogo.Cursor = System.Windows.Forms.Cursors.Default
        Me.picLogo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picLogo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picLogo.Location = New System.Drawing.Point(600, 16)
        Me.picLogo.Name = "picLogo"
        Me.picLogo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picLogo.Size = New System.Drawing.Size(84, 84)
        Me.picLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picLogo.TabIndex = 31
        Me.picLogo.TabStop = False
        Me.picLogo.Tag = ""
        '
        'frmMaintMem
        '
        Me.frmMaintMem.BackColor = System.Drawing.SystemColors.Window
        Me.frmMaintMem.Controls.Add(Me.frmFactoryID)
        Me.frmMaintMem.Controls.Add(Me.frmID)
        Me.frmMaintMem.Controls.Add(Me.frmMaintMemCurVal)
        Me.frmMaintMem.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frmMaintMem.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmMaintMem.Location = New System.Drawing.Point(8, 8)
        Me.frmMaintMem.Name = "frmMaintMem"
        Me.frmMaintMem.Padding = New System.Windows.Forms.Padding(0)
        Me.frmMaintMem.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frmMaintMem.Size = New System.Drawing.Size(553, 417)
        Me.frmMaintMem.TabIndex = 1
        Me.frmMaintMem.TabStop = False
        '
        'frmFactoryID
        '
        Me.frmFactoryID.BackColor = System.Drawing.SystemColors.Window
        Me.frmFactoryID.Controls.Add(Me.cmdWriteFactoryID)
        Me.frmFactoryID.Controls.Add(Me.cmdReadFactoryID)
        Me.frmFactoryID.Controls.Add(Me.txtFactoryID)
        Me.frmFactoryID.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frmFactoryID.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmFactoryID.Location = New System.Drawing.Point(320, 152)
        Me.frmFactoryID.Name = "frmFactoryID"
        Me.frmFactoryID.Padding = New System.Windows.Forms.Padding(0)
        Me.frmFactoryID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frmFactoryID.Size = New System.Drawing.Size(225, 121)
        Me.frmFactoryID.TabIndex = 46
        Me.frmFactoryID.TabStop = False
        Me.frmFactoryID.Tag = "FACTORY_ID"
        Me.frmFactoryID.Text = "Factory ID"
        '
        'cmdWriteFactoryID
        '
        Me.cmdWriteFactoryID.BackColor = System.Drawing.SystemColors.Control
        Me.cmdWriteFactoryID.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdWriteFactoryID.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdWriteFactoryID.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdWriteFactoryID.Location = New System.Drawing.Point(120, 80)
        Me.cmdWriteFactoryID.Name = "cmdWriteFactoryID"
        Me.cmdWriteFactoryID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdWriteFactoryID.Size = New System.Drawing.Size(89, 25)
        Me.cmdWriteFactoryID.TabIndex = 49
        Me.cmdWriteFactoryID.Tag = "CMD_WRITE"
        Me.cmdWriteFactoryID.Text = "Write"
        Me.cmdWriteFactoryID.UseVisualStyleBackColor = False
        '
        'cmdReadFactoryID
        '
        Me.cmdReadFactoryID.BackColor = System.Drawing.SystemColors.Control
        Me.cmdReadFactoryID.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdReadFactoryID.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdReadFactoryID.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdReadFactoryID.Location = New System.Drawing.Point(16, 80)
        Me.cmdReadFactoryID.Name = "cmdReadFactoryID"
        Me.cmdReadFactoryID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdReadFactoryID.Size = New System.Drawing.Size(89, 25)
        Me.cmdReadFactoryID.TabIndex = 48
        Me.cmdReadFactoryID.Tag = "CMD_READ"
        Me.cmdReadFactoryID.Text = "Read"
        Me.cmdReadFactoryID.UseVisualStyleBackColor = False
        '
        'txtFactoryID
        '
        Me.txtFactoryID.AcceptsReturn = True
        Me.txtFactoryID.BackColor = System.Drawing.SystemColors.Window
        Me.txtFactoryID.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFactoryID.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFactoryID.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFactoryID.Location = New System.Drawing.Point(16, 40)
        Me.txtFactoryID.MaxLength = 12
        Me.txtFactoryID.Name = "txtFactoryID"
        Me.txtFactoryID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFactoryID.Size = New System.Drawing.Size(193, 20)
        Me.txtFactoryID.TabIndex = 47
        Me.txtFactoryID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'frmID
        '
        Me.frmID.BackColor = System.Drawing.SystemColors.Window
        Me.frmID.Controls.Add(Me.txtID)
        Me.frmID.Controls.Add(Me.cmdWriteID)
        Me.frmID.Controls.Add(Me.cmdReadID)
        Me.frmID.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frmID.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmID.Location = New System.Drawing.Point(320, 16)
        Me.frmID.Name = "frmID"
        Me.frmID.Padding = New System.Windows.Forms.Padding(0)
        Me.frmID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frmID.Size = New System.Drawing.Size(225, 121)
        Me.frmID.TabIndex = 33
        Me.frmID.TabStop = False
        Me.frmID.Tag = "DEV_ID"
        Me.frmID.Text = "Device ID"
        '
        'txtID
        '
        Me.txtID.AcceptsReturn = True
        Me.txtID.BackColor = System.Drawing.SystemColors.Window
        Me.txtID.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtID.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtID.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtID.Location = New System.Drawing.Point(16, 40)
        Me.txtID.MaxLength = 12
        Me.txtID.Name = "txtID"
        Me.txtID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtID.Size = New System.Drawing.Size(193, 20)
        Me.txtID.TabIndex = 36
        Me.txtID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmdWriteID
        '
        Me.cmdWriteID.BackColor = System.Drawing.SystemColors.Control
        Me.cmdWriteID.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdWriteID.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdWriteID.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdWriteID.Location = New System.Drawing.Point(120, 80)
        Me.cmdWriteID.Name = "cmdWriteID"
        Me.cmdWriteID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdWriteID.Size = New System.Drawing.Size(89, 25)
        Me.cmdWriteID.TabIndex = 35
        Me.cmdWriteID.Tag = "CMD_WRITE"
        Me.cmdWriteID.Text = "Write"
        Me.cmdWriteID.UseVisualStyleBackColor = False
        '
        'cmdReadID
        '
        Me.cmdReadID.BackColor = System.Drawing.SystemColors.Control
        Me.cmdReadID.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdReadID.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdReadID.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdReadID.Location = New System.Drawing.Point(16, 80)
        Me.cmdReadID.Name = "cmdReadID"
        Me.cmdReadID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdReadID.Size = New System.Drawing.Size(89, 25)
        Me.cmdReadID.TabIndex = 34
        Me.cmdReadID.Tag = "CMD_READ"
        Me.cmdReadID.Text = "Read"
        Me.cmdReadID.UseVisualStyleBackColor = False
        '
        'frmMaintMemCurVal
        '
        Me.frmMaintMemCurVal.BackColor = System.Drawing.SystemColors.Window
        Me.frmMaintMemCurVal.Controls.Add(Me.cmdSave)
        Me.frmMaintMemCurVal.Controls.Add(Me._txtMaintMem_17)
        Me.frmMaintMemCurVal.Controls.Add(Me._txtMaintMem_15)
        Me.frmMaintMemCurVal.Controls.Add(Me._txtMaintMem_10)
        Me.frmMaintMemCurVal.Controls.Add(Me._txtMaintMem_9)
        Me.frmMaintMemCurVal.Controls.Add(Me.cmdWrite)
        Me.frmMaintMemCurVal.Controls.Add(Me._txtMaintMem_16)
        Me.frmMaintMemCurVal.Controls.Add(Me._txtMaintMem_1)
        Me.frmMaintMemCurVal.Controls.Add(Me._txtMaintMem_3)
        Me.frmMaintMemCurVal.Controls.Add(Me._txtMaintMem_4)
        Me.frmMaintMemCurVal.Controls.Add(Me._txtMaintMem_5)
        Me.frmMaintMemCurVal.Controls.Add(Me._txtMaintMem_6)
        Me.frmMaintMemCurVal.Controls.Add(Me._txtMaintMem_7)
        Me.frmMaintMemCurVal.Controls.Add(Me._txtMaintMem_8)
        Me.frmMaintMemCurVal.Controls.Add(Me._txtMaintMem_11)
        Me.frmMaintMemCurVal.Controls.Add(Me._txtMaintMem_12)
        Me.frmMaintMemCurVal.Controls.Add(Me._txtMaintMem_13)
        Me.frmMaintMemCurVal.Controls.Add(Me._txtMaintMem_14)
        Me.frmMaintMemCurVal.Controls.Add(Me._txtMaintMem_2)
        Me.frmMaintMemCurVal.Controls.Add(Me.cmdRead)
        Me.frmMaintMemCurVal.Controls.Add(Me._lblMaintMem_17)
        Me.frmMaintMemCurVal.Controls.Add(Me._lblMaintMem_15)
        Me.frmMaintMemCurVal.Controls.Add(Me._lblMaintMem_10)
        Me.frmMaintMemCurVal.Controls.Add(Me._lblMaintMem_9)
        Me.frmMaintMemCurVal.Controls.Add(Me._lblMaintMem_16)
        Me.frmMaintMemCurVal.Controls.Add(Me._lblMaintMem_1)
        Me.frmMaintMemCurVal.Controls.Add(Me._lblMaintMem_3)
        Me.frmMaintMemCurVal.Controls.Add(Me._lblMaintMem_4)
        Me.frmMaintMemCurVal.Controls.Add(Me._lblMaintMem_5)
        Me.frmMaintMemCurVal.Controls.Add(Me._lblMaintMem_6)
        Me.frmMaintMemCurVal.Controls.Add(Me._lblMaintMem_7)
        Me.frmMaintMemCurVal.Controls.Add(Me._lblMaintMem_8)
        Me.frmMaintMemCurVal.Controls.Add(Me._lblMaintMem_11)
        Me.frmMaintMemCurVal.Controls.Add(Me._lblMaintMem_12)
        Me.frmMaintMemCurVal.Controls.Add(Me._lblMaintMem_13)
        Me.frmMaintMemCurVal.Controls.Add(Me._lblMaintMem_14)
        Me.frmMaintMemCurVal.Controls.Add(Me._lblMaintMem_2)
        Me.frmMaintMemCurVal.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frmMaintMemCurVal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmMaintMemCurVal.Location = New System.Drawing.Point(8, 16)
        Me.frmMaintMemCurVal.Name = "frmMaintMemCurVal"
        Me.frmMaintMemCurVal.Padding = New System.Windows.Forms.Padding(0)
        Me.frmMaintMemCurVal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frmMaintMemCurVal.Size = New System.Drawing.Size(305, 385)
        Me.frmMaintMemCurVal.TabIndex = 2
        Me.frmMaintMemCurVal.TabStop = False
        Me.frmMaintMemCurVal.Tag = "MAINT_MEM"
        Me.frmMaintMemCurVal.Text = "Maintenance memory"
        '
        'cmdSave
        '
        Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSave.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSave.Enabled = False
        Me.cmdSave.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSave.Location = New System.Drawing.Point(208, 344)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSave.Size = New System.Drawing.Size(89, 25)
        Me.cmdSave.TabIndex = 46
        Me.cmdSave.Tag = "CMD_SAVE"
        Me.cmdSave.Text = "Save"
        Me.cmdSave.UseVisualStyleBackColor = False
        '
        '_txtMaintMem_17
        '
        Me._txtMaintMem_17.AcceptsReturn = True
        Me._txtMaintMem_17.BackColor = System.Drawing.SystemColors.Window
        Me._txtMaintMem_17.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMaintMem_17.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtMaintMem_17.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMaintMem.SetIndex(Me._txtMaintMem_17, CType(17, Short))
        Me._txtMaintMem_17.Location = New System.Drawing.Point(200, 312)
        Me._txtMaintMem_17.MaxLength = 0
        Me._txtMaintMem_17.Name = "_txtMaintMem_17"
        Me._txtMaintMem_17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMaintMem_17.Size = New System.Drawing.Size(97, 21)
        Me._txtMaintMem_17.TabIndex = 41
        Me._txtMaintMem_17.Tag = "nWrRdMagn"
        Me._txtMaintMem_17.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_txtMaintMem_15
        '
        Me._txtMaintMem_15.AcceptsReturn = True
        Me._txtMaintMem_15.BackColor = System.Drawing.SystemColors.Window
        Me._txtMaintMem_15.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMaintMem_15.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtMaintMem_15.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMaintMem.SetIndex(Me._txtMaintMem_15, CType(15, Short))
        Me._txtMaintMem_15.Location = New System.Drawing.Point(200, 288)
        Me._txtMaintMem_15.MaxLength = 0
        Me._txtMaintMem_15.Name = "_txtMaintMem_15"
        Me._txtMaintMem_15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMaintMem_15.Size = New System.Drawing.Size(97, 21)
        Me._txtMaintMem_15.TabIndex = 40
        Me._txtMaintMem_15.Tag = "nRdMicr"
        Me._txtMaintMem_15.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_txtMaintMem_10
        '
        Me._txtMaintMem_10.AcceptsReturn = True
        Me._txtMaintMem_10.BackColor = System.Drawing.SystemColors.Window
        Me._txtMaintMem_10.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMaintMem_10.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtMaintMem_10.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMaintMem.SetIndex(Me._txtMaintMem_10, CType(10, Short))
        Me._txtMaintMem_10.Location = New System.Drawing.Point(128, 192)
        Me._txtMaintMem_10.MaxLength = 0
        Me._txtMaintMem_10.Name = "_txtMaintMem_10"
        Me._txtMaintMem_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMaintMem_10.Size = New System.Drawing.Size(57, 21)
        Me._txtMaintMem_10.TabIndex = 39
        Me._txtMaintMem_10.Tag = "tBackScan"
        Me._txtMaintMem_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtMaintMem_10.Visible = False
        '
        '_txtMaintMem_9
        '
        Me._txtMaintMem_9.AcceptsReturn = True
        Me._txtMaintMem_9.BackColor = System.Drawing.SystemColors.Window
        Me._txtMaintMem_9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMaintMem_9.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtMaintMem_9.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMaintMem.SetIndex(Me._txtMaintMem_9, CType(9, Short))
        Me._txtMaintMem_9.Location = New System.Drawing.Point(128, 168)
        Me._txtMaintMem_9.MaxLength = 0
        Me._txtMaintMem_9.Name = "_txtMaintMem_9"
        Me._txtMaintMem_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMaintMem_9.Size = New System.Drawing.Size(57, 21)
        Me._txtMaintMem_9.TabIndex = 38
        Me._txtMaintMem_9.Tag = "tFrontScan"
        Me._txtMaintMem_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtMaintMem_9.Visible = False
        '
        'cmdWrite
        '
        Me.cmdWrite.BackColor = System.Drawing.SystemColors.Control
        Me.cmdWrite.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdWrite.Enabled = False
        Me.cmdWrite.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdWrite.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdWrite.Location = New System.Drawing.Point(106, 344)
        Me.cmdWrite.Name = "cmdWrite"
        Me.cmdWrite.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdWrite.Size = New System.Drawing.Size(89, 25)
        Me.cmdWrite.TabIndex = 37
        Me.cmdWrite.Tag = "CMD_WRITE"
        Me.cmdWrite.Text = "Write"
        Me.cmdWrite.UseVisualStyleBackColor = False
        '
        '_txtMaintMem_16
        '
        Me._txtMaintMem_16.AcceptsReturn = True
        Me._txtMaintMem_16.BackColor = System.Drawing.SystemColors.Window
        Me._txtMaintMem_16.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMaintMem_16.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtMaintMem_16.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMaintMem.SetIndex(Me._txtMaintMem_16, CType(16, Short))
        Me._txtMaintMem_16.Location = New System.Drawing.Point(200, 312)
        Me._txtMaintMem_16.MaxLength = 0
        Me._txtMaintMem_16.Name = "_txtMaintMem_16"
        Me._txtMaintMem_16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMaintMem_16.Size = New System.Drawing.Size(57, 21)
        Me._txtMaintMem_16.TabIndex = 30
        Me._txtMaintMem_16.Tag = "nWrRdMagn"
        Me._txtMaintMem_16.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtMaintMem_16.Visible = False
        '
        '_txtMaintMem_1
        '
        Me._txtMaintMem_1.AcceptsReturn = True
        Me._txtMaintMem_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtMaintMem_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMaintMem_1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtMaintMem_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMaintMem.SetIndex(Me._txtMaintMem_1, CType(1, Short))
        Me._txtMaintMem_1.Location = New System.Drawing.Point(200, 24)
        Me._txtMaintMem_1.MaxLength = 0
        Me._txtMaintMem_1.Name = "_txtMaintMem_1"
        Me._txtMaintMem_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMaintMem_1.Size = New System.Drawing.Size(97, 21)
        Me._txtMaintMem_1.TabIndex = 15
        Me._txtMaintMem_1.Tag = "nPrintChar"
        Me._txtMaintMem_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_txtMaintMem_3
        '
        Me._txtMaintMem_3.AcceptsReturn = True
        Me._txtMaintMem_3.BackColor = System.Drawing.SystemColors.Window
        Me._txtMaintMem_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMaintMem_3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtMaintMem_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMaintMem.SetIndex(Me._txtMaintMem_3, CType(3, Short))
        Me._txtMaintMem_3.Location = New System.Drawing.Point(200, 72)
        Me._txtMaintMem_3.MaxLength = 0
        Me._txtMaintMem_3.Name = "_txtMaintMem_3"
        Me._txtMaintMem_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMaintMem_3.Size = New System.Drawing.Size(97, 21)
        Me._txtMaintMem_3.TabIndex = 14
        Me._txtMaintMem_3.Tag = "nLF"
        Me._txtMaintMem_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_txtMaintMem_4
        '
        Me._txtMaintMem_4.AcceptsReturn = True
        Me._txtMaintMem_4.BackColor = System.Drawing.SystemColors.Window
        Me._txtMaintMem_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMaintMem_4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtMaintMem_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMaintMem.SetIndex(Me._txtMaintMem_4, CType(4, Short))
        Me._txtMaintMem_4.Location = New System.Drawing.Point(200, 96)
        Me._txtMaintMem_4.MaxLength = 0
        Me._txtMaintMem_4.Name = "_txtMaintMem_4"
        Me._txtMaintMem_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMaintMem_4.Size = New System.Drawing.Size(97, 21)
        Me._txtMaintMem_4.TabIndex = 13
        Me._txtMaintMem_4.Tag = "nInsDoc"
        Me._txtMaintMem_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_txtMaintMem_5
        '
        Me._txtMaintMem_5.AcceptsReturn = True
        Me._txtMaintMem_5.BackColor = System.Drawing.SystemColors.Window
        Me._txtMaintMem_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMaintMem_5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtMaintMem_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMaintMem.SetIndex(Me._txtMaintMem_5, CType(5, Short))
        Me._txtMaintMem_5.Location = New System.Drawing.Point(200, 120)
        Me._txtMaintMem_5.MaxLength = 0
        Me._txtMaintMem_5.Name = "_txtMaintMem_5"
        Me._txtMaintMem_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMaintMem_5.Size = New System.Drawing.Size(97, 21)
        Me._txtMaintMem_5.TabIndex = 12
        Me._txtMaintMem_5.Tag = "nCoverOpen"
        Me._txtMaintMem_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_txtMaintMem_6
        '
        Me._txtMaintMem_6.AcceptsReturn = True
        Me._txtMaintMem_6.BackColor = System.Drawing.SystemColors.Window
        Me._txtMaintMem_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMaintMem_6.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtMaintMem_6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMaintMem.SetIndex(Me._txtMaintMem_6, CType(6, Short))
        Me._txtMaintMem_6.Location = New System.Drawing.Point(200, 144)
        Me._txtMaintMem_6.MaxLength = 0
        Me._txtMaintMem_6.Name = "_txtMaintMem_6"
        Me._txtMaintMem_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMaintMem_6.Size = New System.Drawing.Size(97, 21)
        Me._txtMaintMem_6.TabIndex = 11
        Me._txtMaintMem_6.Tag = "nPaperJam"
        Me._txtMaintMem_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_txtMaintMem_7
        '
        Me._txtMaintMem_7.AcceptsReturn = True
        Me._txtMaintMem_7.BackColor = System.Drawing.SystemColors.Window
        Me._txtMaintMem_7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMaintMem_7.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtMaintMem_7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMaintMem.SetIndex(Me._txtMaintMem_7, CType(7, Short))
        Me._txtMaintMem_7.Location = New System.Drawing.Point(200, 168)
        Me._txtMaintMem_7.MaxLength = 0
        Me._txtMaintMem_7.Name = "_txtMaintMem_7"
        Me._txtMaintMem_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMaintMem_7.Size = New System.Drawing.Size(97, 21)
        Me._txtMaintMem_7.TabIndex = 10
        Me._txtMaintMem_7.Tag = "nFrontScan"
        Me._txtMaintMem_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_txtMaintMem_8
        '
        Me._txtMaintMem_8.AcceptsReturn = True
        Me._txtMaintMem_8.BackColor = System.Drawing.SystemColors.Window
        Me._txtMaintMem_8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMaintMem_8.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtMaintMem_8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMaintMem.SetIndex(Me._txtMaintMem_8, CType(8, Short))
        Me._txtMaintMem_8.Location = New System.Drawing.Point(200, 192)
        Me._txtMaintMem_8.MaxLength = 0
        Me._txtMaintMem_8.Name = "_txtMaintMem_8"
        Me._txtMaintMem_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMaintMem_8.Size = New System.Drawing.Size(97, 21)
        Me._txtMaintMem_8.TabIndex = 9
        Me._txtMaintMem_8.Tag = "nBackScan"
        Me._txtMaintMem_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_txtMaintMem_11
        '
        Me._txtMaintMem_11.AcceptsReturn = True
        Me._txtMaintMem_11.BackColor = System.Drawing.SystemColors.Window
        Me._txtMaintMem_11.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMaintMem_11.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtMaintMem_11.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMaintMem.SetIndex(Me._txtMaintMem_11, CType(11, Short))
        Me._txtMaintMem_11.Location = New System.Drawing.Point(200, 216)
        Me._txtMaintMem_11.MaxLength = 0
        Me._txtMaintMem_11.Name = "_txtMaintMem_11"
        Me._txtMaintMem_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMaintMem_11.Size = New System.Drawing.Size(97, 21)
        Me._txtMaintMem_11.TabIndex = 8
        Me._txtMaintMem_11.Tag = "nHourOn"
        Me._txtMaintMem_11.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_txtMaintMem_12
        '
        Me._txtMaintMem_12.AcceptsReturn = True
        Me._txtMaintMem_12.BackColor = System.Drawing.SystemColors.Window
        Me._txtMaintMem_12.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMaintMem_12.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtMaintMem_12.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMaintMem.SetIndex(Me._txtMaintMem_12, CType(12, Short))
        Me._txtMaintMem_12.Location = New System.Drawing.Point(200, 240)
        Me._txtMaintMem_12.MaxLength = 0
        Me._txtMaintMem_12.Name = "_txtMaintMem_12"
        Me._txtMaintMem_12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMaintMem_12.Size = New System.Drawing.Size(97, 21)
        Me._txtMaintMem_12.TabIndex = 7
        Me._txtMaintMem_12.Tag = "nHourStandBy"
        Me._txtMaintMem_12.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_txtMaintMem_13
        '
        Me._txtMaintMem_13.AcceptsReturn = True
        Me._txtMaintMem_13.BackColor = System.Drawing.SystemColors.Window
        Me._txtMaintMem_13.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMaintMem_13.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtMaintMem_13.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMaintMem.SetIndex(Me._txtMaintMem_13, CType(13, Short))
        Me._txtMaintMem_13.Location = New System.Drawing.Point(200, 264)
        Me._txtMaintMem_13.MaxLength = 0
        Me._txtMaintMem_13.Name = "_txtMaintMem_13"
        Me._txtMaintMem_13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMaintMem_13.Size = New System.Drawing.Size(97, 21)
        Me._txtMaintMem_13.TabIndex = 6
        Me._txtMaintMem_13.Tag = "nPowerOn"
        Me._txtMaintMem_13.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_txtMaintMem_14
        '
        Me._txtMaintMem_14.AcceptsReturn = True
        Me._txtMaintMem_14.BackColor = System.Drawing.SystemColors.Window
        Me._txtMaintMem_14.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMaintMem_14.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtMaintMem_14.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMaintMem.SetIndex(Me._txtMaintMem_14, CType(14, Short))
        Me._txtMaintMem_14.Location = New System.Drawing.Point(200, 288)
        Me._txtMaintMem_14.MaxLength = 0
        Me._txtMaintMem_14.Name = "_txtMaintMem_14"
        Me._txtMaintMem_14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMaintMem_14.Size = New System.Drawing.Size(57, 21)
        Me._txtMaintMem_14.TabIndex = 5
        Me._txtMaintMem_14.Tag = "nRdMicr"
        Me._txtMaintMem_14.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtMaintMem_14.Visible = False
        '
        '_txtMaintMem_2
        '
        Me._txtMaintMem_2.AcceptsReturn = True
        Me._txtMaintMem_2.BackColor = System.Drawing.SystemColors.Window
        Me._txtMaintMem_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMaintMem_2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtMaintMem_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMaintMem.SetIndex(Me._txtMaintMem_2, CType(2, Short))
        Me._txtMaintMem_2.Location = New System.Drawing.Point(200, 48)
        Me._txtMaintMem_2.MaxLength = 0
        Me._txtMaintMem_2.Name = "_txtMaintMem_2"
        Me._txtMaintMem_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMaintMem_2.Size = New System.Drawing.Size(97, 21)
        Me._txtMaintMem_2.TabIndex = 4
        Me._txtMaintMem_2.Tag = "nPrintCharRib"
        Me._txtMaintMem_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmdRead
        '
        Me.cmdRead.BackColor = System.Drawing.SystemColors.Control
        Me.cmdRead.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdRead.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRead.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRead.Location = New System.Drawing.Point(11, 344)
        Me.cmdRead.Name = "cmdRead"
        Me.cmdRead.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdRead.Size = New System.Drawing.Size(89, 25)
        Me.cmdRead.TabIndex = 3
        Me.cmdRead.Tag = "CMD_READ"
        Me.cmdRead.Text = "Read"
        Me.cmdRead.UseVisualStyleBackColor = False
        '
        '_lblMaintMem_17
        '
        Me._lblMaintMem_17.AutoSize = True
        Me._lblMaintMem_17.BackColor = System.Drawing.SystemColors.Control
        Me._lblMaintMem_17.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblMaintMem_17.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblMaintMem_17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMaintMem.SetIndex(Me._lblMaintMem_17, CType(17, Short))
        Me._lblMaintMem_17.Location = New System.Drawing.Point(8, 312)
        Me._lblMaintMem_17.Name = "_lblMaintMem_17"
        Me._lblMaintMem_17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblMaintMem_17.Size = New System.Drawing.Size(186, 13)
        Me._lblMaintMem_17.TabIndex = 45
        Me._lblMaintMem_17.Tag = "nWrRdMagn"
        Me._lblMaintMem_17.Text = "Magnetic readings/writings"
        '
        '_lblMaintMem_15
        '
        Me._lblMaintMem_15.AutoSize = True
        Me._lblMaintMem_15.BackColor = System.Drawing.SystemColors.Control
        Me._lblMaintMem_15.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblMaintMem_15.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblMaintMem_15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMaintMem.SetIndex(Me._lblMaintMem_15, CType(15, Short))
        Me._lblMaintMem_15.Location = New System.Drawing.Point(8, 288)
        Me._lblMaintMem_15.Name = "_lblMaintMem_15"
        Me._lblMaintMem_15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblMaintMem_15.Size = New System.Drawing.Size(100, 13)
        Me._lblMaintMem_15.TabIndex = 44
        Me._lblMaintMem_15.Tag = "nRdMicr"
        Me._lblMaintMem_15.Text = "MICR readings"
        '
        '_lblMaintMem_10
        '
        Me._lblMaintMem_10.AutoSize = True
        Me._lblMaintMem_10.BackColor = System.Drawing.SystemColors.Control
        Me._lblMaintMem_10.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblMaintMem_10.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblMaintMem_10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMaintMem.SetIndex(Me._lblMaintMem_10, CType(10, Short))
        Me._lblMaintMem_10.Location = New System.Drawing.Point(128, 200)
        Me._lblMaintMem_10.Name = "_lblMaintMem_10"
        Me._lblMaintMem_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblMaintMem_10.Size = New System.Drawing.Size(140, 13)
        Me._lblMaintMem_10.TabIndex = 43
        Me._lblMaintMem_10.Tag = "tBackScan"
        Me._lblMaintMem_10.Text = "Back scannings time"
        Me._lblMaintMem_10.Visible = False
        '
        '_lblMaintMem_9
        '
        Me._lblMaintMem_9.AutoSize = True
        Me._lblMaintMem_9.BackColor = System.Drawing.SystemColors.Control
        Me._lblMaintMem_9.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblMaintMem_9.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblMaintMem_9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMaintMem.SetIndex(Me._lblMaintMem_9, CType(9, Short))
        Me._lblMaintMem_9.Location = New System.Drawing.Point(128, 176)
        Me._lblMaintMem_9.Name = "_lblMaintMem_9"
        Me._lblMaintMem_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblMaintMem_9.Size = New System.Drawing.Size(144, 13)
        Me._lblMaintMem_9.TabIndex = 42
        Me._lblMaintMem_9.Tag = "tFrontScan"
        Me._lblMaintMem_9.Text = "Front scannings time"
        Me._lblMaintMem_9.Visible = False
        '
        '_lblMaintMem_16
        '
        Me._lblMaintMem_16.AutoSize = True
        Me._lblMaintMem_16.BackColor = System.Drawing.SystemColors.Control
        Me._lblMaintMem_16.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblMaintMem_16.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblMaintMem_16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMaintMem.SetIndex(Me._lblMaintMem_16, CType(16, Short))
        Me._lblMaintMem_16.Location = New System.Drawing.Point(8, 312)
        Me._lblMaintMem_16.Name = "_lblMaintMem_16"
        Me._lblMaintMem_16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblMaintMem_16.Size = New System.Drawing.Size(186, 13)
        Me._lblMaintMem_16.TabIndex = 29
        Me._lblMaintMem_16.Tag = "nWrRdMagn"
        Me._lblMaintMem_16.Text = "Magnetic readings/writings"
        Me._lblMaintMem_16.Visible = False
        '
        '_lblMaintMem_1
        '
        Me._lblMaintMem_1.AutoSize = True
        Me._lblMaintMem_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblMaintMem_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblMaintMem_1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblMaintMem_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMaintMem.SetIndex(Me._lblMaintMem_1, CType(1, Short))
        Me._lblMaintMem_1.Location = New System.Drawing.Point(8, 24)
        Me._lblMaintMem_1.Name = "_lblMaintMem_1"
        Me._lblMaintMem_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblMaintMem_1.Size = New System.Drawing.Size(169, 13)
        Me._lblMaintMem_1.TabIndex = 27
        Me._lblMaintMem_1.Tag = "nPrintChar"
        Me._lblMaintMem_1.Text = "Printed characters (fulll)"
        '
        '_lblMaintMem_3
        '
        Me._lblMaintMem_3.AutoSize = True
        Me._lblMaintMem_3.BackColor = System.Drawing.SystemColors.Control
        Me._lblMaintMem_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblMaintMem_3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblMaintMem_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMaintMem.SetIndex(Me._lblMaintMem_3, CType(3, Short))
        Me._lblMaintMem_3.Location = New System.Drawing.Point(8, 72)
        Me._lblMaintMem_3.Name = "_lblMaintMem_3"
        Me._lblMaintMem_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblMaintMem_3.Size = New System.Drawing.Size(74, 13)
        Me._lblMaintMem_3.TabIndex = 26
        Me._lblMaintMem_3.Tag = "nLF"
        Me._lblMaintMem_3.Text = "Line feeds"
        '
        '_lblMaintMem_4
        '
        Me._lblMaintMem_4.AutoSize = True
        Me._lblMaintMem_4.BackColor = System.Drawing.SystemColors.Control
        Me._lblMaintMem_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblMaintMem_4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblMaintMem_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMaintMem.SetIndex(Me._lblMaintMem_4, CType(4, Short))
        Me._lblMaintMem_4.Location = New System.Drawing.Point(8, 96)
        Me._lblMaintMem_4.Name = "_lblMaintMem_4"
        Me._lblMaintMem_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblMaintMem_4.Size = New System.Drawing.Size(133, 13)
        Me._lblMaintMem_4.TabIndex = 25
        Me._lblMaintMem_4.Tag = "nInsDoc"
        Me._lblMaintMem_4.Text = "Document isertions"
        '
        '_lblMaintMem_5
        '
        Me._lblMaintMem_5.AutoSize = True
        Me._lblMaintMem_5.BackColor = System.Drawing.SystemColors.Control
        Me._lblMaintMem_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblMaintMem_5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblMaintMem_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMaintMem.SetIndex(Me._lblMaintMem_5, CType(5, Short))
        Me._lblMaintMem_5.Location = New System.Drawing.Point(8, 120)
        Me._lblMaintMem_5.Name = "_lblMaintMem_5"
        Me._lblMaintMem_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblMaintMem_5.Size = New System.Drawing.Size(108, 13)
        Me._lblMaintMem_5.TabIndex = 24
        Me._lblMaintMem_5.Tag = "nCoverOpen"
        Me._lblMaintMem_5.Text = "Cover openings"
        '
        '_lblMaintMem_6
        '
        Me._lblMaintMem_6.AutoSize = True
        Me._lblMaintMem_6.BackColor = System.Drawing.SystemColors.Control
        Me._lblMaintMem_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblMaintMem_6.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblMaintMem_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMaintMem.SetIndex(Me._lblMaintMem_6, CType(6, Short))
        Me._lblMaintMem_6.Location = New System.Drawing.Point(8, 144)
        Me._lblMaintMem_6.Name = "_lblMaintMem_6"
        Me._lblMaintMem_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblMaintMem_6.Size = New System.Drawing.Size(81, 13)
        Me._lblMaintMem_6.TabIndex = 23
        Me._lblMaintMem_6.Tag = "nPaperJam"
        Me._lblMaintMem_6.Text = "Paper jams"
        '
        '_lblMaintMem_7
        '
        Me._lblMaintMem_7.AutoSize = True
        Me._lblMaintMem_7.BackColor = System.Drawing.SystemColors.Control
        Me._lblMaintMem_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblMaintMem_7.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblMaintMem_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMaintMem.SetIndex(Me._lblMaintMem_7, CType(7, Short))
        Me._lblMaintMem_7.Location = New System.Drawing.Point(8, 168)
        Me._lblMaintMem_7.Name = "_lblMaintMem_7"
        Me._lblMaintMem_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblMaintMem_7.Size = New System.Drawing.Size(111, 13)
        Me._lblMaintMem_7.TabIndex = 22
        Me._lblMaintMem_7.Tag = "nFrontScan"
        Me._lblMaintMem_7.Text = "Front scannings"
        '
        '_lblMaintMem_8
        '
        Me._lblMaintMem_8.AutoSize = True
        Me._lblMaintMem_8.BackColor = System.Drawing.SystemColors.Control
        Me._lblMaintMem_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblMaintMem_8.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblMaintMem_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMaintMem.SetIndex(Me._lblMaintMem_8, CType(8, Short))
        Me._lblMaintMem_8.Location = New System.Drawing.Point(8, 192)
        Me._lblMaintMem_8.Name = "_lblMaintMem_8"
        Me._lblMaintMem_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblMaintMem_8.Size = New System.Drawing.Size(107, 13)
        Me._lblMaintMem_8.TabIndex = 21
        Me._lblMaintMem_8.Tag = "nBackScan"
        Me._lblMaintMem_8.Text = "Back scannings"
        '
        '_lblMaintMem_11
        '
        Me._lblMaintMem_11.AutoSize = True
        Me._lblMaintMem_11.BackColor = System.Drawing.SystemColors.Control
        Me._lblMaintMem_11.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblMaintMem_11.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblMaintMem_11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMaintMem.SetIndex(Me._lblMaintMem_11, CType(11, Short))
        Me._lblMaintMem_11.Location = New System.Drawing.Point(8, 216)
        Me._lblMaintMem_11.Name = "_lblMaintMem_11"
        Me._lblMaintMem_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblMaintMem_11.Size = New System.Drawing.Size(108, 13)
        Me._lblMaintMem_11.TabIndex = 20
        Me._lblMaintMem_11.Tag = "nHourOn"
        Me._lblMaintMem_11.Text = "Power on hours"
        '
        '_lblMaintMem_12
        '
        Me._lblMaintMem_12.AutoSize = True
        Me._lblMaintMem_12.BackColor = System.Drawing.SystemColors.Control
        Me._lblMaintMem_12.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblMaintMem_12.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblMaintMem_12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMaintMem.SetIndex(Me._lblMaintMem_12, CType(12, Short))
        Me._lblMaintMem_12.Location = New System.Drawing.Point(8, 240)
        Me._lblMaintMem_12.Name = "_lblMaintMem_12"
        Me._lblMaintMem_12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblMaintMem_12.Size = New System.Drawing.Size(101, 13)
        Me._lblMaintMem_12.TabIndex = 19
        Me._lblMaintMem_12.Tag = "nHourStandBy"
        Me._lblMaintMem_12.Text = "Standby hours"
        '
        '_lblMaintMem_13
        '
        Me._lblMaintMem_13.AutoSize = True
        Me._lblMaintMem_13.BackColor = System.Drawing.SystemColors.Control
        Me._lblMaintMem_13.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblMaintMem_13.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblMaintMem_13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMaintMem.SetIndex(Me._lblMaintMem_13, CType(13, Short))
        Me._lblMaintMem_13.Location = New System.Drawing.Point(8, 264)
        Me._lblMaintMem_13.Name = "_lblMaintMem_13"
        Me._lblMaintMem_13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblMaintMem_13.Size = New System.Drawing.Size(112, 13)
        Me._lblMaintMem_13.TabIndex = 18
        Me._lblMaintMem_13.Tag = "nPowerOn"
        Me._lblMaintMem_13.Text = "Power on cycles"
        '
        '_lblMaintMem_14
        '
        Me._lblMaintMem_14.AutoSize = True
        Me._lblMaintMem_14.BackColor = System.Drawing.SystemColors.Control
        Me._lblMaintMem_14.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblMaintMem_14.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblMaintMem_14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMaintMem.SetIndex(Me._lblMaintMem_14, CType(14, Short))
        Me._lblMaintMem_14.Location = New System.Drawing.Point(8, 288)
        Me._lblMaintMem_14.Name = "_lblMaintMem_14"
        Me._lblMaintMem_14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblMaintMem_14.Size = New System.Drawing.Size(100, 13)
        Me._lblMaintMem_14.TabIndex = 17
        Me._lblMaintMem_14.Tag = "nRdMicr"
        Me._lblMaintMem_14.Text = "MICR readings"
        Me._lblMaintMem_14.Visible = False
        '
        '_lblMaintMem_2
        '
        Me._lblMaintMem_2.AutoSize = True
        Me._lblMaintMem_2.BackColor = System.Drawing.SystemColors.Control
        Me._lblMaintMem_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblMaintMem_2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblMaintMem_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMaintMem.SetIndex(Me._lblMaintMem_2, CType(2, Short))
        Me._lblMaintMem_2.Location = New System.Drawing.Point(8, 48)
        Me._lblMaintMem_2.Name = "_lblMaintMem_2"
        Me._lblMaintMem_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblMaintMem_2.Size = New System.Drawing.Size(187, 13)
        Me._lblMaintMem_2.TabIndex = 16
        Me._lblMaintMem_2.Tag = "nPrintCharRib"
        Me._lblMaintMem_2.Text = "Printed characters (partial)"
        '
        'lblHelp
        '
        Me.lblHelp.BackColor = System.Drawing.SystemColors.Control
        Me.lblHelp.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblHelp.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHelp.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblHelp.Location = New System.Drawing.Point(576, 128)
        Me.lblHelp.Name = "lblHelp"
        Me.lblHelp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblHelp.Size = New System.Drawing.Size(129, 297)
        Me.lblHelp.TabIndex = 32
        '
        'sbStart
        '
        Me.sbStart.BackColor = System.Drawing.SystemColors.Control
        Me.sbStart.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sbStart.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.sbINFO, Me.sbREPLY, Me.sbLAST})
        Me.sbStart.Location = New System.Drawing.Point(0, 467)
        Me.sbStart.Name = "sbStart"
        Me.sbStart.Size = New System.Drawing.Size(752, 22)
        Me.sbStart.TabIndex = 28
        '
        'sbINFO
        '
        Me.sbINFO.BackColor = System.Drawing.SystemColors.Window
        Me.sbINFO.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.sbINFO.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.sbINFO.Margin = New System.Windows.Forms.Padding(0)
        Me.sbINFO.Name = "sbINFO"
        Me.sbINFO.Size = New System.Drawing.Size(4, 22)
        Me.sbINFO.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'sbREPLY
        '
        Me.sbREPLY.BackColor = System.Drawing.SystemColors.Window
        Me.sbREPLY.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.sbREPLY.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.sbREPLY.Margin = New System.Windows.Forms.Padding(0)
        Me.sbREPLY.Name = "sbREPLY"
        Me.sbREPLY.Size = New System.Drawing.Size(4, 22)
        Me.sbREPLY.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'sbLAST
        '
        Me.sbLAST.BackColor = System.Drawing.SystemColors.Window
        Me.sbLAST.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.sbLAST.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.sbLAST.Margin = New System.Windows.Forms.Padding(0)
        Me.sbLAST.Name = "sbLAST"
        Me.sbLAST.Size = New System.Drawing.Size(729, 22)
        Me.sbLAST.Spring = True
        Me.sbLAST.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmStart
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(752, 489)
        Me.Controls.Add(Me.picLayer1)
        Me.Controls.Add(Me.sbStart)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 29)
        Me.MaximizeBox = False
        Me.Name = "frmStart"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Form1"
        Me.picLayer1.ResumeLayout(False)
        Me.picLayer1.PerformLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frmMaintMem.ResumeLayout(False)
        Me.frmFactoryID.ResumeLayout(False)
        Me.frmFactoryID.PerformLayout()
        Me.frmID.ResumeLayout(False)
        Me.frmID.PerformLayout()
        Me.frmMaintMemCurVal.ResumeLayout(False)
        Me.frmMaintMemCurVal.PerformLayout()
        Me.sbStart.ResumeLayout(False)
        Me.sbStart.PerformLayout()
        CType(Me.lblMaintMem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMaintMem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
#End Region 
End Class
