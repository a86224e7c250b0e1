Partial Class frmStart
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmStart))
        Me._optBCType_8.Text = "Code 128"
        Me._optBCType_8.UseVisualStyleBackColor = False
        Me._optBCType_7.BackColor = System.Drawing.Color.Transparent
        Me._optBCType_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._optBCType_7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optBCType_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optBCType.SetIndex(Me._optBCType_7, CType(7, Short))
        Me._optBCType_7.Location = New System.Drawing.Point(16, 248)
        Me._optBCType_7.Name = "_optBCType_7"
        Me._optBCType_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optBCType_7.Size = New System.Drawing.Size(129, 17)
        Me._optBCType_7.TabIndex = 110
        Me._optBCType_7.TabStop = True
        Me._optBCType_7.Tag = "INDUSTRIAL"
        Me._optBCType_7.Text = "2/5 Industrial"
        Me._optBCType_7.UseVisualStyleBackColor = False
        Me._optBCType_6.BackColor = System.Drawing.Color.Transparent
        Me._optBCType_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._optBCType_6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optBCType_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optBCType.SetIndex(Me._optBCType_6, CType(6, Short))
        Me._optBCType_6.Location = New System.Drawing.Point(16, 216)
        Me._optBCType_6.Name = "_optBCType_6"
        Me._optBCType_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optBCType_6.Size = New System.Drawing.Size(129, 17)
        Me._optBCType_6.TabIndex = 109
        Me._optBCType_6.TabStop = True
        Me._optBCType_6.Tag = "INTERLEAVED"
        Me._optBCType_6.Text = "2/5 Interleaved"
        Me._optBCType_6.UseVisualStyleBackColor = False
        Me._optBCType_5.BackColor = System.Drawing.Color.Transparent
        Me._optBCType_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._optBCType_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optBCType_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optBCType.SetIndex(Me._optBCType_5, CType(5, Short))
        Me._optBCType_5.Location = New System.Drawing.Point(16, 184)
        Me._optBCType_5.Name = "_optBCType_5"
        Me._optBCType_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optBCType_5.Size = New System.Drawing.Size(129, 17)
        Me._optBCType_5.TabIndex = 108
        Me._optBCType_5.TabStop = True
        Me._optBCType_5.Tag = "CODABAR"
        Me._optBCType_5.Text = "Codabar"
        Me._optBCType_5.UseVisualStyleBackColor = False
        Me._optBCType_4.BackColor = System.Drawing.Color.Transparent
        Me._optBCType_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._optBCType_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optBCType_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optBCType.SetIndex(Me._optBCType_4, CType(4, Short))
        Me._optBCType_4.Location = New System.Drawing.Point(16, 152)
        Me._optBCType_4.Name = "_optBCType_4"
        Me._optBCType_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optBCType_4.Size = New System.Drawing.Size(129, 17)
        Me._optBCType_4.TabIndex = 107
        Me._optBCType_4.TabStop = True
        Me._optBCType_4.Tag = "CODE39"
        Me._optBCType_4.Text = "Code 39"
        Me._optBCType_4.UseVisualStyleBackColor = False
        Me._optBCType_3.BackColor = System.Drawing.Color.Transparent
        Me._optBCType_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._optBCType_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optBCType_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optBCType.SetIndex(Me._optBCType_3, CType(3, Short))
        Me._optBCType_3.Location = New System.Drawing.Point(16, 120)
        Me._optBCType_3.Name = "_optBCType_3"
        Me._optBCType_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optBCType_3.Size = New System.Drawing.Size(129, 17)
        Me._optBCType_3.TabIndex = 106
        Me._optBCType_3.TabStop = True
        Me._optBCType_3.Tag = "EAN13"
        Me._optBCType_3.Text = "EAN-13"
        Me._optBCType_3.UseVisualStyleBackColor = False
        Me._optBCType_2.BackColor = System.Drawing.Color.Transparent
        Me._optBCType_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._optBCType_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optBCType_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optBCType.SetIndex(Me._optBCType_2, CType(2, Short))
        Me._optBCType_2.Location = New System.Drawing.Point(16, 88)
        Me._optBCType_2.Name = "_optBCType_2"
        Me._optBCType_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optBCType_2.Size = New System.Drawing.Size(129, 17)
        Me._optBCType_2.TabIndex = 105
        Me._optBCType_2.TabStop = True
        Me._optBCType_2.Tag = "EAN8"
        Me._optBCType_2.Text = "EAN-8"
        Me._optBCType_2.UseVisualStyleBackColor = False
        Me._optBCType_1.BackColor = System.Drawing.Color.Transparent
        Me._optBCType_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optBCType_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optBCType_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optBCType.SetIndex(Me._optBCType_1, CType(1, Short))
        Me._optBCType_1.Location = New System.Drawing.Point(16, 56)
        Me._optBCType_1.Name = "_optBCType_1"
        Me._optBCType_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optBCType_1.Size = New System.Drawing.Size(129, 17)
        Me._optBCType_1.TabIndex = 104
        Me._optBCType_1.TabStop = True
        Me._optBCType_1.Tag = "UPCE"
        Me._optBCType_1.Text = "UPC-E"
        Me._optBCType_1.UseVisualStyleBackColor = False
        Me._optBCType_0.BackColor = System.Drawing.Color.Transparent
        Me._optBCType_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._optBCType_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optBCType_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optBCType.SetIndex(Me._optBCType_0, CType(0, Short))
        Me._optBCType_0.Location = New System.Drawing.Point(16, 24)
        Me._optBCType_0.Name = "_optBCType_0"
        Me._optBCType_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optBCType_0.Size = New System.Drawing.Size(129, 17)
        Me._optBCType_0.TabIndex = 103
        Me._optBCType_0.TabStop = True
        Me._optBCType_0.Tag = "UPCA"
        Me._optBCType_0.Text = "UPC-A"
        Me._optBCType_0.UseVisualStyleBackColor = False
        Me.frmBCString.BackColor = System.Drawing.Color.Transparent
        Me.frmBCString.Controls.Add(Me.txtBCString)
        Me.frmBCString.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frmBCString.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmBCString.Location = New System.Drawing.Point(21, 335)
        Me.frmBCString.Name = "frmBCString"
        Me.frmBCString.Padding = New System.Windows.Forms.Padding(0)
        Me.frmBCString.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frmBCString.Size = New System.Drawing.Size(257, 57)
        Me.frmBCString.TabIndex = 216
        Me.frmBCString.TabStop = False
        Me.frmBCString.Text = "Barcode string"
        Me.txtBCString.AcceptsReturn = True
        Me.txtBCString.BackColor = System.Drawing.SystemColors.Window
        Me.txtBCString.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtBCString.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBCString.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBCString.Location = New System.Drawing.Point(16, 24)
        Me.txtBCString.MaxLength = 0
        Me.txtBCString.Name = "txtBCString"
        Me.txtBCString.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtBCString.Size = New System.Drawing.Size(225, 24)
        Me.txtBCString.TabIndex = 217
        Me.frmPrintingLine.BackColor = System.Drawing.Color.Transparent
        Me.frmPrintingLine.Controls.Add(Me.udfrmPrintingLine)
        Me.frmPrintingLine.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frmPrintingLine.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmPrintingLine.Location = New System.Drawing.Point(261, 50)
        Me.frmPrintingLine.Name = "frmPrintingLine"
        Me.frmPrintingLine.Padding = New System.Windows.Forms.Padding(0)
        Me.frmPrintingLine.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frmPrintingLine.Size = New System.Drawing.Size(145, 54)
        Me.frmPrintingLine.TabIndex = 218
        Me.frmPrintingLine.TabStop = False
        Me.frmPrintingLine.Text = "Printing line (2-66)"
        Me.udfrmPrintingLine.Location = New System.Drawing.Point(27, 24)
        Me.udfrmPrintingLine.Maximum = New Decimal(New Integer() {66, 0, 0, 0})
        Me.udfrmPrintingLine.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.udfrmPrintingLine.Name = "udfrmPrintingLine"
        Me.udfrmPrintingLine.Size = New System.Drawing.Size(95, 23)
        Me.udfrmPrintingLine.TabIndex = 221
        Me.udfrmPrintingLine.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.udfrmPrintingLine.Value = New Decimal(New Integer() {2, 0, 0, 0})
        Me.frmCode128Charset.BackColor = System.Drawing.Color.Transparent
        Me.frmCode128Charset.Controls.Add(Me._optCode128Charset_0)
        Me.frmCode128Charset.Controls.Add(Me._optCode128Charset_1)
        Me.frmCode128Charset.Controls.Add(Me._optCode128Charset_2)
        Me.frmCode128Charset.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frmCode128Charset.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmCode128Charset.Location = New System.Drawing.Point(265, 245)
        Me.frmCode128Charset.Name = "frmCode128Charset"
        Me.frmCode128Charset.Padding = New System.Windows.Forms.Padding(0)
        Me.frmCode128Charset.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frmCode128Charset.Size = New System.Drawing.Size(145, 105)
        Me.frmCode128Charset.TabIndex = 206
        Me.frmCode128Charset.TabStop = False
        Me.frmCode128Charset.Text = "Code 128 charset"
        Me._optCode128Charset_0.BackColor = System.Drawing.Color.Transparent
        Me._optCode128Charset_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._optCode128Charset_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optCode128Charset_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optCode128Charset.SetIndex(Me._optCode128Charset_0, CType(0, Short))
        Me._optCode128Charset_0.Location = New System.Drawing.Point(24, 24)
        Me._optCode128Charset_0.Name = "_optCode128Charset_0"
        Me._optCode128Charset_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optCode128Charset_0.Size = New System.Drawing.Size(89, 17)
        Me._optCode128Charset_0.TabIndex = 209
        Me._optCode128Charset_0.TabStop = True
        Me._optCode128Charset_0.Tag = "CODE128A"
        Me._optCode128Charset_0.Text = "Charset A"
        Me._optCode128Charset_0.UseVisualStyleBackColor = False
        Me._optCode128Charset_1.BackColor = System.Drawing.Color.Transparent
        Me._optCode128Charset_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optCode128Charset_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optCode128Charset_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optCode128Charset.SetIndex(Me._optCode128Charset_1, CType(1, Short))
        Me._optCode128Charset_1.Location = New System.Drawing.Point(24, 48)
        Me._optCode128Charset_1.Name = "_optCode128Charset_1"
        Me._optCode128Charset_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optCode128Charset_1.Size = New System.Drawing.Size(89, 17)
        Me._optCode128Charset_1.TabIndex = 208
        Me._optCode128Charset_1.TabStop = True
        Me._optCode128Charset_1.Tag = "CODE128B"
        Me._optCode128Charset_1.Text = "Charset B"
        Me._optCode128Charset_1.UseVisualStyleBackColor = False
        Me._optCode128Charset_2.BackColor = System.Drawing.Color.Transparent
        Me._optCode128Charset_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._optCode128Charset_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optCode128Charset_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optCode128Charset.SetIndex(Me._optCode128Charset_2, CType(2, Short))
        Me._optCode128Charset_2.Location = New System.Drawing.Point(24, 72)
        Me._optCode128Charset_2.Name = "_optCode128Charset_2"
        Me._optCode128Charset_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optCode128Charset_2.Size = New System.Drawing.Size(89, 17)
        Me._optCode128Charset_2.TabIndex = 207
        Me._optCode128Charset_2.TabStop = True
        Me._optCode128Charset_2.Tag = "CODE128C"
        Me._optCode128Charset_2.Text = "Charset C"
        Me._optCode128Charset_2.UseVisualStyleBackColor = False
        Me.frmBCHeight.BackColor = System.Drawing.Color.Transparent
        Me.frmBCHeight.Controls.Add(Me.udBCHeight)
        Me.frmBCHeight.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frmBCHeight.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmBCHeight.Location = New System.Drawing.Point(265, 176)
        Me.frmBCHeight.Name = "frmBCHeight"
        Me.frmBCHeight.Padding = New System.Windows.Forms.Padding(0)
        Me.frmBCHeight.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frmBCHeight.Size = New System.Drawing.Size(145, 54)
        Me.frmBCHeight.TabIndex = 213
        Me.frmBCHeight.TabStop = False
        Me.frmBCHeight.Text = "Height (0-99)"
        Me.udBCHeight.Location = New System.Drawing.Point(27, 24)
        Me.udBCHeight.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.udBCHeight.Name = "udBCHeight"
        Me.udBCHeight.Size = New System.Drawing.Size(95, 23)
        Me.udBCHeight.TabIndex = 222
        Me.udBCHeight.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.chkBarline.AutoSize = True
        Me.chkBarline.BackColor = System.Drawing.Color.Transparent
        Me.chkBarline.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkBarline.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkBarline.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkBarline.Location = New System.Drawing.Point(285, 13)
        Me.chkBarline.Name = "chkBarline"
        Me.chkBarline.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkBarline.Size = New System.Drawing.Size(74, 20)
        Me.chkBarline.TabIndex = 111
        Me.chkBarline.Text = "Barline"
        Me.chkBarline.UseVisualStyleBackColor = False
        Me.frmBCWidth.BackColor = System.Drawing.Color.Transparent
        Me.frmBCWidth.Controls.Add(Me.udBCWidth)
        Me.frmBCWidth.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frmBCWidth.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmBCWidth.Location = New System.Drawing.Point(265, 114)
        Me.frmBCWidth.Name = "frmBCWidth"
        Me.frmBCWidth.Padding = New System.Windows.Forms.Padding(0)
        Me.frmBCWidth.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frmBCWidth.Size = New System.Drawing.Size(145, 54)
        Me.frmBCWidth.TabIndex = 210
        Me.frmBCWidth.TabStop = False
        Me.frmBCWidth.Text = "Width (10-35)"
        Me.udBCWidth.Location = New System.Drawing.Point(27, 24)
        Me.udBCWidth.Maximum = New Decimal(New Integer() {35, 0, 0, 0})
        Me.udBCWidth.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.udBCWidth.Name = "udBCWidth"
        Me.udBCWidth.Size = New System.Drawing.Size(95, 23)
        Me.udBCWidth.TabIndex = 223
        Me.udBCWidth.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.udBCWidth.Value = New Decimal(New Integer() {10, 0, 0, 0})
        Me.tbCHRONOPOST.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.tbCHRONOPOST.Location = New System.Drawing.Point(4, 29)
        Me.tbCHRONOPOST.Name = "tbCHRONOPOST"
        Me.tbCHRONOPOST.Size = New System.Drawing.Size(424, 421)
        Me.tbCHRONOPOST.TabIndex = 5
        Me.tbCHRONOPOST.Tag = "CHRONOPOST"
        Me.tbCHRONOPOST.Text = "Chronopost"
        Me.tbCHRONOPOST.UseVisualStyleBackColor = True
        Me.cmdPrintScan.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPrintScan.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPrintScan.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPrintScan.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPrintScan.Location = New System.Drawing.Point(494, 40)
        Me.cmdPrintScan.Name = "cmdPrintScan"
        Me.cmdPrintScan.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPrintScan.Size = New System.Drawing.Size(97, 25)
        Me.cmdPrintScan.TabIndex = 203
        Me.cmdPrintScan.Text = "Print && Scan"
        Me.cmdPrintScan.UseVisualStyleBackColor = False
        Me.cmdPrint.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPrint.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPrint.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPrint.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPrint.Location = New System.Drawing.Point(486, 11)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPrint.Size = New System.Drawing.Size(97, 25)
        Me.cmdPrint.TabIndex = 101
        Me.cmdPrint.Text = "Print"
        Me.cmdPrint.UseVisualStyleBackColor = False
        Me._lblIcon_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._lblIcon_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblIcon_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblIcon_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblIcon.SetIndex(Me._lblIcon_1, CType(1, Short))
        Me._lblIcon_1.Location = New System.Drawing.Point(24, 25)
        Me._lblIcon_1.Name = "_lblIcon_1"
        Me._lblIcon_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblIcon_1.Size = New System.Drawing.Size(93, 44)
        Me._lblIcon_1.TabIndex = 173
        Me._lblIcon_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._lblIcon_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._lblIcon_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblIcon_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblIcon_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblIcon.SetIndex(Me._lblIcon_2, CType(2, Short))
        Me._lblIcon_2.Location = New System.Drawing.Point(8, 93)
        Me._lblIcon_2.Name = "_lblIcon_2"
        Me._lblIcon_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblIcon_2.Size = New System.Drawing.Size(80, 33)
        Me._lblIcon_2.TabIndex = 175
        Me._lblIcon_2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._lblIcon_3.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me._lblIcon_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblIcon_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblIcon_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblIcon.SetIndex(Me._lblIcon_3, CType(3, Short))
        Me._lblIcon_3.Location = New System.Drawing.Point(28, 170)
        Me._lblIcon_3.Name = "_lblIcon_3"
        Me._lblIcon_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblIcon_3.Size = New System.Drawing.Size(57, 33)
        Me._lblIcon_3.TabIndex = 177
        Me._lblIcon_3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._lblIcon_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._lblIcon_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblIcon_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblIcon_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblIcon.SetIndex(Me._lblIcon_4, CType(4, Short))
        Me._lblIcon_4.Location = New System.Drawing.Point(24, 233)
        Me._lblIcon_4.Name = "_lblIcon_4"
        Me._lblIcon_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblIcon_4.Size = New System.Drawing.Size(73, 33)
        Me._lblIcon_4.TabIndex = 179
        Me._lblIcon_4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._lblIcon_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._lblIcon_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblIcon_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblIcon_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblIcon.SetIndex(Me._lblIcon_5, CType(5, Short))
        Me._lblIcon_5.Location = New System.Drawing.Point(24, 307)
        Me._lblIcon_5.Name = "_lblIcon_5"
        Me._lblIcon_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblIcon_5.Size = New System.Drawing.Size(73, 33)
        Me._lblIcon_5.TabIndex = 181
        Me._lblIcon_5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._picIcon_1.BackColor = System.Drawing.SystemColors.Control
        Me._picIcon_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._picIcon_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._picIcon_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picIcon.SetIndex(Me._picIcon_1, CType(1, Short))
        Me._picIcon_1.Location = New System.Drawing.Point(-11, 12)
        Me._picIcon_1.Name = "_picIcon_1"
        Me._picIcon_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._picIcon_1.Size = New System.Drawing.Size(68, 49)
        Me._picIcon_1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me._picIcon_1.TabIndex = 167
        Me._picIcon_1.TabStop = False
        Me._picIcon_1.Tag = "DOC_PRINT"
        Me._picIcon_2.BackColor = System.Drawing.SystemColors.Control
        Me._picIcon_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._picIcon_2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._picIcon_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picIcon.SetIndex(Me._picIcon_2, CType(2, Short))
        Me._picIcon_2.Location = New System.Drawing.Point(-24, 75)
        Me._picIcon_2.Name = "_picIcon_2"
        Me._picIcon_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._picIcon_2.Size = New System.Drawing.Size(64, 64)
        Me._picIcon_2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me._picIcon_2.TabIndex = 174
        Me._picIcon_2.TabStop = False
        Me._picIcon_2.Tag = "IMG_ACQ"
        Me._picIcon_3.BackColor = System.Drawing.SystemColors.Control
        Me._picIcon_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._picIcon_3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._picIcon_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picIcon.SetIndex(Me._picIcon_3, CType(3, Short))
        Me._picIcon_3.Location = New System.Drawing.Point(-25, 151)
        Me._picIcon_3.Name = "_picIcon_3"
        Me._picIcon_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._picIcon_3.Size = New System.Drawing.Size(79, 63)
        Me._picIcon_3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me._picIcon_3.TabIndex = 176
        Me._picIcon_3.TabStop = False
        Me._picIcon_3.Tag = "OPT_REC"
        Me._picIcon_4.BackColor = System.Drawing.SystemColors.Control
        Me._picIcon_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._picIcon_4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._picIcon_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picIcon.SetIndex(Me._picIcon_4, CType(4, Short))
        Me._picIcon_4.Location = New System.Drawing.Point(-25, 220)
        Me._picIcon_4.Name = "_picIcon_4"
        Me._picIcon_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._picIcon_4.Size = New System.Drawing.Size(79, 63)
        Me._picIcon_4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me._picIcon_4.TabIndex = 178
        Me._picIcon_4.TabStop = False
        Me._picIcon_4.Tag = "MAG_REC"
        Me._picIcon_5.BackColor = System.Drawing.SystemColors.Control
        Me._picIcon_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._picIcon_5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._picIcon_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picIcon.SetIndex(Me._picIcon_5, CType(5, Short))
        Me._picIcon_5.Location = New System.Drawing.Point(-22, 291)
        Me._picIcon_5.Name = "_picIcon_5"
        Me._picIcon_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._picIcon_5.Size = New System.Drawing.Size(79, 63)
        Me._picIcon_5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me._picIcon_5.TabIndex = 180
        Me._picIcon_5.TabStop = False
        Me._picIcon_5.Tag = "MICR_REC"
        Me.tsIcons.Alignment = System.Windows.Forms.TabAlignment.Left
        Me.tsIcons.Controls.Add(Me.tbIcons)
        Me.tsIcons.DrawMode = System.Windows.Forms.TabDrawMode.OwnerDrawFixed
        Me.tsIcons.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsIcons.ItemSize = New System.Drawing.Size(54, 16)
        Me.tsIcons.Location = New System.Drawing.Point(12, 11)
        Me.tsIcons.Multiline = True
        Me.tsIcons.Name = "tsIcons"
        Me.tsIcons.SelectedIndex = 0
        Me.tsIcons.Size = New System.Drawing.Size(140, 367)
        Me.tsIcons.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.tsIcons.TabIndex = 187
        Me.tbIcons.AutoScroll = True
        Me.tbIcons.BackColor = System.Drawing.SystemColors.Window
        Me.tbIcons.Controls.Add(Me._lblIcon_5)
        Me.tbIcons.Controls.Add(Me._picIcon_5)
        Me.tbIcons.Controls.Add(Me._lblIcon_4)
        Me.tbIcons.Controls.Add(Me._picIcon_4)
        Me.tbIcons.Controls.Add(Me._lblIcon_3)
        Me.tbIcons.Controls.Add(Me._picIcon_3)
        Me.tbIcons.Controls.Add(Me._lblIcon_2)
        Me.tbIcons.Controls.Add(Me._picIcon_2)
        Me.tbIcons.Controls.Add(Me._lblIcon_1)
        Me.tbIcons.Controls.Add(Me._picIcon_1)
        Me.tbIcons.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbIcons.Location = New System.Drawing.Point(20, 4)
        Me.tbIcons.Name = "tbIcons"
        Me.tbIcons.Padding = New System.Windows.Forms.Padding(3)
        Me.tbIcons.Size = New System.Drawing.Size(116, 359)
        Me.tbIcons.TabIndex = 0
        Me.tbIcons.Text = "Icons"
        Me.tbIcons.UseVisualStyleBackColor = True
        Me.sbINFO.BackColor = System.Drawing.SystemColors.Window
        Me.sbINFO.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.sbINFO.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.sbINFO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sbINFO.Name = "sbINFO"
        Me.sbINFO.Size = New System.Drawing.Size(4, 19)
        Me.sbINFO.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.sbINFO.ToolTipText = "Info"
        Me.sbREPLY.BackColor = System.Drawing.SystemColors.Window
        Me.sbREPLY.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.sbREPLY.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.sbREPLY.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sbREPLY.Name = "sbREPLY"
        Me.sbREPLY.Size = New System.Drawing.Size(4, 19)
        Me.sbREPLY.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.sbLAST.BackColor = System.Drawing.SystemColors.Window
        Me.sbLAST.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.sbLAST.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.sbLAST.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sbLAST.Name = "sbLAST"
        Me.sbLAST.Size = New System.Drawing.Size(277, 19)
        Me.sbLAST.Spring = True
        Me.sbLAST.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.sbStart.AutoSize = False
        Me.sbStart.BackColor = System.Drawing.SystemColors.Control
        Me.sbStart.Dock = System.Windows.Forms.DockStyle.None
        Me.sbStart.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sbStart.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.sbINFO, Me.sbREPLY, Me.sbLAST})
        Me.sbStart.Location = New System.Drawing.Point(485, 564)
        Me.sbStart.Name = "sbStart"
        Me.sbStart.Size = New System.Drawing.Size(300, 24)
        Me.sbStart.TabIndex = 189
        Me.sbStart.Tag = "START,DOC_PRINT,IMG_ACQ,OPT_REC,MICR_REC,MAG_REC"
        Me.sbStart.Text = "StatusStrip1"
        Me.tsInfo.Alignment = System.Windows.Forms.TabAlignment.Right
        Me.tsInfo.Controls.Add(Me.tbInfo)
        Me.tsInfo.DrawMode = System.Windows.Forms.TabDrawMode.OwnerDrawFixed
        Me.tsInfo.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsInfo.ItemSize = New System.Drawing.Size(54, 16)
        Me.tsInfo.Location = New System.Drawing.Point(532, 5)
        Me.tsInfo.Multiline = True
        Me.tsInfo.Name = "tsInfo"
        Me.tsInfo.SelectedIndex = 0
        Me.tsInfo.Size = New System.Drawing.Size(188, 100)
        Me.tsInfo.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.tsInfo.TabIndex = 190
        Me.tbInfo.BackColor = System.Drawing.SystemColors.Window
        Me.tbInfo.Controls.Add(Me.picFrameInfo)
        Me.tbInfo.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbInfo.Location = New System.Drawing.Point(4, 4)
        Me.tbInfo.Name = "tbInfo"
        Me.tbInfo.Padding = New System.Windows.Forms.Padding(3)
        Me.tbInfo.Size = New System.Drawing.Size(164, 92)
        Me.tbInfo.TabIndex = 0
        Me.tbInfo.Text = "Info"
        Me.AutoScaleDimensions = New System.Drawing.SizeF(10.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(976, 590)
        Me.Controls.Add(Me._picSettings_1)
        Me.Controls.Add(Me._picLayer_0)
        Me.Controls.Add(Me._picLayer_2)
        Me.Controls.Add(Me._picLayer_3)
        Me.Controls.Add(Me._picLayer_1)
        Me.Controls.Add(Me.tsInfo)
        Me.Controls.Add(Me.sbStart)
        Me.Controls.Add(Me.tsIcons)
        Me.Controls.Add(Me._picSettings_0)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(4, 30)
        Me.MaximizeBox = False
        Me.Name = "frmStart"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Form1"
        Me._picSettings_1.ResumeLayout(False)
        Me._picSettings_1.PerformLayout()
        Me.frmADF.ResumeLayout(False)
        Me.frmADF.PerformLayout()
        Me.tsAdvSettings.ResumeLayout(False)
        Me.tbFAdvSettings.ResumeLayout(False)
        Me.frmFMovement.ResumeLayout(False)
        Me.frmFMovement.PerformLayout()
        Me.frmFCIS.ResumeLayout(False)
        Me.frmFCIS.PerformLayout()
        Me.frmFBrightness.ResumeLayout(False)
        CType(Me.udFBrightness, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frmFColor.ResumeLayout(False)
        Me.frmFColor.PerformLayout()
        Me.frmFThreshold.ResumeLayout(False)
        CType(Me.udFThreshold, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbRAdvSettings.ResumeLayout(False)
        Me.frmRMovement.ResumeLayout(False)
        Me.frmRMovement.PerformLayout()
        Me.frmRCIS.ResumeLayout(False)
        Me.frmRCIS.PerformLayout()
        Me.frmRColor.ResumeLayout(False)
        Me.frmRColor.PerformLayout()
        Me.frmRBrightness.ResumeLayout(False)
        CType(Me.udRBrightness, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frmRThreshold.ResumeLayout(False)
        CType(Me.udRThreshold, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frmResolution.ResumeLayout(False)
        Me.frmScanMode.ResumeLayout(False)
        Me.frmScanMode.PerformLayout()
        Me.frmScanArea.ResumeLayout(False)
        Me.frmScanArea.PerformLayout()
        CType(Me.udH, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udW, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udL, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frmMICRPos.ResumeLayout(False)
        Me.frmMICRPos.PerformLayout()
        Me.frmMICRType.ResumeLayout(False)
        Me.frmMICRType.PerformLayout()
        Me._picLayer_3.ResumeLayout(False)
        Me.frmMagWrite.ResumeLayout(False)
        Me.frmMagWrite.PerformLayout()
        Me.frmMagRead.ResumeLayout(False)
        Me.frmPassbookRun.ResumeLayout(False)
        Me.frmPassbookStr.ResumeLayout(False)
        Me.frmPassbookStr.PerformLayout()
        Me.frmPassbookSetup.ResumeLayout(False)
        Me.frmPassbookSetup.PerformLayout()
        CType(Me._picPassbook_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._picPassbook_1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frmLineNumber.ResumeLayout(False)
        CType(Me.udLineNumber, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frmPassbookW.ResumeLayout(False)
        CType(Me.udPassbookW, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frmLineH.ResumeLayout(False)
        CType(Me.udLineH, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frmTop.ResumeLayout(False)
        CType(Me.udTop, System.ComponentModel.ISupportInitialize).EndInit()
        Me._picLayer_1.ResumeLayout(False)
        CType(Me.picPR2Stretched, System.ComponentModel.ISupportInitialize).EndInit()
        Me._picSettings_0.ResumeLayout(False)
        Me.frmPNS.ResumeLayout(False)
        Me.frmPNS.PerformLayout()
        Me.picFrameInfo.ResumeLayout(False)
        Me.picFrameInfo.PerformLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me._picLayer_2.ResumeLayout(False)
        Me._picLayer_2.PerformLayout()
        Me.pnlThumbsCont.ResumeLayout(False)
        Me.tsImgAcq.ResumeLayout(False)
        Me.tbFront.ResumeLayout(False)
        CType(Me._picAcqImg_0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.mnuZoom.ResumeLayout(False)
        Me.tbRear.ResumeLayout(False)
        CType(Me._picAcqImg_1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frmProcMode.ResumeLayout(False)
        Me.frmProcMode.PerformLayout()
        Me._picLayer_0.ResumeLayout(False)
        Me.tsDocPrint.ResumeLayout(False)
        Me.tbCARD.ResumeLayout(False)
        Me.frmCard.ResumeLayout(False)
        Me.frmCard.PerformLayout()
        Me.tbBARCODE.ResumeLayout(False)
        Me.tbBARCODE.PerformLayout()
        Me.frmBCType.ResumeLayout(False)
        Me.frmBCString.ResumeLayout(False)
        Me.frmBCString.PerformLayout()
        Me.frmPrintingLine.ResumeLayout(False)
        CType(Me.udfrmPrintingLine, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frmCode128Charset.ResumeLayout(False)
        Me.frmBCHeight.ResumeLayout(False)
        CType(Me.udBCHeight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frmBCWidth.ResumeLayout(False)
        CType(Me.udBCWidth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Txt_Name, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblInfo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optBCType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optCode128Charset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optFCIS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optFColor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optFMovement, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optMICRPos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optMICRType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optPNS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optPassbookHorVert, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optProcMode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optRCIS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optRColor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optRMovement, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optScanAreaMode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optScanMode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAcqImg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._picIcon_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._picIcon_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._picIcon_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._picIcon_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._picIcon_5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLayer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPassbook, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSettings, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tsIcons.ResumeLayout(False)
        Me.tbIcons.ResumeLayout(False)
        Me.tbIcons.PerformLayout()
        Me.sbStart.ResumeLayout(False)
        Me.sbStart.PerformLayout()
        Me.tsInfo.ResumeLayout(False)
        Me.tbInfo.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
