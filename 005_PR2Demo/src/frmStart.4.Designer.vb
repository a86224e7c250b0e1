Partial Class frmStart
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me._picSettings_1 = New System.Windows.Forms.Panel
		Me.ChkDeskew = New System.Windows.Forms.CheckBox
		Me.ChkOCRShowAll = New System.Windows.Forms.CheckBox
		Me.frmADF = New System.Windows.Forms.GroupBox
		Me.ChkDoubleFeed = New System.Windows.Forms.CheckBox
		Me.optSorter2 = New System.Windows.Forms.RadioButton
		Me.optSorter1 = New System.Windows.Forms.RadioButton
		Me.ChkADF = New System.Windows.Forms.CheckBox
		Me.tsAdvSettings = New System.Windows.Forms.TabControl
		Me.tbFAdvSettings = New System.Windows.Forms.TabPage
		Me.frmFMovement = New System.Windows.Forms.GroupBox
		Me._optFMovement_1 = New System.Windows.Forms.RadioButton
		Me._optFMovement_0 = New System.Windows.Forms.RadioButton
		Me.frmFCIS = New System.Windows.Forms.GroupBox
		Me._optFCIS_0 = New System.Windows.Forms.RadioButton
		Me._optFCIS_1 = New System.Windows.Forms.RadioButton
		Me._optFCIS_2 = New System.Windows.Forms.RadioButton
		Me._optFCIS_3 = New System.Windows.Forms.RadioButton
		Me.frmFBrightness = New System.Windows.Forms.GroupBox
		Me.udFBrightness = New System.Windows.Forms.NumericUpDown
		Me.frmFColor = New System.Windows.Forms.GroupBox
		Me._optFColor_0 = New System.Windows.Forms.RadioButton
		Me._optFColor_1 = New System.Windows.Forms.RadioButton
		Me._optFColor_2 = New System.Windows.Forms.RadioButton
		Me._optFColor_3 = New System.Windows.Forms.RadioButton
		Me.frmFThreshold = New System.Windows.Forms.GroupBox
		Me.udFThreshold = New System.Windows.Forms.NumericUpDown
		Me.tbRAdvSettings = New System.Windows.Forms.TabPage
		Me.frmRMovement = New System.Windows.Forms.GroupBox
		Me._optRMovement_0 = New System.Windows.Forms.RadioButton
		Me._optRMovement_1 = New System.Windows.Forms.RadioButton
		Me.frmRCIS = New System.Windows.Forms.GroupBox
		Me._optRCIS_3 = New System.Windows.Forms.RadioButton
		Me._optRCIS_2 = New System.Windows.Forms.RadioButton
		Me._optRCIS_1 = New System.Windows.Forms.RadioButton
		Me._optRCIS_0 = New System.Windows.Forms.RadioButton
		Me.frmRColor = New System.Windows.Forms.GroupBox
		Me._optRColor_3 = New System.Windows.Forms.RadioButton
		Me._optRColor_2 = New System.Windows.Forms.RadioButton
		Me._optRColor_1 = New System.Windows.Forms.RadioButton
		Me._optRColor_0 = New System.Windows.Forms.RadioButton
		Me.frmRBrightness = New System.Windows.Forms.GroupBox
		Me.udRBrightness = New System.Windows.Forms.NumericUpDown
		Me.frmRThreshold = New System.Windows.Forms.GroupBox
		Me.udRThreshold = New System.Windows.Forms.NumericUpDown
		Me.ChkSlowMotion = New System.Windows.Forms.CheckBox
		Me.ChkTransparent = New System.Windows.Forms.CheckBox
		Me.frmResolution = New System.Windows.Forms.GroupBox
		Me.cmbResolution = New System.Windows.Forms.ComboBox
		Me.frmScanMode = New System.Windows.Forms.GroupBox
		Me._optScanMode_0 = New System.Windows.Forms.RadioButton
		Me._optScanMode_1 = New System.Windows.Forms.RadioButton
		Me._optScanMode_2 = New System.Windows.Forms.RadioButton
		Me.cmdApply = New System.Windows.Forms.Button
		Me.cmdCancel = New System.Windows.Forms.Button
		Me.cmdOK = New System.Windows.Forms.Button
		Me.frmScanArea = New System.Windows.Forms.GroupBox
		Me.udH = New System.Windows.Forms.NumericUpDown
		Me.udW = New System.Windows.Forms.NumericUpDown
		Me.udT = New System.Windows.Forms.NumericUpDown
		Me.udL = New System.Windows.Forms.NumericUpDown
		Me._optScanAreaMode_3 = New System.Windows.Forms.RadioButton
		Me._optScanAreaMode_2 = New System.Windows.Forms.RadioButton
		Me._optScanAreaMode_1 = New System.Windows.Forms.RadioButton
		Me._optScanAreaMode_0 = New System.Windows.Forms.RadioButton
		Me.lblH = New System.Windows.Forms.Label
		Me.lblW = New System.Windows.Forms.Label
		Me.lblT = New System.Windows.Forms.Label
		Me.lblL = New System.Windows.Forms.Label
		Me.frmMICRPos = New System.Windows.Forms.GroupBox
		Me._optMICRPos_0 = New System.Windows.Forms.RadioButton
		Me._optMICRPos_1 = New System.Windows.Forms.RadioButton
		Me._optMICRPos_2 = New System.Windows.Forms.RadioButton
		Me.frmMICRType = New System.Windows.Forms.GroupBox
		Me._optMICRType_0 = New System.Windows.Forms.RadioButton
		Me._optMICRType_1 = New System.Windows.Forms.RadioButton
		Me._picLayer_3 = New System.Windows.Forms.Panel
		Me.frmMagWrite = New System.Windows.Forms.GroupBox
		Me.Magnetic_Write = New System.Windows.Forms.Button
		Me.Magn_Numbers = New System.Windows.Forms.TextBox
		Me.frmMagRead = New System.Windows.Forms.GroupBox
		Me.Magnetic_Read = New System.Windows.Forms.Button
		Me.frmPassbookRun = New System.Windows.Forms.GroupBox
		Me.cmdRun = New System.Windows.Forms.Button
		Me.frmPassbookStr = New System.Windows.Forms.GroupBox
		Me.Txt_Passbook_string = New System.Windows.Forms.TextBox
		Me.frmPassbookSetup = New System.Windows.Forms.GroupBox
		Me._optPassbookHorVert_2 = New System.Windows.Forms.RadioButton
		Me._picPassbook_0 = New System.Windows.Forms.PictureBox
		Me._picPassbook_1 = New System.Windows.Forms.PictureBox
		Me.frmLineNumber = New System.Windows.Forms.GroupBox
		Me.udLineNumber = New System.Windows.Forms.NumericUpDown
		Me.chkNoMagStripe = New System.Windows.Forms.CheckBox
		Me._optPassbookHorVert_1 = New System.Windows.Forms.RadioButton
		Me._optPassbookHorVert_0 = New System.Windows.Forms.RadioButton
		Me.frmPassbookW = New System.Windows.Forms.GroupBox
		Me.udPassbookW = New System.Windows.Forms.NumericUpDown
		Me.frmLineH = New System.Windows.Forms.GroupBox
		Me.udLineH = New System.Windows.Forms.NumericUpDown
		Me.frmTop = New System.Windows.Forms.GroupBox
		Me.udTop = New System.Windows.Forms.NumericUpDown
		Me._picLayer_1 = New System.Windows.Forms.Panel
		Me.picPR2Stretched = New System.Windows.Forms.PictureBox
		Me._picSettings_0 = New System.Windows.Forms.Panel
		Me.frmPNS = New System.Windows.Forms.GroupBox
		Me._optPNS_0 = New System.Windows.Forms.RadioButton
		Me._optPNS_1 = New System.Windows.Forms.RadioButton
		Me.cmdApply1 = New System.Windows.Forms.Button
		Me.cmdCancel1 = New System.Windows.Forms.Button
		Me.cmdOK1 = New System.Windows.Forms.Button
		Me.picFrameInfo = New System.Windows.Forms.Panel
		Me.picLogo = New System.Windows.Forms.PictureBox
		Me.lblHelp = New System.Windows.Forms.Label
		Me.lblSettings = New System.Windows.Forms.Label
		Me._lblInfo_1 = New System.Windows.Forms.Label
		Me._lblInfo_0 = New System.Windows.Forms.Label
		Me.tmrDevDetection = New System.Windows.Forms.Timer(components)
		Me.Acquisition_CDialogOpen = New System.Windows.Forms.OpenFileDialog
		Me.Acquisition_CDialogSave = New System.Windows.Forms.SaveFileDialog
		Me._picLayer_2 = New System.Windows.Forms.Panel
		Me.lstvForms_ = New System.Windows.Forms.ListView
		Me.clhForms = New System.Windows.Forms.ColumnHeader
		Me.Description = New System.Windows.Forms.ColumnHeader
		Me.cmbForms = New System.Windows.Forms.ComboBox
		Me.pnlThumbsCont = New System.Windows.Forms.Panel
		Me.pnlThumbs = New System.Windows.Forms.Panel
		Me.tsImgAcq = New System.Windows.Forms.TabControl
		Me.tbFront = New System.Windows.Forms.TabPage
		Me._picAcqImg_0 = New System.Windows.Forms.PictureBox
		Me.mnuZoom = New System.Windows.Forms.ContextMenuStrip(Me.components)
		Me.mnuSelect = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuZoomIn = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuZoomOut = New System.Windows.Forms.ToolStripMenuItem
		Me.tbRear = New System.Windows.Forms.TabPage
		Me._picAcqImg_1 = New System.Windows.Forms.PictureBox
		Me.cmdScanProcess = New System.Windows.Forms.Button
		Me.cmdProcessMICR_REC = New System.Windows.Forms.Button
		Me.frmProcMode = New System.Windows.Forms.GroupBox
		Me._optProcMode_3 = New System.Windows.Forms.RadioButton
		Me._optProcMode_1 = New System.Windows.Forms.RadioButton
		Me._optProcMode_2 = New System.Windows.Forms.RadioButton
		Me._optProcMode_0 = New System.Windows.Forms.RadioButton
		Me.cmdLoad = New System.Windows.Forms.Button
		Me.cmdProcess = New System.Windows.Forms.Button
		Me.cmdPreview = New System.Windows.Forms.Button
		Me.Txt_Height = New System.Windows.Forms.TextBox
		Me.Txt_Width = New System.Windows.Forms.TextBox
		Me.Txt_Top = New System.Windows.Forms.TextBox
		Me.Txt_Left = New System.Windows.Forms.TextBox
		Me.cmdScan = New System.Windows.Forms.Button
		Me.cmdEject = New System.Windows.Forms.Button
		Me.cmdSave = New System.Windows.Forms.Button
		Me._picLayer_0 = New System.Windows.Forms.Panel
		Me.tsDocPrint = New System.Windows.Forms.TabControl
		Me.tbECMA = New System.Windows.Forms.TabPage
		Me.tbCARD = New System.Windows.Forms.TabPage
		Me.frmCard = New System.Windows.Forms.GroupBox
		Me._Txt_Name_8 = New System.Windows.Forms.TextBox
		Me._Txt_Name_7 = New System.Windows.Forms.TextBox
		Me._Txt_Name_6 = New System.Windows.Forms.TextBox
		Me._Txt_Name_5 = New System.Windows.Forms.TextBox
		Me._Txt_Name_4 = New System.Windows.Forms.TextBox
		Me._Txt_Name_3 = New System.Windows.Forms.TextBox
		Me._Txt_Name_1 = New System.Windows.Forms.TextBox
		Me._Txt_Name_2 = New System.Windows.Forms.TextBox
		Me.tbCREDIT = New System.Windows.Forms.TabPage
		Me.tbSTATEMENT = New System.Windows.Forms.TabPage
		Me.tbBARCODE = New System.Windows.Forms.TabPage
		Me.frmBCType = New System.Windows.Forms.GroupBox
		Me._optBCType_8 = New System.Windows.Forms.RadioButton
		Me._optBCType_7 = New System.Windows.Forms.RadioButton
		Me._optBCType_6 = New System.Windows.Forms.RadioButton
		Me._optBCType_5 = New System.Windows.Forms.RadioButton
		Me._optBCType_4 = New System.Windows.Forms.RadioButton
		Me._optBCType_3 = New System.Windows.Forms.RadioButton
		Me._optBCType_2 = New System.Windows.Forms.RadioButton
		Me._optBCType_1 = New System.Windows.Forms.RadioButton
		Me._optBCType_0 = New System.Windows.Forms.RadioButton
		Me.frmBCString = New System.Windows.Forms.GroupBox
		Me.txtBCString = New System.Windows.Forms.TextBox
		Me.frmPrintingLine = New System.Windows.Forms.GroupBox
		Me.udfrmPrintingLine = New System.Windows.Forms.NumericUpDown
		Me.frmCode128Charset = New System.Windows.Forms.GroupBox
		Me._optCode128Charset_0 = New System.Windows.Forms.RadioButton
		Me._optCode128Charset_1 = New System.Windows.Forms.RadioButton
		Me._optCode128Charset_2 = New System.Windows.Forms.RadioButton
		Me.frmBCHeight = New System.Windows.Forms.GroupBox
		Me.udBCHeight = New System.Windows.Forms.NumericUpDown
		Me.chkBarline = New System.Windows.Forms.CheckBox
		Me.frmBCWidth = New System.Windows.Forms.GroupBox
		Me.udBCWidth = New System.Windows.Forms.NumericUpDown
		Me.tbCHRONOPOST = New System.Windows.Forms.TabPage
		Me.cmdPrintScan = New System.Windows.Forms.Button
		Me.cmdPrint = New System.Windows.Forms.Button
		Me.Txt_Name = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(components)
		Me.lblIcon = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(components)
		Me._lblIcon_1 = New System.Windows.Forms.Label
		Me._lblIcon_2 = New System.Windows.Forms.Label
		Me._lblIcon_3 = New System.Windows.Forms.Label
		Me._lblIcon_4 = New System.Windows.Forms.Label
		Me._lblIcon_5 = New System.Windows.Forms.Label
		Me.lblInfo = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(components)
		Me.optBCType = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(components)
		Me.optCode128Charset = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(components)
		Me.optFCIS = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(components)
		Me.optFColor = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(components)
		Me.optFMovement = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(components)
		Me.optMICRPos = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(components)
		Me.optMICRType = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(components)
		Me.optPNS = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(components)
		Me.optPassbookHorVert = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(components)
		Me.optProcMode = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(components)
		Me.optRCIS = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(components)
		Me.optRColor = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(components)
		Me.optRMovement = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(components)
		Me.optScanAreaMode = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(components)
		Me.optScanMode = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(components)
		Me.picAcqImg = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(components)
		Me.picIcon = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(components)
		Me._picIcon_1 = New System.Windows.Forms.PictureBox
		Me._picIcon_2 = New System.Windows.Forms.PictureBox
		Me._picIcon_3 = New System.Windows.Forms.PictureBox
		Me._picIcon_4 = New System.Windows.Forms.PictureBox
		Me._picIcon_5 = New System.Windows.Forms.PictureBox
		Me.picLayer = New Microsoft.VisualBasic.Compatibility.VB6.PanelArray(components)
		Me.picPassbook = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(components)
		Me.picSettings = New Microsoft.VisualBasic.Compatibility.VB6.PanelArray(components)
		Me.tsIcons = New System.Windows.Forms.TabControl
		Me.tbIcons = New System.Windows.Forms.TabPage
		Me.sbINFO = New System.Windows.Forms.ToolStripStatusLabel
		Me.sbREPLY = New System.Windows.Forms.ToolStripStatusLabel
		Me.sbLAST = New System.Windows.Forms.ToolStripStatusLabel
		Me.sbStart = New System.Windows.Forms.StatusStrip
		Me.tsInfo = New System.Windows.Forms.TabControl
		Me.tbInfo = New System.Windows.Forms.TabPage
		Me._picSettings_1.SuspendLayout()
		Me.frmADF.SuspendLayout()
		Me.tsAdvSettings.SuspendLayout()
		Me.tbFAdvSettings.SuspendLayout()
		Me.frmFMovement.SuspendLayout()
		Me.frmFCIS.SuspendLayout()
		Me.frmFBrightness.SuspendLayout()
		CType(Me.udFBrightness, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.frmFColor.SuspendLayout()
		Me.frmFThreshold.SuspendLayout()
		CType(Me.udFThreshold, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.tbRAdvSettings.SuspendLayout()
		Me.frmRMovement.SuspendLayout()
		Me.frmRCIS.SuspendLayout()
		Me.frmRColor.SuspendLayout()
		Me.frmRBrightness.SuspendLayout()
		CType(Me.udRBrightness, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.frmRThreshold.SuspendLayout()
		CType(Me.udRThreshold, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.frmResolution.SuspendLayout()
		Me.frmScanMode.SuspendLayout()
		Me.frmScanArea.SuspendLayout()
		CType(Me.udH, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.udW, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.udT, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.udL, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.frmMICRPos.SuspendLayout()
		Me.frmMICRType.SuspendLayout()
		Me._picLayer_3.SuspendLayout()
		Me.frmMagWrite.SuspendLayout()
		Me.frmMagRead.SuspendLayout()
		Me.frmPassbookRun.SuspendLayout()
		Me.frmPassbookStr.SuspendLayout()
		Me.frmPassbookSetup.SuspendLayout()
		CType(Me._picPassbook_0, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me._picPassbook_1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.frmLineNumber.SuspendLayout()
		CType(Me.udLineNumber, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.frmPassbookW.SuspendLayout()
		CType(Me.udPassbookW, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.frmLineH.SuspendLayout()
		CType(Me.udLineH, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.frmTop.SuspendLayout()
		CType(Me.udTop, System.ComponentModel.ISupportInitialize).BeginInit()
		Me._picLayer_1.SuspendLayout()
		CType(Me.picPR2Stretched, System.ComponentModel.ISupportInitialize).BeginInit()
		Me._picSettings_0.SuspendLayout()
		Me.frmPNS.SuspendLayout()
		Me.picFrameInfo.SuspendLayout()
		CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
		Me._picLayer_2.SuspendLayout()
		Me.pnlThumbsCont.SuspendLayout()
		Me.tsImgAcq.SuspendLayout()
		Me.tbFront.SuspendLayout()
		CType(Me._picAcqImg_0, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.mnuZoom.SuspendLayout()
		Me.tbRear.SuspendLayout()
		CType(Me._picAcqImg_1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.frmProcMode.SuspendLayout()
		Me._picLayer_0.SuspendLayout()
		Me.tsDocPrint.SuspendLayout()
		Me.tbCARD.SuspendLayout()
		Me.frmCard.SuspendLayout()
		Me.tbBARCODE.SuspendLayout()
		Me.frmBCType.SuspendLayout()
		Me.frmBCString.SuspendLayout()
		Me.frmPrintingLine.SuspendLayout()
		CType(Me.udfrmPrintingLine, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.frmCode128Charset.SuspendLayout()
		Me.frmBCHeight.SuspendLayout()
		CType(Me.udBCHeight, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.frmBCWidth.SuspendLayout()
		CType(Me.udBCWidth, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Txt_Name, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lblIcon, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lblInfo, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.optBCType, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.optCode128Charset, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.optFCIS, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.optFColor, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.optFMovement, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.optMICRPos, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.optMICRType, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.optPNS, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.optPassbookHorVert, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.optProcMode, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.optRCIS, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.optRColor, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.optRMovement, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.optScanAreaMode, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.optScanMode, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.picAcqImg, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me._picIcon_1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me._picIcon_2, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me._picIcon_3, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me._picIcon_4, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me._picIcon_5, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.picLayer, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.picPassbook, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.picSettings, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.tsIcons.SuspendLayout()
		Me.tbIcons.SuspendLayout()
		Me.sbStart.SuspendLayout()
		Me.tsInfo.SuspendLayout()
		Me.tbInfo.SuspendLayout()
		Me.SuspendLayout()
		'
		'_picSettings_1
		'
		Me._picSettings_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
		Me._picSettings_1.Controls.Add(Me.ChkDeskew)
		Me._picSettings_1.Controls.Add(Me.ChkOCRShowAll)
		Me._picSettings_1.Controls.Add(Me.frmADF)
		Me._picSettings_1.Controls.Add(Me.tsAdvSettings)
		Me._picSettings_1.Controls.Add(Me.ChkSlowMotion)
		Me._picSettings_1.Controls.Add(Me.ChkTransparent)
		Me._picSettings_1.Controls.Add(Me.frmResolution)
		Me._picSettings_1.Controls.Add(Me.frmScanMode)
		Me._picSettings_1.Controls.Add(Me.cmdApply)
		Me._picSettings_1.Controls.Add(Me.cmdCancel)
		Me._picSettings_1.Controls.Add(Me.cmdOK)
		Me._picSettings_1.Controls.Add(Me.frmScanArea)
		Me._picSettings_1.Controls.Add(Me.frmMICRPos)
		Me._picSettings_1.Controls.Add(Me.frmMICRType)
		Me._picSettings_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._picSettings_1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._picSettings_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.picSettings.SetIndex(Me._picSettings_1, CType(1, Short))
		Me._picSettings_1.Location = New System.Drawing.Point(467, 60)
		Me._picSettings_1.Name = "_picSettings_1"
		Me._picSettings_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._picSettings_1.Size = New System.Drawing.Size(505, 521)
		Me._picSettings_1.TabIndex = 9
		Me._picSettings_1.Tag = "DOC_PRINT,IMG_ACQ,OPT_REC,MICR_REC"
		Me._picSettings_1.Visible = False
		'
		'ChkDeskew
		'
		Me.ChkDeskew.AutoSize = True
		Me.ChkDeskew.BackColor = System.Drawing.Color.Transparent
		Me.ChkDeskew.Cursor = System.Windows.Forms.Cursors.Default
		Me.ChkDeskew.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ChkDeskew.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ChkDeskew.Location = New System.Drawing.Point(142, 448)
		Me.ChkDeskew.Name = "ChkDeskew"
		Me.ChkDeskew.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ChkDeskew.Size = New System.Drawing.Size(79, 20)
		Me.ChkDeskew.TabIndex = 229
		Me.ChkDeskew.Text = "Deskew"
		Me.ChkDeskew.UseVisualStyleBackColor = False
		'
		'ChkOCRShowAll
		'
		Me.ChkOCRShowAll.AutoSize = True
		Me.ChkOCRShowAll.BackColor = System.Drawing.Color.Transparent
		Me.ChkOCRShowAll.Cursor = System.Windows.Forms.Cursors.Default
		Me.ChkOCRShowAll.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ChkOCRShowAll.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ChkOCRShowAll.Location = New System.Drawing.Point(211, 463)
		Me.ChkOCRShowAll.Name = "ChkOCRShowAll"
		Me.ChkOCRShowAll.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ChkOCRShowAll.Size = New System.Drawing.Size(117, 20)
		Me.ChkOCRShowAll.TabIndex = 228
		Me.ChkOCRShowAll.Text = "OCR Show All"
		Me.ChkOCRShowAll.UseVisualStyleBackColor = False
		'
		'frmADF
		'
		Me.frmADF.Controls.Add(Me.ChkDoubleFeed)
		Me.frmADF.Controls.Add(Me.optSorter2)
		Me.frmADF.Controls.Add(Me.optSorter1)
		Me.frmADF.Controls.Add(Me.ChkADF)
		Me.frmADF.Enabled = False
		Me.frmADF.Location = New System.Drawing.Point(350, 235)
		Me.frmADF.Name = "frmADF"
		Me.frmADF.Size = New System.Drawing.Size(150, 90)
		Me.frmADF.TabIndex = 227
		Me.frmADF.TabStop = False
		'
		'ChkDoubleFeed
		'
		Me.ChkDoubleFeed.AutoSize = True
		Me.ChkDoubleFeed.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ChkDoubleFeed.Location = New System.Drawing.Point(14, 42)
		Me.ChkDoubleFeed.Name = "ChkDoubleFeed"
		Me.ChkDoubleFeed.Size = New System.Drawing.Size(112, 20)
		Me.ChkDoubleFeed.TabIndex = 41
		Me.ChkDoubleFeed.Text = "Double Feed"
		Me.ChkDoubleFeed.UseVisualStyleBackColor = True
		'
		'optSorter2
		'
		Me.optSorter2.AutoSize = True
		Me.optSorter2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optSorter2.Location = New System.Drawing.Point(76, 64)
		Me.optSorter2.Name = "optSorter2"
		Me.optSorter2.Size = New System.Drawing.Size(80, 20)
		Me.optSorter2.TabIndex = 40
		Me.optSorter2.TabStop = True
		Me.optSorter2.Tag = "2"
		Me.optSorter2.Text = "Sorter 2"
		Me.optSorter2.UseVisualStyleBackColor = True
		'
		'optSorter1
		'
		Me.optSorter1.AutoSize = True
		Me.optSorter1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optSorter1.Location = New System.Drawing.Point(14, 64)
		Me.optSorter1.Name = "optSorter1"
		Me.optSorter1.Size = New System.Drawing.Size(80, 20)
		Me.optSorter1.TabIndex = 39
		Me.optSorter1.TabStop = True
		Me.optSorter1.Tag = "1"
		Me.optSorter1.Text = "Sorter 1"
		Me.optSorter1.UseVisualStyleBackColor = True
		'
		'ChkADF
		'
		Me.ChkADF.AutoSize = True
		Me.ChkADF.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ChkADF.Location = New System.Drawing.Point(14, 18)
		Me.ChkADF.Name = "ChkADF"
		Me.ChkADF.Size = New System.Drawing.Size(58, 20)
		Me.ChkADF.TabIndex = 38
		Me.ChkADF.Text = "ADF"
		Me.ChkADF.UseVisualStyleBackColor = True
		'
		'tsAdvSettings
		'
		Me.tsAdvSettings.Appearance = System.Windows.Forms.TabAppearance.Buttons
		Me.tsAdvSettings.Controls.Add(Me.tbFAdvSettings)
		Me.tsAdvSettings.Controls.Add(Me.tbRAdvSettings)
		Me.tsAdvSettings.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.tsAdvSettings.ItemSize = New System.Drawing.Size(201, 21)
		Me.tsAdvSettings.Location = New System.Drawing.Point(16, 190)
		Me.tsAdvSettings.Name = "tsAdvSettings"
		Me.tsAdvSettings.SelectedIndex = 0
		Me.tsAdvSettings.Size = New System.Drawing.Size(409, 228)
		Me.tsAdvSettings.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
		Me.tsAdvSettings.TabIndex = 226
		'
		'tbFAdvSettings
		'
		Me.tbFAdvSettings.Controls.Add(Me.frmFMovement)
		Me.tbFAdvSettings.Controls.Add(Me.frmFCIS)
		Me.tbFAdvSettings.Controls.Add(Me.frmFBrightness)
		Me.tbFAdvSettings.Controls.Add(Me.frmFColor)
		Me.tbFAdvSettings.Controls.Add(Me.frmFThreshold)
		Me.tbFAdvSettings.Location = New System.Drawing.Point(4, 25)
		Me.tbFAdvSettings.Name = "tbFAdvSettings"
		Me.tbFAdvSettings.Padding = New System.Windows.Forms.Padding(3)
		Me.tbFAdvSettings.Size = New System.Drawing.Size(401, 199)
		Me.tbFAdvSettings.TabIndex = 0
		Me.tbFAdvSettings.Tag = "F"
		Me.tbFAdvSettings.Text = "Front advanced settings"
		Me.tbFAdvSettings.UseVisualStyleBackColor = True
		'
		'frmFMovement
		'
		Me.frmFMovement.BackColor = System.Drawing.Color.Transparent
		Me.frmFMovement.Controls.Add(Me._optFMovement_1)
		Me.frmFMovement.Controls.Add(Me._optFMovement_0)
		Me.frmFMovement.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.frmFMovement.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frmFMovement.Location = New System.Drawing.Point(216, 95)
		Me.frmFMovement.Name = "frmFMovement"
		Me.frmFMovement.Padding = New System.Windows.Forms.Padding(0)
		Me.frmFMovement.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.frmFMovement.Size = New System.Drawing.Size(161, 55)
		Me.frmFMovement.TabIndex = 197
		Me.frmFMovement.TabStop = False
		Me.frmFMovement.Text = "Movement"
		Me.frmFMovement.Visible = False
		'
		'_optFMovement_1
		'
		Me._optFMovement_1.AutoSize = True
		Me._optFMovement_1.BackColor = System.Drawing.Color.Transparent
		Me._optFMovement_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._optFMovement_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optFMovement_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optFMovement.SetIndex(Me._optFMovement_1, CType(1, Short))
		Me._optFMovement_1.Location = New System.Drawing.Point(16, 32)
		Me._optFMovement_1.Name = "_optFMovement_1"
		Me._optFMovement_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optFMovement_1.Size = New System.Drawing.Size(82, 20)
		Me._optFMovement_1.TabIndex = 199
		Me._optFMovement_1.TabStop = True
		Me._optFMovement_1.Tag = "RV"
		Me._optFMovement_1.Text = "Reverse"
		Me._optFMovement_1.UseVisualStyleBackColor = False
		'
		'_optFMovement_0
		'
		Me._optFMovement_0.AutoSize = True
		Me._optFMovement_0.BackColor = System.Drawing.Color.Transparent
		Me._optFMovement_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._optFMovement_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optFMovement_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optFMovement.SetIndex(Me._optFMovement_0, CType(0, Short))
		Me._optFMovement_0.Location = New System.Drawing.Point(16, 16)
		Me._optFMovement_0.Name = "_optFMovement_0"
		Me._optFMovement_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optFMovement_0.Size = New System.Drawing.Size(81, 20)
		Me._optFMovement_0.TabIndex = 198
		Me._optFMovement_0.TabStop = True
		Me._optFMovement_0.Tag = "FW"
		Me._optFMovement_0.Text = "Forward"
		Me._optFMovement_0.UseVisualStyleBackColor = False
		'
		'frmFCIS
		'
		Me.frmFCIS.BackColor = System.Drawing.Color.Transparent
		Me.frmFCIS.Controls.Add(Me._optFCIS_0)
		Me.frmFCIS.Controls.Add(Me._optFCIS_1)
		Me.frmFCIS.Controls.Add(Me._optFCIS_2)
		Me.frmFCIS.Controls.Add(Me._optFCIS_3)
		Me.frmFCIS.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.frmFCIS.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frmFCIS.Location = New System.Drawing.Point(216, 4)
		Me.frmFCIS.Name = "frmFCIS"
		Me.frmFCIS.Padding = New System.Windows.Forms.Padding(0)
		Me.frmFCIS.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.frmFCIS.Size = New System.Drawing.Size(161, 87)
		Me.frmFCIS.TabIndex = 47
		Me.frmFCIS.TabStop = False
		Me.frmFCIS.Text = "CIS light"
		'
		'_optFCIS_0
		'
		Me._optFCIS_0.AutoSize = True
		Me._optFCIS_0.BackColor = System.Drawing.Color.Transparent
		Me._optFCIS_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._optFCIS_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optFCIS_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optFCIS.SetIndex(Me._optFCIS_0, CType(0, Short))
		Me._optFCIS_0.Location = New System.Drawing.Point(16, 16)
		Me._optFCIS_0.Name = "_optFCIS_0"
		Me._optFCIS_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optFCIS_0.Size = New System.Drawing.Size(55, 20)
		Me._optFCIS_0.TabIndex = 51
		Me._optFCIS_0.TabStop = True
		Me._optFCIS_0.Tag = "R"
		Me._optFCIS_0.Text = "Red"
		Me._optFCIS_0.UseVisualStyleBackColor = False
		'
		'_optFCIS_1
		'
		Me._optFCIS_1.AutoSize = True
		Me._optFCIS_1.BackColor = System.Drawing.Color.Transparent
		Me._optFCIS_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._optFCIS_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optFCIS_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optFCIS.SetIndex(Me._optFCIS_1, CType(1, Short))
		Me._optFCIS_1.Location = New System.Drawing.Point(16, 32)
		Me._optFCIS_1.Name = "_optFCIS_1"
		Me._optFCIS_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optFCIS_1.Size = New System.Drawing.Size(69, 20)
		Me._optFCIS_1.TabIndex = 50
		Me._optFCIS_1.TabStop = True
		Me._optFCIS_1.Tag = "G"
		Me._optFCIS_1.Text = "Green"
		Me._optFCIS_1.UseVisualStyleBackColor = False
		'
		'_optFCIS_2
		'
		Me._optFCIS_2.AutoSize = True
		Me._optFCIS_2.BackColor = System.Drawing.Color.Transparent
		Me._optFCIS_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._optFCIS_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optFCIS_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optFCIS.SetIndex(Me._optFCIS_2, CType(2, Short))
		Me._optFCIS_2.Location = New System.Drawing.Point(16, 48)
		Me._optFCIS_2.Name = "_optFCIS_2"
		Me._optFCIS_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optFCIS_2.Size = New System.Drawing.Size(103, 20)
		Me._optFCIS_2.TabIndex = 49
		Me._optFCIS_2.TabStop = True
		Me._optFCIS_2.Tag = "RG"
		Me._optFCIS_2.Text = "Red+Green"
		Me._optFCIS_2.UseVisualStyleBackColor = False
		'
		'_optFCIS_3
		'
		Me._optFCIS_3.AutoSize = True
		Me._optFCIS_3.BackColor = System.Drawing.Color.Transparent
		Me._optFCIS_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._optFCIS_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optFCIS_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optFCIS.SetIndex(Me._optFCIS_3, CType(3, Short))
		Me._optFCIS_3.Location = New System.Drawing.Point(16, 64)
		Me._optFCIS_3.Name = "_optFCIS_3"
		Me._optFCIS_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optFCIS_3.Size = New System.Drawing.Size(78, 20)
		Me._optFCIS_3.TabIndex = 48
		Me._optFCIS_3.TabStop = True
		Me._optFCIS_3.Tag = "IR"
		Me._optFCIS_3.Text = "Infrared"
		Me._optFCIS_3.UseVisualStyleBackColor = False
		'
		'frmFBrightness
		'
		Me.frmFBrightness.BackColor = System.Drawing.Color.Transparent
		Me.frmFBrightness.Controls.Add(Me.udFBrightness)
		Me.frmFBrightness.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.frmFBrightness.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frmFBrightness.Location = New System.Drawing.Point(24, 145)
		Me.frmFBrightness.Name = "frmFBrightness"
		Me.frmFBrightness.Padding = New System.Windows.Forms.Padding(0)
		Me.frmFBrightness.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.frmFBrightness.Size = New System.Drawing.Size(161, 46)
		Me.frmFBrightness.TabIndex = 55
		Me.frmFBrightness.TabStop = False
		Me.frmFBrightness.Text = "Brightness (1-255)"
		'
		'udFBrightness
		'
		Me.udFBrightness.Location = New System.Drawing.Point(40, 20)
		Me.udFBrightness.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
		Me.udFBrightness.Name = "udFBrightness"
		Me.udFBrightness.Size = New System.Drawing.Size(81, 23)
		Me.udFBrightness.TabIndex = 58
		'
		'frmFColor
		'
		Me.frmFColor.BackColor = System.Drawing.Color.Transparent
		Me.frmFColor.Controls.Add(Me._optFColor_0)
		Me.frmFColor.Controls.Add(Me._optFColor_1)
		Me.frmFColor.Controls.Add(Me._optFColor_2)
		Me.frmFColor.Controls.Add(Me._optFColor_3)
		Me.frmFColor.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.frmFColor.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frmFColor.Location = New System.Drawing.Point(24, 4)
		Me.frmFColor.Name = "frmFColor"
		Me.frmFColor.Padding = New System.Windows.Forms.Padding(0)
		Me.frmFColor.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.frmFColor.Size = New System.Drawing.Size(161, 87)
		Me.frmFColor.TabIndex = 42
		Me.frmFColor.TabStop = False
		Me.frmFColor.Text = "Color"
		'
		'_optFColor_0
		'
		Me._optFColor_0.AutoSize = True
		Me._optFColor_0.BackColor = System.Drawing.Color.Transparent
		Me._optFColor_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._optFColor_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optFColor_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optFColor.SetIndex(Me._optFColor_0, CType(0, Short))
		Me._optFColor_0.Location = New System.Drawing.Point(16, 16)
		Me._optFColor_0.Name = "_optFColor_0"
		Me._optFColor_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optFColor_0.Size = New System.Drawing.Size(60, 20)
		Me._optFColor_0.TabIndex = 46
		Me._optFColor_0.TabStop = True
		Me._optFColor_0.Tag = "BW"
		Me._optFColor_0.Text = "B&&W"
		Me._optFColor_0.UseVisualStyleBackColor = False
		'
		'_optFColor_1
		'
		Me._optFColor_1.AutoSize = True
		Me._optFColor_1.BackColor = System.Drawing.Color.Transparent
		Me._optFColor_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._optFColor_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optFColor_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optFColor.SetIndex(Me._optFColor_1, CType(1, Short))
		Me._optFColor_1.Location = New System.Drawing.Point(16, 32)
		Me._optFColor_1.Name = "_optFColor_1"
		Me._optFColor_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optFColor_1.Size = New System.Drawing.Size(113, 20)
		Me._optFColor_1.TabIndex = 45
		Me._optFColor_1.TabStop = True
		Me._optFColor_1.Tag = "G16"
		Me._optFColor_1.Text = "Grayscale 16"
		Me._optFColor_1.UseVisualStyleBackColor = False
		'
		'_optFColor_2
		'
		Me._optFColor_2.AutoSize = True
		Me._optFColor_2.BackColor = System.Drawing.Color.Transparent
		Me._optFColor_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._optFColor_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optFColor_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optFColor.SetIndex(Me._optFColor_2, CType(2, Short))
		Me._optFColor_2.Location = New System.Drawing.Point(16, 48)
		Me._optFColor_2.Name = "_optFColor_2"
		Me._optFColor_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optFColor_2.Size = New System.Drawing.Size(121, 20)
		Me._optFColor_2.TabIndex = 44
		Me._optFColor_2.TabStop = True
		Me._optFColor_2.Tag = "G256"
		Me._optFColor_2.Text = "Grayscale 256"
		Me._optFColor_2.UseVisualStyleBackColor = False
		'
		'_optFColor_3
		'
		Me._optFColor_3.AutoSize = True
		Me._optFColor_3.BackColor = System.Drawing.Color.Transparent
		Me._optFColor_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._optFColor_3.Enabled = False
		Me._optFColor_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optFColor_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optFColor.SetIndex(Me._optFColor_3, CType(3, Short))
		Me._optFColor_3.Location = New System.Drawing.Point(16, 64)
		Me._optFColor_3.Name = "_optFColor_3"
		Me._optFColor_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optFColor_3.Size = New System.Drawing.Size(135, 20)
		Me._optFColor_3.TabIndex = 43
		Me._optFColor_3.TabStop = True
		Me._optFColor_3.Tag = "C24"
		Me._optFColor_3.Text = "True Color 24 bit"
		Me._optFColor_3.UseVisualStyleBackColor = False
		'
		'frmFThreshold
		'
		Me.frmFThreshold.BackColor = System.Drawing.Color.Transparent
		Me.frmFThreshold.Controls.Add(Me.udFThreshold)
		Me.frmFThreshold.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.frmFThreshold.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frmFThreshold.Location = New System.Drawing.Point(24, 95)
		Me.frmFThreshold.Name = "frmFThreshold"
		Me.frmFThreshold.Padding = New System.Windows.Forms.Padding(0)
		Me.frmFThreshold.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.frmFThreshold.Size = New System.Drawing.Size(161, 46)
		Me.frmFThreshold.TabIndex = 52
		Me.frmFThreshold.TabStop = False
		Me.frmFThreshold.Text = "Threshold (1-255)"
		'
		'udFThreshold
		'
		Me.udFThreshold.Location = New System.Drawing.Point(40, 20)
		Me.udFThreshold.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
		Me.udFThreshold.Name = "udFThreshold"
		Me.udFThreshold.Size = New System.Drawing.Size(81, 23)
		Me.udFThreshold.TabIndex = 55
		'
		'tbRAdvSettings
		'
		Me.tbRAdvSettings.Controls.Add(Me.frmRMovement)
		Me.tbRAdvSettings.Controls.Add(Me.frmRCIS)
		Me.tbRAdvSettings.Controls.Add(Me.frmRColor)
		Me.tbRAdvSettings.Controls.Add(Me.frmRBrightness)
		Me.tbRAdvSettings.Controls.Add(Me.frmRThreshold)
		Me.tbRAdvSettings.Location = New System.Drawing.Point(4, 25)
		Me.tbRAdvSettings.Name = "tbRAdvSettings"
		Me.tbRAdvSettings.Padding = New System.Windows.Forms.Padding(3)
		Me.tbRAdvSettings.Size = New System.Drawing.Size(401, 199)
		Me.tbRAdvSettings.TabIndex = 1
		Me.tbRAdvSettings.Tag = "R"
		Me.tbRAdvSettings.Text = "Rear advanced settings"
		Me.tbRAdvSettings.UseVisualStyleBackColor = True
		'
		'frmRMovement
		'
		Me.frmRMovement.BackColor = System.Drawing.Color.Transparent
		Me.frmRMovement.Controls.Add(Me._optRMovement_0)
		Me.frmRMovement.Controls.Add(Me._optRMovement_1)
		Me.frmRMovement.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.frmRMovement.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frmRMovement.Location = New System.Drawing.Point(216, 95)
		Me.frmRMovement.Name = "frmRMovement"
		Me.frmRMovement.Padding = New System.Windows.Forms.Padding(0)
		Me.frmRMovement.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.frmRMovement.Size = New System.Drawing.Size(161, 55)
		Me.frmRMovement.TabIndex = 200
		Me.frmRMovement.TabStop = False
		Me.frmRMovement.Text = "Movement"
		Me.frmRMovement.Visible = False
		'
		'_optRMovement_0
		'
		Me._optRMovement_0.AutoSize = True
		Me._optRMovement_0.BackColor = System.Drawing.Color.Transparent
		Me._optRMovement_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._optRMovement_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optRMovement_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optRMovement.SetIndex(Me._optRMovement_0, CType(0, Short))
		Me._optRMovement_0.Location = New System.Drawing.Point(16, 16)
		Me._optRMovement_0.Name = "_optRMovement_0"
		Me._optRMovement_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optRMovement_0.Size = New System.Drawing.Size(81, 20)
		Me._optRMovement_0.TabIndex = 202
		Me._optRMovement_0.TabStop = True
		Me._optRMovement_0.Tag = "FW"
		Me._optRMovement_0.Text = "Forward"
		Me._optRMovement_0.UseVisualStyleBackColor = False
		'
		'_optRMovement_1
		'
		Me._optRMovement_1.AutoSize = True
		Me._optRMovement_1.BackColor = System.Drawing.Color.Transparent
		Me._optRMovement_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._optRMovement_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optRMovement_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optRMovement.SetIndex(Me._optRMovement_1, CType(1, Short))
		Me._optRMovement_1.Location = New System.Drawing.Point(16, 32)
		Me._optRMovement_1.Name = "_optRMovement_1"
		Me._optRMovement_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optRMovement_1.Size = New System.Drawing.Size(82, 20)
		Me._optRMovement_1.TabIndex = 201
		Me._optRMovement_1.TabStop = True
		Me._optRMovement_1.Tag = "RV"
		Me._optRMovement_1.Text = "Reverse"
		Me._optRMovement_1.UseVisualStyleBackColor = False
		'
		'frmRCIS
		'
		Me.frmRCIS.BackColor = System.Drawing.Color.Transparent
		Me.frmRCIS.Controls.Add(Me._optRCIS_3)
		Me.frmRCIS.Controls.Add(Me._optRCIS_2)
		Me.frmRCIS.Controls.Add(Me._optRCIS_1)
		Me.frmRCIS.Controls.Add(Me._optRCIS_0)
		Me.frmRCIS.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.frmRCIS.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frmRCIS.Location = New System.Drawing.Point(216, 4)
		Me.frmRCIS.Name = "frmRCIS"
		Me.frmRCIS.Padding = New System.Windows.Forms.Padding(0)
		Me.frmRCIS.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.frmRCIS.Size = New System.Drawing.Size(161, 87)
		Me.frmRCIS.TabIndex = 65
		Me.frmRCIS.TabStop = False
		Me.frmRCIS.Text = "CIS light"
		'
		'_optRCIS_3
		'
		Me._optRCIS_3.AutoSize = True
		Me._optRCIS_3.BackColor = System.Drawing.Color.Transparent
		Me._optRCIS_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._optRCIS_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optRCIS_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optRCIS.SetIndex(Me._optRCIS_3, CType(3, Short))
		Me._optRCIS_3.Location = New System.Drawing.Point(16, 64)
		Me._optRCIS_3.Name = "_optRCIS_3"
		Me._optRCIS_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optRCIS_3.Size = New System.Drawing.Size(78, 20)
		Me._optRCIS_3.TabIndex = 69
		Me._optRCIS_3.TabStop = True
		Me._optRCIS_3.Tag = "IR"
		Me._optRCIS_3.Text = "Infrared"
		Me._optRCIS_3.UseVisualStyleBackColor = False
		'
		'_optRCIS_2
		'
		Me._optRCIS_2.AutoSize = True
		Me._optRCIS_2.BackColor = System.Drawing.Color.Transparent
		Me._optRCIS_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._optRCIS_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optRCIS_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optRCIS.SetIndex(Me._optRCIS_2, CType(2, Short))
		Me._optRCIS_2.Location = New System.Drawing.Point(16, 48)
		Me._optRCIS_2.Name = "_optRCIS_2"
		Me._optRCIS_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optRCIS_2.Size = New System.Drawing.Size(103, 20)
		Me._optRCIS_2.TabIndex = 68
		Me._optRCIS_2.TabStop = True
		Me._optRCIS_2.Tag = "RG"
		Me._optRCIS_2.Text = "Red+Green"
		Me._optRCIS_2.UseVisualStyleBackColor = False
		'
		'_optRCIS_1
		'
		Me._optRCIS_1.AutoSize = True
		Me._optRCIS_1.BackColor = System.Drawing.Color.Transparent
		Me._optRCIS_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._optRCIS_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optRCIS_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optRCIS.SetIndex(Me._optRCIS_1, CType(1, Short))
		Me._optRCIS_1.Location = New System.Drawing.Point(16, 32)
		Me._optRCIS_1.Name = "_optRCIS_1"
		Me._optRCIS_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optRCIS_1.Size = New System.Drawing.Size(69, 20)
		Me._optRCIS_1.TabIndex = 67
		Me._optRCIS_1.TabStop = True
		Me._optRCIS_1.Tag = "G"
		Me._optRCIS_1.Text = "Green"
		Me._optRCIS_1.UseVisualStyleBackColor = False
		'
		'_optRCIS_0
		'
		Me._optRCIS_0.AutoSize = True
		Me._optRCIS_0.BackColor = System.Drawing.Color.Transparent
		Me._optRCIS_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._optRCIS_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optRCIS_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optRCIS.SetIndex(Me._optRCIS_0, CType(0, Short))
		Me._optRCIS_0.Location = New System.Drawing.Point(16, 16)
		Me._optRCIS_0.Name = "_optRCIS_0"
		Me._optRCIS_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optRCIS_0.Size = New System.Drawing.Size(55, 20)
		Me._optRCIS_0.TabIndex = 66
		Me._optRCIS_0.TabStop = True
		Me._optRCIS_0.Tag = "R"
		Me._optRCIS_0.Text = "Red"
		Me._optRCIS_0.UseVisualStyleBackColor = False
		'
		'frmRColor
		'
		Me.frmRColor.BackColor = System.Drawing.Color.Transparent
		Me.frmRColor.Controls.Add(Me._optRColor_3)
		Me.frmRColor.Controls.Add(Me._optRColor_2)
		Me.frmRColor.Controls.Add(Me._optRColor_1)
		Me.frmRColor.Controls.Add(Me._optRColor_0)
		Me.frmRColor.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.frmRColor.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frmRColor.Location = New System.Drawing.Point(24, 4)
		Me.frmRColor.Name = "frmRColor"
		Me.frmRColor.Padding = New System.Windows.Forms.Padding(0)
		Me.frmRColor.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.frmRColor.Size = New System.Drawing.Size(161, 87)
		Me.frmRColor.TabIndex = 70
		Me.frmRColor.TabStop = False
		Me.frmRColor.Text = "Color"
		'
		'_optRColor_3
		'
		Me._optRColor_3.AutoSize = True
		Me._optRColor_3.BackColor = System.Drawing.Color.Transparent
		Me._optRColor_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._optRColor_3.Enabled = False
		Me._optRColor_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optRColor_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optRColor.SetIndex(Me._optRColor_3, CType(3, Short))
		Me._optRColor_3.Location = New System.Drawing.Point(16, 64)
		Me._optRColor_3.Name = "_optRColor_3"
		Me._optRColor_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optRColor_3.Size = New System.Drawing.Size(135, 20)
		Me._optRColor_3.TabIndex = 74
		Me._optRColor_3.TabStop = True
		Me._optRColor_3.Tag = "C24"
		Me._optRColor_3.Text = "True Color 24 bit"
		Me._optRColor_3.UseVisualStyleBackColor = False
		InitializeComponentPart2()
		InitializeComponentPart3()
		InitializeComponentPart4()
	End Sub
#End Region 
End Class
