Partial Class frmStart
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart3()
        '
        'udLineH
        '
        Me.udLineH.Location = New System.Drawing.Point(27, 23)
        Me.udLineH.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.udLineH.Name = "udLineH"
        Me.udLineH.Size = New System.Drawing.Size(73, 23)
        Me.udLineH.TabIndex = 134
        Me.udLineH.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'frmTop
        '
        Me.frmTop.BackColor = System.Drawing.Color.Transparent
        Me.frmTop.Controls.Add(Me.udTop)
        Me.frmTop.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frmTop.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmTop.Location = New System.Drawing.Point(8, 48)
        Me.frmTop.Name = "frmTop"
        Me.frmTop.Padding = New System.Windows.Forms.Padding(0)
        Me.frmTop.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frmTop.Size = New System.Drawing.Size(97, 49)
        Me.frmTop.TabIndex = 128
        Me.frmTop.TabStop = False
        Me.frmTop.Text = "Top (mm)"
        '
        'udTop
        '
        Me.udTop.Location = New System.Drawing.Point(11, 23)
        Me.udTop.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.udTop.Name = "udTop"
        Me.udTop.Size = New System.Drawing.Size(73, 23)
        Me.udTop.TabIndex = 131
        '
        '_picLayer_1
        '
        Me._picLayer_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._picLayer_1.Controls.Add(Me.picPR2Stretched)
        Me._picLayer_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._picLayer_1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._picLayer_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picLayer.SetIndex(Me._picLayer_1, CType(1, Short))
        Me._picLayer_1.Location = New System.Drawing.Point(-48, 304)
        Me._picLayer_1.Name = "_picLayer_1"
        Me._picLayer_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._picLayer_1.Size = New System.Drawing.Size(393, 417)
        Me._picLayer_1.TabIndex = 2
        Me._picLayer_1.Tag = "START"
        Me._picLayer_1.Visible = False
        '
        'picPR2Stretched
        '
        Me.picPR2Stretched.BackColor = System.Drawing.SystemColors.Window
        Me.picPR2Stretched.Cursor = System.Windows.Forms.Cursors.Default
        Me.picPR2Stretched.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picPR2Stretched.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picPR2Stretched.Location = New System.Drawing.Point(96, 80)
        Me.picPR2Stretched.Name = "picPR2Stretched"
        Me.picPR2Stretched.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picPR2Stretched.Size = New System.Drawing.Size(225, 185)
        Me.picPR2Stretched.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picPR2Stretched.TabIndex = 3
        Me.picPR2Stretched.TabStop = False
        '
        '_picSettings_0
        '
        Me._picSettings_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me._picSettings_0.Controls.Add(Me.frmPNS)
        Me._picSettings_0.Controls.Add(Me.cmdApply1)
        Me._picSettings_0.Controls.Add(Me.cmdCancel1)
        Me._picSettings_0.Controls.Add(Me.cmdOK1)
        Me._picSettings_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._picSettings_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._picSettings_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picSettings.SetIndex(Me._picSettings_0, CType(0, Short))
        Me._picSettings_0.Location = New System.Drawing.Point(576, 360)
        Me._picSettings_0.Name = "_picSettings_0"
        Me._picSettings_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._picSettings_0.Size = New System.Drawing.Size(241, 177)
        Me._picSettings_0.TabIndex = 185
        Me._picSettings_0.TabStop = True
        Me._picSettings_0.Tag = "START"
        '
        'frmPNS
        '
        Me.frmPNS.BackColor = System.Drawing.Color.Transparent
        Me.frmPNS.Controls.Add(Me._optPNS_0)
        Me.frmPNS.Controls.Add(Me._optPNS_1)
        Me.frmPNS.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frmPNS.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmPNS.Location = New System.Drawing.Point(24, 16)
        Me.frmPNS.Name = "frmPNS"
        Me.frmPNS.Padding = New System.Windows.Forms.Padding(0)
        Me.frmPNS.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frmPNS.Size = New System.Drawing.Size(185, 105)
        Me.frmPNS.TabIndex = 189
        Me.frmPNS.TabStop = False
        Me.frmPNS.Text = "PNS selection"
        '
        '_optPNS_0
        '
        Me._optPNS_0.AutoSize = True
        Me._optPNS_0.BackColor = System.Drawing.Color.Transparent
        Me._optPNS_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._optPNS_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optPNS_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optPNS.SetIndex(Me._optPNS_0, CType(0, Short))
        Me._optPNS_0.Location = New System.Drawing.Point(56, 32)
        Me._optPNS_0.Name = "_optPNS_0"
        Me._optPNS_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optPNS_0.Size = New System.Drawing.Size(87, 20)
        Me._optPNS_0.TabIndex = 191
        Me._optPNS_0.TabStop = True
        Me._optPNS_0.Tag = "STD"
        Me._optPNS_0.Text = "Standard"
        Me._optPNS_0.UseVisualStyleBackColor = False
        '
        '_optPNS_1
        '
        Me._optPNS_1.AutoSize = True
        Me._optPNS_1.BackColor = System.Drawing.Color.Transparent
        Me._optPNS_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optPNS_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optPNS_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optPNS.SetIndex(Me._optPNS_1, CType(1, Short))
        Me._optPNS_1.Location = New System.Drawing.Point(56, 64)
        Me._optPNS_1.Name = "_optPNS_1"
        Me._optPNS_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optPNS_1.Size = New System.Drawing.Size(87, 20)
        Me._optPNS_1.TabIndex = 190
        Me._optPNS_1.TabStop = True
        Me._optPNS_1.Tag = "BPU"
        Me._optPNS_1.Text = "PNS BPU"
        Me._optPNS_1.UseVisualStyleBackColor = False
        '
        'cmdApply1
        '
        Me.cmdApply1.BackColor = System.Drawing.SystemColors.Control
        Me.cmdApply1.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdApply1.Enabled = False
        Me.cmdApply1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdApply1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdApply1.Location = New System.Drawing.Point(168, 144)
        Me.cmdApply1.Name = "cmdApply1"
        Me.cmdApply1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdApply1.Size = New System.Drawing.Size(73, 25)
        Me.cmdApply1.TabIndex = 188
        Me.cmdApply1.Text = "Apply"
        Me.cmdApply1.UseVisualStyleBackColor = False
        '
        'cmdCancel1
        '
        Me.cmdCancel1.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel1.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel1.Location = New System.Drawing.Point(88, 144)
        Me.cmdCancel1.Name = "cmdCancel1"
        Me.cmdCancel1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel1.Size = New System.Drawing.Size(73, 25)
        Me.cmdCancel1.TabIndex = 187
        Me.cmdCancel1.Text = "Cancel"
        Me.cmdCancel1.UseVisualStyleBackColor = False
        '
        'cmdOK1
        '
        Me.cmdOK1.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK1.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOK1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK1.Location = New System.Drawing.Point(8, 144)
        Me.cmdOK1.Name = "cmdOK1"
        Me.cmdOK1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK1.Size = New System.Drawing.Size(73, 25)
        Me.cmdOK1.TabIndex = 186
        Me.cmdOK1.Text = "OK"
        Me.cmdOK1.UseVisualStyleBackColor = False
        '
        'picFrameInfo
        '
        Me.picFrameInfo.BackColor = System.Drawing.SystemColors.Window
        Me.picFrameInfo.Controls.Add(Me.picLogo)
        Me.picFrameInfo.Controls.Add(Me.lblHelp)
        Me.picFrameInfo.Controls.Add(Me.lblSettings)
        Me.picFrameInfo.Controls.Add(Me._lblInfo_1)
        Me.picFrameInfo.Controls.Add(Me._lblInfo_0)
        Me.picFrameInfo.Cursor = System.Windows.Forms.Cursors.Default
        Me.picFrameInfo.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picFrameInfo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picFrameInfo.Location = New System.Drawing.Point(40, 18)
        Me.picFrameInfo.Name = "picFrameInfo"
        Me.picFrameInfo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picFrameInfo.Size = New System.Drawing.Size(113, 558)
        Me.picFrameInfo.TabIndex = 174
        Me.picFrameInfo.TabStop = True
        '
        'picLogo
        '
        Me.picLogo.BackColor = System.Drawing.SystemColors.Control
        Me.picLogo.Cursor = System.Windows.Forms.Cursors.Default
        Me.picLogo.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picLogo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picLogo.Location = New System.Drawing.Point(8, 8)
        Me.picLogo.Name = "picLogo"
        Me.picLogo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picLogo.Size = New System.Drawing.Size(84, 84)
        Me.picLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picLogo.TabIndex = 175
        Me.picLogo.TabStop = False
        Me.picLogo.Tag = "SCAN_TO_FILE"
        '
        'lblHelp
        '
        Me.lblHelp.BackColor = System.Drawing.SystemColors.Control
        Me.lblHelp.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblHelp.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHelp.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblHelp.Location = New System.Drawing.Point(-24, 280)
        Me.lblHelp.Name = "lblHelp"
        Me.lblHelp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblHelp.Size = New System.Drawing.Size(129, 89)
        Me.lblHelp.TabIndex = 179
        '
        'lblSettings
        '
        Me.lblSettings.AutoSize = True
        Me.lblSettings.BackColor = System.Drawing.Color.Transparent
        Me.lblSettings.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSettings.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSettings.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblSettings.Location = New System.Drawing.Point(32, 400)
        Me.lblSettings.Name = "lblSettings"
        Me.lblSettings.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSettings.Size = New System.Drawing.Size(57, 16)
        Me.lblSettings.TabIndex = 178
        Me.lblSettings.Text = "settings"
        '
        '_lblInfo_1
        '
        Me._lblInfo_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._lblInfo_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblInfo_1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblInfo_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblInfo.SetIndex(Me._lblInfo_1, CType(1, Short))
        Me._lblInfo_1.Location = New System.Drawing.Point(8, 120)
        Me._lblInfo_1.Name = "_lblInfo_1"
        Me._lblInfo_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblInfo_1.Size = New System.Drawing.Size(73, 73)
        Me._lblInfo_1.TabIndex = 177
        Me._lblInfo_1.Tag = "IMG_ACQ,OPT_REC,MICR_REC"
        Me._lblInfo_1.Visible = False
        '
        '_lblInfo_0
        '
        Me._lblInfo_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._lblInfo_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblInfo_0.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblInfo_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblInfo.SetIndex(Me._lblInfo_0, CType(0, Short))
        Me._lblInfo_0.Location = New System.Drawing.Point(32, 168)
        Me._lblInfo_0.Name = "_lblInfo_0"
        Me._lblInfo_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblInfo_0.Size = New System.Drawing.Size(73, 73)
        Me._lblInfo_0.TabIndex = 176
        Me._lblInfo_0.Tag = "START"
        Me._lblInfo_0.Visible = False
        '
        'tmrDevDetection
        '
        Me.tmrDevDetection.Interval = 1500
        '
        '_picLayer_2
        '
        Me._picLayer_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._picLayer_2.Controls.Add(Me.lstvForms_)
        Me._picLayer_2.Controls.Add(Me.cmbForms)
        Me._picLayer_2.Controls.Add(Me.pnlThumbsCont)
        Me._picLayer_2.Controls.Add(Me.tsImgAcq)
        Me._picLayer_2.Controls.Add(Me.cmdScanProcess)
        Me._picLayer_2.Controls.Add(Me.cmdProcessMICR_REC)
        Me._picLayer_2.Controls.Add(Me.frmProcMode)
        Me._picLayer_2.Controls.Add(Me.cmdLoad)
        Me._picLayer_2.Controls.Add(Me.cmdProcess)
        Me._picLayer_2.Controls.Add(Me.cmdPreview)
        Me._picLayer_2.Controls.Add(Me.Txt_Height)
        Me._picLayer_2.Controls.Add(Me.Txt_Width)
        Me._picLayer_2.Controls.Add(Me.Txt_Top)
        Me._picLayer_2.Controls.Add(Me.Txt_Left)
        Me._picLayer_2.Controls.Add(Me.cmdScan)
        Me._picLayer_2.Controls.Add(Me.cmdEject)
        Me._picLayer_2.Controls.Add(Me.cmdSave)
        Me._picLayer_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._picLayer_2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._picLayer_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picLayer.SetIndex(Me._picLayer_2, CType(2, Short))
        Me._picLayer_2.Location = New System.Drawing.Point(40, 128)
        Me._picLayer_2.Name = "_picLayer_2"
        Me._picLayer_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._picLayer_2.Size = New System.Drawing.Size(673, 433)
        Me._picLayer_2.TabIndex = 4
        Me._picLayer_2.Tag = "IMG_ACQ,OPT_REC,MICR_REC"
        Me._picLayer_2.Visible = False
        '
        'lstvForms_
        '
        Me.lstvForms_.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.clhForms, Me.Description})
        Me.lstvForms_.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstvForms_.FullRowSelect = True
        Me.lstvForms_.GridLines = True
        Me.lstvForms_.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lstvForms_.Location = New System.Drawing.Point(23, 170)
        Me.lstvForms_.MultiSelect = False
        Me.lstvForms_.Name = "lstvForms_"
        Me.lstvForms_.Size = New System.Drawing.Size(127, 78)
        Me.lstvForms_.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lstvForms_.TabIndex = 228
        Me.lstvForms_.UseCompatibleStateImageBehavior = False
        Me.lstvForms_.View = System.Windows.Forms.View.Details
        Me.lstvForms_.Visible = False
        '
        'clhForms
        '
        Me.clhForms.Text = "Forms"
        Me.clhForms.Width = 45
        '
        'Description
        '
        Me.Description.Text = "Description"
        Me.Description.Width = 69
        '
        'cmbForms
        '
        Me.cmbForms.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbForms.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbForms.FormattingEnabled = True
        Me.cmbForms.Location = New System.Drawing.Point(264, 256)
        Me.cmbForms.Name = "cmbForms"
        Me.cmbForms.Size = New System.Drawing.Size(201, 24)
        Me.cmbForms.TabIndex = 227
        Me.cmbForms.Visible = False
        '
        'pnlThumbsCont
        '
        Me.pnlThumbsCont.BackColor = System.Drawing.SystemColors.Control
        Me.pnlThumbsCont.Controls.Add(Me.pnlThumbs)
        Me.pnlThumbsCont.Location = New System.Drawing.Point(475, 30)
        Me.pnlThumbsCont.Name = "pnlThumbsCont"
        Me.pnlThumbsCont.Size = New System.Drawing.Size(176, 186)
        Me.pnlThumbsCont.TabIndex = 226
        '
        'pnlThumbs
        '
        Me.pnlThumbs.AutoScroll = True
        Me.pnlThumbs.BackColor = System.Drawing.Color.Gold
        Me.pnlThumbs.Location = New System.Drawing.Point(4, 4)
        Me.pnlThumbs.Name = "pnlThumbs"
        Me.pnlThumbs.Size = New System.Drawing.Size(168, 80)
        Me.pnlThumbs.TabIndex = 191
        '
        'tsImgAcq
        '
        Me.tsImgAcq.Appearance = System.Windows.Forms.TabAppearance.Buttons
        Me.tsImgAcq.Controls.Add(Me.tbFront)
        Me.tsImgAcq.Controls.Add(Me.tbRear)
        Me.tsImgAcq.ItemSize = New System.Drawing.Size(126, 24)
        Me.tsImgAcq.Location = New System.Drawing.Point(184, 14)
        Me.tsImgAcq.Name = "tsImgAcq"
        Me.tsImgAcq.SelectedIndex = 0
        Me.tsImgAcq.Size = New System.Drawing.Size(260, 215)
        Me.tsImgAcq.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.tsImgAcq.TabIndex = 225
        '
        'tbFront
        '
        Me.tbFront.AutoScroll = True
        Me.tbFront.Controls.Add(Me._picAcqImg_0)
        Me.tbFront.Location = New System.Drawing.Point(4, 28)
        Me.tbFront.Name = "tbFront"
        Me.tbFront.Padding = New System.Windows.Forms.Padding(3)
        Me.tbFront.Size = New System.Drawing.Size(252, 183)
        Me.tbFront.TabIndex = 0
        Me.tbFront.Tag = "F"
        Me.tbFront.Text = "Front"
        Me.tbFront.UseVisualStyleBackColor = True
        '
        '_picAcqImg_0
        '
        Me._picAcqImg_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._picAcqImg_0.ContextMenuStrip = Me.mnuZoom
        Me._picAcqImg_0.Cursor = System.Windows.Forms.Cursors.Cross
        Me.picAcqImg.SetIndex(Me._picAcqImg_0, CType(0, Short))
        Me._picAcqImg_0.Location = New System.Drawing.Point(22, 12)
        Me._picAcqImg_0.Name = "_picAcqImg_0"
        Me._picAcqImg_0.Size = New System.Drawing.Size(130, 136)
        Me._picAcqImg_0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me._picAcqImg_0.TabIndex = 154
        Me._picAcqImg_0.TabStop = False
        Me._picAcqImg_0.Visible = False
        '
        'mnuZoom
        '
        Me.mnuZoom.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSelect, Me.mnuZoomIn, Me.mnuZoomOut})
        Me.mnuZoom.Name = "ContextMenuStrip1"
        Me.mnuZoom.Size = New System.Drawing.Size(151, 76)
        '
        'mnuSelect
        '
        Me.mnuSelect.Name = "mnuSelect"
        Me.mnuSelect.Size = New System.Drawing.Size(150, 24)
        Me.mnuSelect.Text = "Select"
        '
        'mnuZoomIn
        '
        Me.mnuZoomIn.Name = "mnuZoomIn"
        Me.mnuZoomIn.Size = New System.Drawing.Size(150, 24)
        Me.mnuZoomIn.Text = "Zoom in"
        '
        'mnuZoomOut
        '
        Me.mnuZoomOut.Name = "mnuZoomOut"
        Me.mnuZoomOut.Size = New System.Drawing.Size(150, 24)
        Me.mnuZoomOut.Text = "Zoom out"
        '
        'tbRear
        '
        Me.tbRear.AutoScroll = True
        Me.tbRear.Controls.Add(Me._picAcqImg_1)
        Me.tbRear.Location = New System.Drawing.Point(4, 28)
        Me.tbRear.Name = "tbRear"
        Me.tbRear.Padding = New System.Windows.Forms.Padding(3)
        Me.tbRear.Size = New System.Drawing.Size(252, 183)
        Me.tbRear.TabIndex = 1
        Me.tbRear.Tag = "R"
        Me.tbRear.Text = "Rear"
        Me.tbRear.UseVisualStyleBackColor = True
        '
        '_picAcqImg_1
        '
        Me._picAcqImg_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._picAcqImg_1.ContextMenuStrip = Me.mnuZoom
        Me._picAcqImg_1.Cursor = System.Windows.Forms.Cursors.Cross
        Me.picAcqImg.SetIndex(Me._picAcqImg_1, CType(1, Short))
        Me._picAcqImg_1.Location = New System.Drawing.Point(56, 23)
        Me._picAcqImg_1.Name = "_picAcqImg_1"
        Me._picAcqImg_1.Size = New System.Drawing.Size(130, 136)
        Me._picAcqImg_1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me._picAcqImg_1.TabIndex = 156
        Me._picAcqImg_1.TabStop = False
        Me._picAcqImg_1.Visible = False
        '
        'cmdScanProcess
        '
        Me.cmdScanProcess.BackColor = System.Drawing.SystemColors.Control
        Me.cmdScanProcess.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdScanProcess.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdScanProcess.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdScanProcess.Location = New System.Drawing.Point(488, 296)
        Me.cmdScanProcess.Name = "cmdScanProcess"
        Me.cmdScanProcess.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdScanProcess.Size = New System.Drawing.Size(150, 25)
        Me.cmdScanProcess.TabIndex = 223
        Me.cmdScanProcess.Text = "Scan && Process"
        Me.cmdScanProcess.UseVisualStyleBackColor = False
        '
        'cmdProcessMICR_REC
        '
        Me.cmdProcessMICR_REC.BackColor = System.Drawing.SystemColors.Control
        Me.cmdProcessMICR_REC.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdProcessMICR_REC.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdProcessMICR_REC.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdProcessMICR_REC.Location = New System.Drawing.Point(520, 376)
        Me.cmdProcessMICR_REC.Name = "cmdProcessMICR_REC"
        Me.cmdProcessMICR_REC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdProcessMICR_REC.Size = New System.Drawing.Size(72, 25)
        Me.cmdProcessMICR_REC.TabIndex = 204
        Me.cmdProcessMICR_REC.Text = "Process"
        Me.cmdProcessMICR_REC.UseVisualStyleBackColor = False
        '
        'frmProcMode
        '
        Me.frmProcMode.BackColor = System.Drawing.Color.Transparent
        Me.frmProcMode.Controls.Add(Me._optProcMode_3)
        Me.frmProcMode.Controls.Add(Me._optProcMode_1)
        Me.frmProcMode.Controls.Add(Me._optProcMode_2)
        Me.frmProcMode.Controls.Add(Me._optProcMode_0)
        Me.frmProcMode.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frmProcMode.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmProcMode.Location = New System.Drawing.Point(256, 328)
        Me.frmProcMode.Name = "frmProcMode"
        Me.frmProcMode.Padding = New System.Windows.Forms.Padding(0)
        Me.frmProcMode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frmProcMode.Size = New System.Drawing.Size(395, 27)
        Me.frmProcMode.TabIndex = 95
        Me.frmProcMode.TabStop = False
        '
        '_optProcMode_3
        '
        Me._optProcMode_3.AutoSize = True
        Me._optProcMode_3.BackColor = System.Drawing.Color.Transparent
        Me._optProcMode_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._optProcMode_3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optProcMode_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optProcMode.SetIndex(Me._optProcMode_3, CType(3, Short))
        Me._optProcMode_3.Location = New System.Drawing.Point(163, 8)
        Me._optProcMode_3.Name = "_optProcMode_3"
        Me._optProcMode_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optProcMode_3.Size = New System.Drawing.Size(115, 20)
        Me._optProcMode_3.TabIndex = 99
        Me._optProcMode_3.TabStop = True
        Me._optProcMode_3.Tag = "RA"
        Me._optProcMode_3.Text = "Read/Acquire"
        Me._optProcMode_3.UseVisualStyleBackColor = False
        '
        '_optProcMode_1
        '
        Me._optProcMode_1.AutoSize = True
        Me._optProcMode_1.BackColor = System.Drawing.Color.Transparent
        Me._optProcMode_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optProcMode_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optProcMode_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optProcMode.SetIndex(Me._optProcMode_1, CType(1, Short))
        Me._optProcMode_1.Location = New System.Drawing.Point(64, 8)
        Me._optProcMode_1.Name = "_optProcMode_1"
        Me._optProcMode_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optProcMode_1.Size = New System.Drawing.Size(117, 20)
        Me._optProcMode_1.TabIndex = 98
        Me._optProcMode_1.TabStop = True
        Me._optProcMode_1.Tag = "RV"
        Me._optProcMode_1.Text = "Read/Validate"
        Me._optProcMode_1.UseVisualStyleBackColor = False
        '
        '_optProcMode_2
        '
        Me._optProcMode_2.AutoSize = True
        Me._optProcMode_2.BackColor = System.Drawing.Color.Transparent
        Me._optProcMode_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._optProcMode_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optProcMode_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optProcMode.SetIndex(Me._optProcMode_2, CType(2, Short))
        Me._optProcMode_2.Location = New System.Drawing.Point(262, 8)
        Me._optProcMode_2.Name = "_optProcMode_2"
        Me._optProcMode_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optProcMode_2.Size = New System.Drawing.Size(169, 20)
        Me._optProcMode_2.TabIndex = 97
        Me._optProcMode_2.TabStop = True
        Me._optProcMode_2.Tag = "RVA"
        Me._optProcMode_2.Text = "Read/Validate/Acquire"
        Me._optProcMode_2.UseVisualStyleBackColor = False
        '
        '_optProcMode_0
        '
        Me._optProcMode_0.AutoSize = True
        Me._optProcMode_0.BackColor = System.Drawing.Color.Transparent
        Me._optProcMode_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._optProcMode_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optProcMode_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optProcMode.SetIndex(Me._optProcMode_0, CType(0, Short))
        Me._optProcMode_0.Location = New System.Drawing.Point(8, 8)
        Me._optProcMode_0.Name = "_optProcMode_0"
        Me._optProcMode_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optProcMode_0.Size = New System.Drawing.Size(63, 20)
        Me._optProcMode_0.TabIndex = 96
        Me._optProcMode_0.TabStop = True
        Me._optProcMode_0.Tag = "R"
        Me._optProcMode_0.Text = "Read"
        Me._optProcMode_0.UseVisualStyleBackColor = False
        '
        'cmdLoad
        '
        Me.cmdLoad.BackColor = System.Drawing.SystemColors.Control
        Me.cmdLoad.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdLoad.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdLoad.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdLoad.Location = New System.Drawing.Point(224, 304)
        Me.cmdLoad.Name = "cmdLoad"
        Me.cmdLoad.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdLoad.Size = New System.Drawing.Size(72, 25)
        Me.cmdLoad.TabIndex = 86
        Me.cmdLoad.Text = "Load"
        Me.cmdLoad.UseVisualStyleBackColor = False
        '
        'cmdProcess
        '
        Me.cmdProcess.BackColor = System.Drawing.SystemColors.Control
        Me.cmdProcess.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdProcess.Enabled = False
        Me.cmdProcess.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdProcess.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdProcess.Location = New System.Drawing.Point(128, 352)
        Me.cmdProcess.Name = "cmdProcess"
        Me.cmdProcess.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdProcess.Size = New System.Drawing.Size(72, 25)
        Me.cmdProcess.TabIndex = 81
        Me.cmdProcess.Text = "Process"
        Me.cmdProcess.UseVisualStyleBackColor = False
        '
        'cmdPreview
        '
        Me.cmdPreview.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPreview.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPreview.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPreview.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPreview.Location = New System.Drawing.Point(128, 384)
        Me.cmdPreview.Name = "cmdPreview"
        Me.cmdPreview.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPreview.Size = New System.Drawing.Size(72, 25)
        Me.cmdPreview.TabIndex = 80
        Me.cmdPreview.Text = "Preview"
        Me.cmdPreview.UseVisualStyleBackColor = False
        '
        'Txt_Height
        '
        Me.Txt_Height.AcceptsReturn = True
        Me.Txt_Height.BackColor = System.Drawing.SystemColors.Window
        Me.Txt_Height.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Txt_Height.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txt_Height.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Txt_Height.Location = New System.Drawing.Point(24, 32)
        Me.Txt_Height.MaxLength = 4
        Me.Txt_Height.Name = "Txt_Height"
        Me.Txt_Height.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Txt_Height.Size = New System.Drawing.Size(13, 23)
        Me.Txt_Height.TabIndex = 33
        Me.Txt_Height.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Txt_Height.Visible = False
        '
        'Txt_Width
        '
        Me.Txt_Width.AcceptsReturn = True
        Me.Txt_Width.BackColor = System.Drawing.SystemColors.Window
        Me.Txt_Width.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Txt_Width.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txt_Width.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Txt_Width.Location = New System.Drawing.Point(0, 32)
        Me.Txt_Width.MaxLength = 4
        Me.Txt_Width.Name = "Txt_Width"
        Me.Txt_Width.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Txt_Width.Size = New System.Drawing.Size(13, 23)
        Me.Txt_Width.TabIndex = 32
        Me.Txt_Width.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Txt_Width.Visible = False
        '
        'Txt_Top
        '
        Me.Txt_Top.AcceptsReturn = True
        Me.Txt_Top.BackColor = System.Drawing.SystemColors.Window
        Me.Txt_Top.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Txt_Top.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txt_Top.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Txt_Top.Location = New System.Drawing.Point(24, 0)
        Me.Txt_Top.MaxLength = 4
        Me.Txt_Top.Name = "Txt_Top"
        Me.Txt_Top.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Txt_Top.Size = New System.Drawing.Size(13, 23)
        Me.Txt_Top.TabIndex = 31
        Me.Txt_Top.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Txt_Top.Visible = False
        '
        'Txt_Left
        '
        Me.Txt_Left.AcceptsReturn = True
        Me.Txt_Left.BackColor = System.Drawing.SystemColors.Window
        Me.Txt_Left.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Txt_Left.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txt_Left.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Txt_Left.Location = New System.Drawing.Point(0, 0)
        Me.Txt_Left.MaxLength = 4
        Me.Txt_Left.Name = "Txt_Left"
        Me.Txt_Left.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Txt_Left.Size = New System.Drawing.Size(13, 23)
        Me.Txt_Left.TabIndex = 30
        Me.Txt_Left.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Txt_Left.Visible = False
        '
        'cmdScan
        '
        Me.cmdScan.BackColor = System.Drawing.SystemColors.Control
        Me.cmdScan.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdScan.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdScan.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdScan.Location = New System.Drawing.Point(192, 336)
        Me.cmdScan.Name = "cmdScan"
        Me.cmdScan.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdScan.Size = New System.Drawing.Size(72, 25)
        Me.cmdScan.TabIndex = 8
        Me.cmdScan.Text = "Scan"
        Me.cmdScan.UseVisualStyleBackColor = False
        '
        'cmdEject
        '
        Me.cmdEject.BackColor = System.Drawing.SystemColors.Control
        Me.cmdEject.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdEject.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdEject.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdEject.Location = New System.Drawing.Point(152, 304)
        Me.cmdEject.Name = "cmdEject"
        Me.cmdEject.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdEject.Size = New System.Drawing.Size(72, 25)
        Me.cmdEject.TabIndex = 7
        Me.cmdEject.Text = "Eject"
        Me.cmdEject.UseVisualStyleBackColor = False
        '
        'cmdSave
        '
        Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSave.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSave.Enabled = False
        Me.cmdSave.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSave.Location = New System.Drawing.Point(160, 280)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSave.Size = New System.Drawing.Size(72, 25)
        Me.cmdSave.TabIndex = 6
        Me.cmdSave.Text = "Save"
        Me.cmdSave.UseVisualStyleBackColor = False
        '
        '_picLayer_0
        '
        Me._picLayer_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._picLayer_0.Controls.Add(Me.tsDocPrint)
        Me._picLayer_0.Controls.Add(Me.cmdPrintScan)
        Me._picLayer_0.Controls.Add(Me.cmdPrint)
        Me._picLayer_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._picLayer_0.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._picLayer_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picLayer.SetIndex(Me._picLayer_0, CType(0, Short))
        Me._picLayer_0.Location = New System.Drawing.Point(250, -2)
        Me._picLayer_0.Name = "_picLayer_0"
        Me._picLayer_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._picLayer_0.Size = New System.Drawing.Size(594, 471)
        Me._picLayer_0.TabIndex = 99
        Me._picLayer_0.Tag = "DOC_PRINT"
        Me._picLayer_0.Visible = False
        '
        'tsDocPrint
        '
        Me.tsDocPrint.Appearance = System.Windows.Forms.TabAppearance.Buttons
        Me.tsDocPrint.Controls.Add(Me.tbECMA)
        Me.tsDocPrint.Controls.Add(Me.tbCARD)
        Me.tsDocPrint.Controls.Add(Me.tbCREDIT)
        Me.tsDocPrint.Controls.Add(Me.tbSTATEMENT)
        Me.tsDocPrint.Controls.Add(Me.tbBARCODE)
        Me.tsDocPrint.Controls.Add(Me.tbCHRONOPOST)
        Me.tsDocPrint.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsDocPrint.Location = New System.Drawing.Point(16, 27)
        Me.tsDocPrint.Name = "tsDocPrint"
        Me.tsDocPrint.SelectedIndex = 0
        Me.tsDocPrint.Size = New System.Drawing.Size(432, 454)
        Me.tsDocPrint.TabIndex = 222
        '
        'tbECMA
        '
        Me.tbECMA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.tbECMA.Location = New System.Drawing.Point(4, 29)
        Me.tbECMA.Name = "tbECMA"
        Me.tbECMA.Padding = New System.Windows.Forms.Padding(3)
        Me.tbECMA.Size = New System.Drawing.Size(424, 421)
        Me.tbECMA.TabIndex = 0
        Me.tbECMA.Tag = "ECMA"
        Me.tbECMA.Text = "ECMA"
        Me.tbECMA.UseVisualStyleBackColor = True
        '
        'tbCARD
        '
        Me.tbCARD.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.tbCARD.Controls.Add(Me.frmCard)
        Me.tbCARD.Location = New System.Drawing.Point(4, 29)
        Me.tbCARD.Name = "tbCARD"
        Me.tbCARD.Padding = New System.Windows.Forms.Padding(3)
        Me.tbCARD.Size = New System.Drawing.Size(424, 421)
        Me.tbCARD.TabIndex = 1
        Me.tbCARD.Tag = "CARD"
        Me.tbCARD.Text = "Card"
        Me.tbCARD.UseVisualStyleBackColor = True
        '
        'frmCard
        '
        Me.frmCard.BackColor = System.Drawing.Color.Transparent
        Me.frmCard.Controls.Add(Me._Txt_Name_8)
        Me.frmCard.Controls.Add(Me._Txt_Name_7)
        Me.frmCard.Controls.Add(Me._Txt_Name_6)
        Me.frmCard.Controls.Add(Me._Txt_Name_5)
        Me.frmCard.Controls.Add(Me._Txt_Name_4)
        Me.frmCard.Controls.Add(Me._Txt_Name_3)
        Me.frmCard.Controls.Add(Me._Txt_Name_1)
        Me.frmCard.Controls.Add(Me._Txt_Name_2)
        Me.frmCard.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frmCard.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmCard.Location = New System.Drawing.Point(52, 27)
        Me.frmCard.Name = "frmCard"
        Me.frmCard.Padding = New System.Windows.Forms.Padding(0)
        Me.frmCard.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frmCard.Size = New System.Drawing.Size(225, 273)
        Me.frmCard.TabIndex = 112
        Me.frmCard.TabStop = False
        '
        '_Txt_Name_8
        '
        Me._Txt_Name_8.AcceptsReturn = True
        Me._Txt_Name_8.BackColor = System.Drawing.SystemColors.Window
        Me._Txt_Name_8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Txt_Name_8.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Txt_Name_8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Txt_Name.SetIndex(Me._Txt_Name_8, CType(8, Short))
        Me._Txt_Name_8.Location = New System.Drawing.Point(8, 240)
        Me._Txt_Name_8.MaxLength = 0
        Me._Txt_Name_8.Name = "_Txt_Name_8"
        Me._Txt_Name_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Txt_Name_8.Size = New System.Drawing.Size(209, 27)
        Me._Txt_Name_8.TabIndex = 120
        Me._Txt_Name_8.Text = "Fax (0000) 234567"
        '
        '_Txt_Name_7
        '
        Me._Txt_Name_7.AcceptsReturn = True
        Me._Txt_Name_7.BackColor = System.Drawing.SystemColors.Window
        Me._Txt_Name_7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Txt_Name_7.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Txt_Name_7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Txt_Name.SetIndex(Me._Txt_Name_7, CType(7, Short))
        Me._Txt_Name_7.Location = New System.Drawing.Point(8, 208)
        Me._Txt_Name_7.MaxLength = 0
        Me._Txt_Name_7.Name = "_Txt_Name_7"
        Me._Txt_Name_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Txt_Name_7.Size = New System.Drawing.Size(209, 27)
        Me._Txt_Name_7.TabIndex = 119
        Me._Txt_Name_7.Text = "Tel. (0000) 123456"
        '
        '_Txt_Name_6
        '
        Me._Txt_Name_6.AcceptsReturn = True
        Me._Txt_Name_6.BackColor = System.Drawing.SystemColors.Window
        Me._Txt_Name_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Txt_Name_6.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Txt_Name_6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Txt_Name.SetIndex(Me._Txt_Name_6, CType(6, Short))
        Me._Txt_Name_6.Location = New System.Drawing.Point(8, 176)
        Me._Txt_Name_6.MaxLength = 0
        Me._Txt_Name_6.Name = "_Txt_Name_6"
        Me._Txt_Name_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Txt_Name_6.Size = New System.Drawing.Size(209, 27)
        Me._Txt_Name_6.TabIndex = 118
        Me._Txt_Name_6.Text = "(Province) Country"
        '
        '_Txt_Name_5
        '
        Me._Txt_Name_5.AcceptsReturn = True
        Me._Txt_Name_5.BackColor = System.Drawing.SystemColors.Window
        Me._Txt_Name_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Txt_Name_5.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Txt_Name_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Txt_Name.SetIndex(Me._Txt_Name_5, CType(5, Short))
        Me._Txt_Name_5.Location = New System.Drawing.Point(8, 144)
        Me._Txt_Name_5.MaxLength = 0
        Me._Txt_Name_5.Name = "_Txt_Name_5"
        Me._Txt_Name_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Txt_Name_5.Size = New System.Drawing.Size(209, 27)
        Me._Txt_Name_5.TabIndex = 117
        Me._Txt_Name_5.Text = "00000 SAMPLETOWN"
        '
        '_Txt_Name_4
        '
        Me._Txt_Name_4.AcceptsReturn = True
        Me._Txt_Name_4.BackColor = System.Drawing.SystemColors.Window
        Me._Txt_Name_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Txt_Name_4.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Txt_Name_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Txt_Name.SetIndex(Me._Txt_Name_4, CType(4, Short))
        Me._Txt_Name_4.Location = New System.Drawing.Point(8, 112)
        Me._Txt_Name_4.MaxLength = 0
        Me._Txt_Name_4.Name = "_Txt_Name_4"
        Me._Txt_Name_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Txt_Name_4.Size = New System.Drawing.Size(209, 27)
        Me._Txt_Name_4.TabIndex = 116
        Me._Txt_Name_4.Text = "Sample Street, 1"
        '
        '_Txt_Name_3
        '
        Me._Txt_Name_3.AcceptsReturn = True
        Me._Txt_Name_3.BackColor = System.Drawing.SystemColors.Window
        Me._Txt_Name_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Txt_Name_3.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Txt_Name_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Txt_Name.SetIndex(Me._Txt_Name_3, CType(3, Short))
        Me._Txt_Name_3.Location = New System.Drawing.Point(8, 80)
        Me._Txt_Name_3.MaxLength = 0
        Me._Txt_Name_3.Name = "_Txt_Name_3"
        Me._Txt_Name_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Txt_Name_3.Size = New System.Drawing.Size(209, 27)
        Me._Txt_Name_3.TabIndex = 115
        Me._Txt_Name_3.Text = "Director"
        '
        '_Txt_Name_1
        '
        Me._Txt_Name_1.AcceptsReturn = True
        Me._Txt_Name_1.BackColor = System.Drawing.SystemColors.Window
        Me._Txt_Name_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Txt_Name_1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Txt_Name_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Txt_Name.SetIndex(Me._Txt_Name_1, CType(1, Short))
        Me._Txt_Name_1.Location = New System.Drawing.Point(8, 16)
        Me._Txt_Name_1.MaxLength = 0
        Me._Txt_Name_1.Name = "_Txt_Name_1"
        Me._Txt_Name_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Txt_Name_1.Size = New System.Drawing.Size(209, 27)
        Me._Txt_Name_1.TabIndex = 114
        Me._Txt_Name_1.Text = "MIDETIA"
        '
        '_Txt_Name_2
        '
        Me._Txt_Name_2.AcceptsReturn = True
        Me._Txt_Name_2.BackColor = System.Drawing.SystemColors.Window
        Me._Txt_Name_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Txt_Name_2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Txt_Name_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Txt_Name.SetIndex(Me._Txt_Name_2, CType(2, Short))
        Me._Txt_Name_2.Location = New System.Drawing.Point(8, 48)
        Me._Txt_Name_2.MaxLength = 0
        Me._Txt_Name_2.Name = "_Txt_Name_2"
        Me._Txt_Name_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Txt_Name_2.Size = New System.Drawing.Size(209, 27)
        Me._Txt_Name_2.TabIndex = 113
        Me._Txt_Name_2.Text = "John Sample"
        '
        'tbCREDIT
        '
        Me.tbCREDIT.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.tbCREDIT.Location = New System.Drawing.Point(4, 29)
        Me.tbCREDIT.Name = "tbCREDIT"
        Me.tbCREDIT.Size = New System.Drawing.Size(424, 421)
        Me.tbCREDIT.TabIndex = 2
        Me.tbCREDIT.Tag = "CREDIT"
        Me.tbCREDIT.Text = "Credit transfer"
        Me.tbCREDIT.UseVisualStyleBackColor = True
        '
        'tbSTATEMENT
        '
        Me.tbSTATEMENT.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.tbSTATEMENT.Location = New System.Drawing.Point(4, 29)
        Me.tbSTATEMENT.Name = "tbSTATEMENT"
        Me.tbSTATEMENT.Size = New System.Drawing.Size(424, 421)
        Me.tbSTATEMENT.TabIndex = 3
        Me.tbSTATEMENT.Tag = "STATEMENT"
        Me.tbSTATEMENT.Text = "Statement"
        Me.tbSTATEMENT.UseVisualStyleBackColor = True
        '
        'tbBARCODE
        '
        Me.tbBARCODE.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.tbBARCODE.Controls.Add(Me.frmBCType)
        Me.tbBARCODE.Controls.Add(Me.frmBCString)
        Me.tbBARCODE.Controls.Add(Me.frmPrintingLine)
        Me.tbBARCODE.Controls.Add(Me.frmCode128Charset)
        Me.tbBARCODE.Controls.Add(Me.frmBCHeight)
        Me.tbBARCODE.Controls.Add(Me.chkBarline)
        Me.tbBARCODE.Controls.Add(Me.frmBCWidth)
        Me.tbBARCODE.Location = New System.Drawing.Point(4, 29)
        Me.tbBARCODE.Name = "tbBARCODE"
        Me.tbBARCODE.Size = New System.Drawing.Size(424, 421)
        Me.tbBARCODE.TabIndex = 4
        Me.tbBARCODE.Tag = "BARCODE"
        Me.tbBARCODE.Text = "Barcode"
        Me.tbBARCODE.UseVisualStyleBackColor = True
        '
        'frmBCType
        '
        Me.frmBCType.BackColor = System.Drawing.Color.Transparent
        Me.frmBCType.Controls.Add(Me._optBCType_8)
        Me.frmBCType.Controls.Add(Me._optBCType_7)
        Me.frmBCType.Controls.Add(Me._optBCType_6)
        Me.frmBCType.Controls.Add(Me._optBCType_5)
        Me.frmBCType.Controls.Add(Me._optBCType_4)
        Me.frmBCType.Controls.Add(Me._optBCType_3)
        Me.frmBCType.Controls.Add(Me._optBCType_2)
        Me.frmBCType.Controls.Add(Me._optBCType_1)
        Me.frmBCType.Controls.Add(Me._optBCType_0)
        Me.frmBCType.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frmBCType.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmBCType.Location = New System.Drawing.Point(50, 2)
        Me.frmBCType.Name = "frmBCType"
        Me.frmBCType.Padding = New System.Windows.Forms.Padding(0)
        Me.frmBCType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frmBCType.Size = New System.Drawing.Size(161, 313)
        Me.frmBCType.TabIndex = 102
        Me.frmBCType.TabStop = False
        Me.frmBCType.Text = "Barcode type"
        '
        '_optBCType_8
        '
        Me._optBCType_8.BackColor = System.Drawing.Color.Transparent
        Me._optBCType_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._optBCType_8.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optBCType_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optBCType.SetIndex(Me._optBCType_8, CType(8, Short))
        Me._optBCType_8.Location = New System.Drawing.Point(16, 280)
        Me._optBCType_8.Name = "_optBCType_8"
        Me._optBCType_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optBCType_8.Size = New System.Drawing.Size(129, 17)
        Me._optBCType_8.TabIndex = 205
        Me._optBCType_8.TabStop = True
        Me._optBCType_8.Tag = "CODE128"
    End Sub
#End Region
End Class
