namespace PR2W32_NETWrapper
{
    partial class ScanOcrSample
    {
        private System.ComponentModel.IContainer components = null;

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        private void InitializeComponent()
        {
            this.label1 = new System.Windows.Forms.Label();
            this.TxtPrinterReplay = new System.Windows.Forms.TextBox();
            this.groupBox2 = new System.Windows.Forms.GroupBox();
            this.Btt600Dpi = new System.Windows.Forms.RadioButton();
            this.Btt300Dpi = new System.Windows.Forms.RadioButton();
            this.Btt200Dpi = new System.Windows.Forms.RadioButton();
            this.groupBox3 = new System.Windows.Forms.GroupBox();
            this.BttUptoA4 = new System.Windows.Forms.RadioButton();
            this.BttScanWindows = new System.Windows.Forms.RadioButton();
            this.BttScanFullpaper = new System.Windows.Forms.RadioButton();
            this.groupBox1 = new System.Windows.Forms.GroupBox();
            this.BttScanFrontRear = new System.Windows.Forms.RadioButton();
            this.BttScanRear = new System.Windows.Forms.RadioButton();
            this.BttScanFront = new System.Windows.Forms.RadioButton();
            this.groupBox4 = new System.Windows.Forms.GroupBox();
            this.label5 = new System.Windows.Forms.Label();
            this.label4 = new System.Windows.Forms.Label();
            this.label3 = new System.Windows.Forms.Label();
            this.label2 = new System.Windows.Forms.Label();
            this.TxtEndY = new System.Windows.Forms.TextBox();
            this.TxtEndX = new System.Windows.Forms.TextBox();
            this.TxtStartY = new System.Windows.Forms.TextBox();
            this.TxtStartX = new System.Windows.Forms.TextBox();
            this.GrpBxImg = new System.Windows.Forms.GroupBox();
            this.BttScanColor = new System.Windows.Forms.RadioButton();
            this.Scan256Grey = new System.Windows.Forms.RadioButton();
            this.Scan16Grey = new System.Windows.Forms.RadioButton();
            this.ScanBW = new System.Windows.Forms.RadioButton();
            this.BttScan = new System.Windows.Forms.Button();
            this.BttExit = new System.Windows.Forms.Button();
            this.TxtNameFile = new System.Windows.Forms.TextBox();
            this.label6 = new System.Windows.Forms.Label();
            this.bttViewImgF = new System.Windows.Forms.Button();
            this.bttViewImgR = new System.Windows.Forms.Button();
            this.groupBox5 = new System.Windows.Forms.GroupBox();
            this.radioButton1 = new System.Windows.Forms.RadioButton();
            this.radioButton2 = new System.Windows.Forms.RadioButton();
            this.groupBox6 = new System.Windows.Forms.GroupBox();
            this.chkAutomatic = new System.Windows.Forms.CheckBox();
            this.button1 = new System.Windows.Forms.Button();
            this.groupBox7 = new System.Windows.Forms.GroupBox();
            this.checkJam = new System.Windows.Forms.CheckBox();
            this.checkSlow = new System.Windows.Forms.CheckBox();
            this.checkTransparent = new System.Windows.Forms.CheckBox();
            this.BttModelPath = new System.Windows.Forms.Button();
            this.label7 = new System.Windows.Forms.Label();
            this.txtOcrType = new System.Windows.Forms.TextBox();
            this.txtCodeLine = new System.Windows.Forms.TextBox();
            this.label8 = new System.Windows.Forms.Label();
            this.groupBox2.SuspendLayout();
            this.groupBox3.SuspendLayout();
            this.groupBox1.SuspendLayout();
            this.groupBox4.SuspendLayout();
            this.GrpBxImg.SuspendLayout();
            this.groupBox5.SuspendLayout();
            this.groupBox6.SuspendLayout();
            this.groupBox7.SuspendLayout();
            this.SuspendLayout();
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.Location = new System.Drawing.Point(12, 9);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(73, 13);
            this.label1.TabIndex = 0;
            this.label1.Text = "Printer Replay";
            // 
            // TxtPrinterReplay
            // 
            this.TxtPrinterReplay.Location = new System.Drawing.Point(9, 28);
            this.TxtPrinterReplay.Name = "TxtPrinterReplay";
            this.TxtPrinterReplay.Size = new System.Drawing.Size(332, 20);
            this.TxtPrinterReplay.TabIndex = 1;
            // 
            // groupBox2
            // 
            this.groupBox2.Controls.Add(this.Btt600Dpi);
            this.groupBox2.Controls.Add(this.Btt300Dpi);
            this.groupBox2.Controls.Add(this.Btt200Dpi);
            this.groupBox2.Location = new System.Drawing.Point(379, 9);
            this.groupBox2.Name = "groupBox2";
            this.groupBox2.Size = new System.Drawing.Size(88, 138);
            this.groupBox2.TabIndex = 2;
            this.groupBox2.TabStop = false;
            this.groupBox2.Text = "Resolution";
            // 
            // Btt600Dpi
            // 
            this.Btt600Dpi.AutoSize = true;
            this.Btt600Dpi.Location = new System.Drawing.Point(7, 64);
            this.Btt600Dpi.Name = "Btt600Dpi";
            this.Btt600Dpi.Size = new System.Drawing.Size(64, 17);
            this.Btt600Dpi.TabIndex = 3;
            this.Btt600Dpi.Text = "600 DPI";
            this.Btt600Dpi.UseVisualStyleBackColor = true;
            this.Btt600Dpi.CheckedChanged += new System.EventHandler(this.radioButton4_CheckedChanged);
            // 
            // Btt300Dpi
            // 
            this.Btt300Dpi.AutoSize = true;
            this.Btt300Dpi.Location = new System.Drawing.Point(7, 43);
            this.Btt300Dpi.Name = "Btt300Dpi";
            this.Btt300Dpi.Size = new System.Drawing.Size(64, 17);
            this.Btt300Dpi.TabIndex = 2;
            this.Btt300Dpi.Text = "300 DPI";
            this.Btt300Dpi.UseVisualStyleBackColor = true;
            this.Btt300Dpi.CheckedChanged += new System.EventHandler(this.Btt300Dpi_CheckedChanged);
            // 
            // Btt200Dpi
            // 
            this.Btt200Dpi.AutoSize = true;
            this.Btt200Dpi.Checked = true;
            this.Btt200Dpi.Location = new System.Drawing.Point(7, 22);
            this.Btt200Dpi.Name = "Btt200Dpi";
            this.Btt200Dpi.Size = new System.Drawing.Size(64, 17);
            this.Btt200Dpi.TabIndex = 0;
            this.Btt200Dpi.TabStop = true;
            this.Btt200Dpi.Text = "200 DPI";
            this.Btt200Dpi.UseVisualStyleBackColor = true;
            this.Btt200Dpi.CheckedChanged += new System.EventHandler(this.Btt200Dpi_CheckedChanged);
            // 
            // groupBox3
            // 
            this.groupBox3.Controls.Add(this.BttUptoA4);
            this.groupBox3.Controls.Add(this.BttScanWindows);
            this.groupBox3.Controls.Add(this.BttScanFullpaper);
            this.groupBox3.Location = new System.Drawing.Point(12, 52);
            this.groupBox3.Name = "groupBox3";
            this.groupBox3.Size = new System.Drawing.Size(327, 44);
            this.groupBox3.TabIndex = 3;
            this.groupBox3.TabStop = false;
            this.groupBox3.Text = "Format";
            // 
            // BttUptoA4
            // 
            this.BttUptoA4.AutoSize = true;
            this.BttUptoA4.Checked = true;
            this.BttUptoA4.Location = new System.Drawing.Point(204, 19);
            this.BttUptoA4.Name = "BttUptoA4";
            this.BttUptoA4.Size = new System.Drawing.Size(67, 17);
            this.BttUptoA4.TabIndex = 2;
            this.BttUptoA4.TabStop = true;
            this.BttUptoA4.Text = "Up to A4";
            this.BttUptoA4.UseVisualStyleBackColor = true;
            this.BttUptoA4.CheckedChanged += new System.EventHandler(this.BttUptoA4_CheckedChanged);
            // 
            // BttScanWindows
            // 
            this.BttScanWindows.AutoSize = true;
            this.BttScanWindows.Location = new System.Drawing.Point(111, 19);
            this.BttScanWindows.Name = "BttScanWindows";
            this.BttScanWindows.Size = new System.Drawing.Size(64, 17);
            this.BttScanWindows.TabIndex = 1;
            this.BttScanWindows.Text = "Window";
            this.BttScanWindows.UseVisualStyleBackColor = true;
            this.BttScanWindows.CheckedChanged += new System.EventHandler(this.BttScanWindows_CheckedChanged);
            // 
            // BttScanFullpaper
            // 
            this.BttScanFullpaper.AutoSize = true;
            this.BttScanFullpaper.Location = new System.Drawing.Point(8, 21);
            this.BttScanFullpaper.Name = "BttScanFullpaper";
            this.BttScanFullpaper.Size = new System.Drawing.Size(72, 17);
            this.BttScanFullpaper.TabIndex = 0;
            this.BttScanFullpaper.Text = "Full Paper";
            this.BttScanFullpaper.UseVisualStyleBackColor = true;
            this.BttScanFullpaper.CheckedChanged += new System.EventHandler(this.BttScanFullpaper_CheckedChanged);
            // 
            // groupBox1
            // 
            this.groupBox1.Controls.Add(this.BttScanFrontRear);
            this.groupBox1.Controls.Add(this.BttScanRear);
            this.groupBox1.Controls.Add(this.BttScanFront);
            this.groupBox1.Location = new System.Drawing.Point(12, 102);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(327, 45);
            this.groupBox1.TabIndex = 4;
            this.groupBox1.TabStop = false;
            this.groupBox1.Text = "Scanning mode";
            // 
            // BttScanFrontRear
            // 
            this.BttScanFrontRear.AutoSize = true;
            this.BttScanFrontRear.Checked = true;
            this.BttScanFrontRear.Location = new System.Drawing.Point(204, 20);
            this.BttScanFrontRear.Name = "BttScanFrontRear";
            this.BttScanFrontRear.Size = new System.Drawing.Size(77, 17);
            this.BttScanFrontRear.TabIndex = 2;
            this.BttScanFrontRear.TabStop = true;
            this.BttScanFrontRear.Text = "Front/Rear";
            this.BttScanFrontRear.UseVisualStyleBackColor = true;
            this.BttScanFrontRear.CheckedChanged += new System.EventHandler(this.BttScanFrontRear_CheckedChanged);
            // 
            // BttScanRear
            // 
            this.BttScanRear.AutoSize = true;
            this.BttScanRear.Location = new System.Drawing.Point(111, 20);
            this.BttScanRear.Name = "BttScanRear";
            this.BttScanRear.Size = new System.Drawing.Size(48, 17);
            this.BttScanRear.TabIndex = 1;
            this.BttScanRear.Text = "Rear";
            this.BttScanRear.UseVisualStyleBackColor = true;
            this.BttScanRear.CheckedChanged += new System.EventHandler(this.BttScanRear_CheckedChanged);
            // 
            // BttScanFront
            // 
            this.BttScanFront.AutoSize = true;
            this.BttScanFront.Location = new System.Drawing.Point(7, 20);
            this.BttScanFront.Name = "BttScanFront";
            this.BttScanFront.Size = new System.Drawing.Size(49, 17);
            this.BttScanFront.TabIndex = 0;
            this.BttScanFront.Text = "Front";
            this.BttScanFront.UseVisualStyleBackColor = true;
            this.BttScanFront.CheckedChanged += new System.EventHandler(this.BttScanFront_CheckedChanged);
            // 
            // groupBox4
            // 
            this.groupBox4.Controls.Add(this.label5);
            this.groupBox4.Controls.Add(this.label4);
            this.groupBox4.Controls.Add(this.label3);
            this.groupBox4.Controls.Add(this.label2);
            this.groupBox4.Controls.Add(this.TxtEndY);
            this.groupBox4.Controls.Add(this.TxtEndX);
            this.groupBox4.Controls.Add(this.TxtStartY);
            this.groupBox4.Controls.Add(this.TxtStartX);
            this.groupBox4.Location = new System.Drawing.Point(12, 155);
            this.groupBox4.Name = "groupBox4";
            this.groupBox4.Size = new System.Drawing.Size(198, 131);
            this.groupBox4.TabIndex = 5;
            this.groupBox4.TabStop = false;
            this.groupBox4.Text = "Scanning Area (cm)";
            // 
            // label5
            // 
            this.label5.AutoSize = true;
            this.label5.Location = new System.Drawing.Point(96, 66);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(33, 13);
            this.label5.TabIndex = 7;
            this.label5.Text = "EndY";
            // 
            // label4
            // 
            this.label4.AutoSize = true;
            this.label4.Location = new System.Drawing.Point(5, 65);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(33, 13);
            this.label4.TabIndex = 6;
            this.label4.Text = "EndX";
            // 
            // label3
            // 
            this.label3.AutoSize = true;
            this.label3.Location = new System.Drawing.Point(96, 39);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(36, 13);
            this.label3.TabIndex = 5;
            this.label3.Text = "StartY";
            // 
            // label2
            // 
            this.label2.AutoSize = true;
            this.label2.Location = new System.Drawing.Point(5, 39);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(36, 13);
            this.label2.TabIndex = 4;
            this.label2.Text = "StartX";
            // 
            // TxtEndY
            // 
            this.TxtEndY.Enabled = false;
            this.TxtEndY.Location = new System.Drawing.Point(138, 62);
            this.TxtEndY.Name = "TxtEndY";
            this.TxtEndY.Size = new System.Drawing.Size(41, 20);
            this.TxtEndY.TabIndex = 3;
            // 
            // TxtEndX
            // 
            this.TxtEndX.Enabled = false;
            this.TxtEndX.Location = new System.Drawing.Point(46, 63);
            this.TxtEndX.Name = "TxtEndX";
            this.TxtEndX.Size = new System.Drawing.Size(41, 20);
            this.TxtEndX.TabIndex = 2;
            // 
            // TxtStartY
            // 
            this.TxtStartY.Enabled = false;
            this.TxtStartY.Location = new System.Drawing.Point(138, 36);
            this.TxtStartY.Name = "TxtStartY";
            this.TxtStartY.Size = new System.Drawing.Size(41, 20);
            this.TxtStartY.TabIndex = 1;
            // 
            // TxtStartX
            // 
            this.TxtStartX.Enabled = false;
            this.TxtStartX.Location = new System.Drawing.Point(46, 36);
            this.TxtStartX.Name = "TxtStartX";
            this.TxtStartX.Size = new System.Drawing.Size(40, 20);
            this.TxtStartX.TabIndex = 0;
            // 
            // GrpBxImg
            // 
            this.GrpBxImg.Controls.Add(this.BttScanColor);
            this.GrpBxImg.Controls.Add(this.Scan256Grey);
            this.GrpBxImg.Controls.Add(this.Scan16Grey);
            this.GrpBxImg.Controls.Add(this.ScanBW);
            this.GrpBxImg.Location = new System.Drawing.Point(216, 155);
            this.GrpBxImg.Name = "GrpBxImg";
            this.GrpBxImg.Size = new System.Drawing.Size(136, 130);
            this.GrpBxImg.TabIndex = 7;
            this.GrpBxImg.TabStop = false;
            this.GrpBxImg.Text = "Image bpp";
            // 
            // BttScanColor
            // 
            this.BttScanColor.AutoSize = true;
            this.BttScanColor.Location = new System.Drawing.Point(15, 87);
            this.BttScanColor.Name = "BttScanColor";
            this.BttScanColor.Size = new System.Drawing.Size(49, 17);
            this.BttScanColor.TabIndex = 3;
            this.BttScanColor.Text = "Color";
            this.BttScanColor.UseVisualStyleBackColor = true;
            this.BttScanColor.CheckedChanged += new System.EventHandler(this.radioButton3_CheckedChanged);
            // 
            // Scan256Grey
            // 
            this.Scan256Grey.AutoSize = true;
            this.Scan256Grey.Checked = true;
            this.Scan256Grey.Location = new System.Drawing.Point(15, 64);
            this.Scan256Grey.Name = "Scan256Grey";
            this.Scan256Grey.Size = new System.Drawing.Size(97, 17);
            this.Scan256Grey.TabIndex = 2;
            this.Scan256Grey.TabStop = true;
            this.Scan256Grey.Text = "256 Grey Level";
            this.Scan256Grey.UseVisualStyleBackColor = true;
            this.Scan256Grey.CheckedChanged += new System.EventHandler(this.Btt256Grey_CheckedChanged);
            // 
            // Scan16Grey
            // 
            this.Scan16Grey.AutoSize = true;
            this.Scan16Grey.Location = new System.Drawing.Point(15, 43);
            this.Scan16Grey.Name = "Scan16Grey";
            this.Scan16Grey.Size = new System.Drawing.Size(91, 17);
            this.Scan16Grey.TabIndex = 1;
            this.Scan16Grey.Text = "16 Grey Level";
            this.Scan16Grey.UseVisualStyleBackColor = true;
            this.Scan16Grey.CheckedChanged += new System.EventHandler(this.BttScan16Grey_CheckedChanged);
            // 
            // ScanBW
            // 
            this.ScanBW.AutoSize = true;
            this.ScanBW.Location = new System.Drawing.Point(15, 23);
            this.ScanBW.Name = "ScanBW";
            this.ScanBW.Size = new System.Drawing.Size(48, 17);
            this.ScanBW.TabIndex = 0;
            this.ScanBW.Text = "B/W";
            this.ScanBW.UseVisualStyleBackColor = true;
            this.ScanBW.CheckedChanged += new System.EventHandler(this.BttScanBW_CheckedChanged);
            // 
            // BttScan
            // 
            this.BttScan.Location = new System.Drawing.Point(20, 446);
            this.BttScan.Name = "BttScan";
            this.BttScan.Size = new System.Drawing.Size(102, 23);
            this.BttScan.TabIndex = 9;
            this.BttScan.Text = "Scan &Process";
            this.BttScan.UseVisualStyleBackColor = true;
            this.BttScan.Click += new System.EventHandler(this.BttScan_Click);
            // 
            // BttExit
            // 
            this.BttExit.Location = new System.Drawing.Point(579, 446);
            this.BttExit.Name = "BttExit";
            this.BttExit.Size = new System.Drawing.Size(75, 23);
            this.BttExit.TabIndex = 11;
            this.BttExit.Text = "Exit";
            this.BttExit.UseVisualStyleBackColor = true;
            this.BttExit.Click += new System.EventHandler(this.BttExit_Click);
            // 
            // TxtNameFile
            // 
            this.TxtNameFile.Location = new System.Drawing.Point(20, 411);
            this.TxtNameFile.Name = "TxtNameFile";
            this.TxtNameFile.Size = new System.Drawing.Size(634, 20);
            this.TxtNameFile.TabIndex = 13;
            // 
            // label6
            // 
            this.label6.AutoSize = true;
            this.label6.Location = new System.Drawing.Point(17, 395);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(180, 13);
            this.label6.TabIndex = 14;
            this.label6.Text = "File Name where the scan are saved";
            // 
            // bttViewImgF
            // 
            this.bttViewImgF.Location = new System.Drawing.Point(128, 446);
            this.bttViewImgF.Name = "bttViewImgF";
            this.bttViewImgF.Size = new System.Drawing.Size(75, 23);
            this.bttViewImgF.TabIndex = 15;
            this.bttViewImgF.Text = "View front";
            this.bttViewImgF.UseVisualStyleBackColor = true;
            this.bttViewImgF.Click += new System.EventHandler(this.bttViewImgF_Click);
            // 
            // bttViewImgR
            // 
            this.bttViewImgR.Location = new System.Drawing.Point(209, 446);
            this.bttViewImgR.Name = "bttViewImgR";
            this.bttViewImgR.Size = new System.Drawing.Size(75, 23);
            this.bttViewImgR.TabIndex = 16;
            this.bttViewImgR.Text = "View rear";
            this.bttViewImgR.UseVisualStyleBackColor = true;
            this.bttViewImgR.Click += new System.EventHandler(this.bttViewImgR_Click);
            // 
            // groupBox5
            // 
            this.groupBox5.Controls.Add(this.radioButton1);
            this.groupBox5.Controls.Add(this.radioButton2);
            this.groupBox5.Location = new System.Drawing.Point(503, 9);
            this.groupBox5.Name = "groupBox5";
            this.groupBox5.Size = new System.Drawing.Size(109, 77);
            this.groupBox5.TabIndex = 17;
            this.groupBox5.TabStop = false;
            this.groupBox5.Text = "Acquisition type";
            // 
            // radioButton1
            // 
            this.radioButton1.AutoSize = true;
            this.radioButton1.Location = new System.Drawing.Point(12, 50);
            this.radioButton1.Name = "radioButton1";
            this.radioButton1.Size = new System.Drawing.Size(65, 17);
            this.radioButton1.TabIndex = 1;
            this.radioButton1.TabStop = true;
            this.radioButton1.Text = "Reverse";
            this.radioButton1.UseVisualStyleBackColor = true;
            this.radioButton1.CheckedChanged += new System.EventHandler(this.radioButton1_CheckedChanged);
            // 
            // radioButton2
            // 
            this.radioButton2.AutoSize = true;
            this.radioButton2.Checked = true;
            this.radioButton2.Location = new System.Drawing.Point(12, 27);
            this.radioButton2.Name = "radioButton2";
            this.radioButton2.Size = new System.Drawing.Size(63, 17);
            this.radioButton2.TabIndex = 0;
            this.radioButton2.TabStop = true;
            this.radioButton2.Text = "Forward";
            this.radioButton2.UseVisualStyleBackColor = true;
            this.radioButton2.CheckedChanged += new System.EventHandler(this.radioButton2_CheckedChanged);
            // 
            // groupBox6
            // 
            this.groupBox6.Controls.Add(this.chkAutomatic);
            this.groupBox6.Location = new System.Drawing.Point(503, 97);
            this.groupBox6.Name = "groupBox6";
            this.groupBox6.Size = new System.Drawing.Size(109, 50);
            this.groupBox6.TabIndex = 18;
            this.groupBox6.TabStop = false;
            this.groupBox6.Text = "Eject mode";
            // 
            // chkAutomatic
            // 
            this.chkAutomatic.AutoSize = true;
            this.chkAutomatic.Checked = true;
            this.chkAutomatic.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chkAutomatic.Location = new System.Drawing.Point(12, 19);
            this.chkAutomatic.Name = "chkAutomatic";
            this.chkAutomatic.Size = new System.Drawing.Size(73, 17);
            this.chkAutomatic.TabIndex = 7;
            this.chkAutomatic.Text = "Automatic";
            this.chkAutomatic.UseVisualStyleBackColor = true;
            // 
            // button1
            // 
            this.button1.Location = new System.Drawing.Point(314, 446);
            this.button1.Name = "button1";
            this.button1.Size = new System.Drawing.Size(75, 23);
            this.button1.TabIndex = 19;
            this.button1.Text = "Eject";
            this.button1.UseVisualStyleBackColor = true;
            this.button1.Click += new System.EventHandler(this.button1_Click);
            // 
            // groupBox7
            // 
            this.groupBox7.Controls.Add(this.checkJam);
            this.groupBox7.Controls.Add(this.checkSlow);
            this.groupBox7.Controls.Add(this.checkTransparent);
            this.groupBox7.Location = new System.Drawing.Point(379, 155);
            this.groupBox7.Name = "groupBox7";
            this.groupBox7.Size = new System.Drawing.Size(149, 130);
            this.groupBox7.TabIndex = 20;
            this.groupBox7.TabStop = false;
            this.groupBox7.Text = "Special doc";
            // 
            // checkJam
            // 
            this.checkJam.AutoSize = true;
            this.checkJam.Checked = true;
            this.checkJam.CheckState = System.Windows.Forms.CheckState.Checked;
            this.checkJam.Location = new System.Drawing.Point(7, 97);
            this.checkJam.Name = "checkJam";
            this.checkJam.Size = new System.Drawing.Size(78, 17);
            this.checkJam.TabIndex = 2;
            this.checkJam.Text = "Ignore Jam";
            this.checkJam.UseVisualStyleBackColor = true;
            // 
            // checkSlow
            // 
            this.checkSlow.AutoSize = true;
            this.checkSlow.Location = new System.Drawing.Point(7, 61);
            this.checkSlow.Name = "checkSlow";
            this.checkSlow.Size = new System.Drawing.Size(83, 17);
            this.checkSlow.TabIndex = 1;
            this.checkSlow.Text = "Slow motion";
            this.checkSlow.UseVisualStyleBackColor = true;
            // 
            // checkTransparent
            // 
            this.checkTransparent.AutoSize = true;
            this.checkTransparent.Location = new System.Drawing.Point(7, 24);
            this.checkTransparent.Name = "checkTransparent";
            this.checkTransparent.Size = new System.Drawing.Size(116, 17);
            this.checkTransparent.TabIndex = 0;
            this.checkTransparent.Text = "Transparent border";
            this.checkTransparent.UseVisualStyleBackColor = true;
            // 
            // BttModelPath
            // 
            this.BttModelPath.Location = new System.Drawing.Point(19, 312);
            this.BttModelPath.Name = "BttModelPath";
            this.BttModelPath.Size = new System.Drawing.Size(75, 23);
            this.BttModelPath.TabIndex = 21;
            this.BttModelPath.Text = "Ocr type";
            this.BttModelPath.UseVisualStyleBackColor = true;
            this.BttModelPath.Click += new System.EventHandler(this.BttModelPath_Click);
            // 
            // label7
            // 
            this.label7.AutoSize = true;
            this.label7.Location = new System.Drawing.Point(108, 317);
            this.label7.Name = "label7";
            this.label7.Size = new System.Drawing.Size(90, 13);
            this.label7.TabIndex = 22;
            this.label7.Text = "Selected ocr type";
            // 
            // txtOcrType
            // 
            this.txtOcrType.Location = new System.Drawing.Point(204, 315);
            this.txtOcrType.Name = "txtOcrType";
            this.txtOcrType.ReadOnly = true;
            this.txtOcrType.Size = new System.Drawing.Size(148, 20);
            this.txtOcrType.TabIndex = 23;
            this.txtOcrType.Text = "OCRB_NEW";
            // 
            // txtCodeLine
            // 
            this.txtCodeLine.Location = new System.Drawing.Point(19, 362);
            this.txtCodeLine.Name = "txtCodeLine";
            this.txtCodeLine.ReadOnly = true;
            this.txtCodeLine.Size = new System.Drawing.Size(634, 20);
            this.txtCodeLine.TabIndex = 24;
            // 
            // label8
            // 
            this.label8.AutoSize = true;
            this.label8.Location = new System.Drawing.Point(17, 346);
            this.label8.Name = "label8";
            this.label8.Size = new System.Drawing.Size(55, 13);
            this.label8.TabIndex = 25;
            this.label8.Text = "Code Line";
            // 
            // ScanOcrSample
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(681, 476);
            this.ControlBox = false;
            this.Controls.Add(this.label8);
            this.Controls.Add(this.txtCodeLine);
            this.Controls.Add(this.txtOcrType);
            this.Controls.Add(this.label7);
            this.Controls.Add(this.BttModelPath);
            this.Controls.Add(this.groupBox7);
            this.Controls.Add(this.button1);
            this.Controls.Add(this.groupBox6);
            this.Controls.Add(this.groupBox3);
            this.Controls.Add(this.groupBox5);
            this.Controls.Add(this.bttViewImgR);
            this.Controls.Add(this.bttViewImgF);
            this.Controls.Add(this.label6);
            this.Controls.Add(this.TxtNameFile);
            this.Controls.Add(this.BttExit);
            this.Controls.Add(this.BttScan);
            this.Controls.Add(this.GrpBxImg);
            this.Controls.Add(this.groupBox4);
            this.Controls.Add(this.groupBox1);
            this.Controls.Add(this.groupBox2);
            this.Controls.Add(this.TxtPrinterReplay);
            this.Controls.Add(this.label1);
            this.Name = "ScanOcrSample";
            this.Text = "Pr2/Pr2 Plus scan sample";
            this.Load += new System.EventHandler(this.Pr2ScanSample_Load);
            this.groupBox2.ResumeLayout(false);
            this.groupBox2.PerformLayout();
            this.groupBox3.ResumeLayout(false);
            this.groupBox3.PerformLayout();
            this.groupBox1.ResumeLayout(false);
            this.groupBox1.PerformLayout();
            this.groupBox4.ResumeLayout(false);
            this.groupBox4.PerformLayout();
            this.GrpBxImg.ResumeLayout(false);
            this.GrpBxImg.PerformLayout();
            this.groupBox5.ResumeLayout(false);
            this.groupBox5.PerformLayout();
            this.groupBox6.ResumeLayout(false);
            this.groupBox6.PerformLayout();
            this.groupBox7.ResumeLayout(false);
            this.groupBox7.PerformLayout();
            this.ResumeLayout(false);
            this.PerformLayout();
        }

        private System.Windows.Forms.Label label1;
        private System.Windows.Forms.TextBox TxtPrinterReplay;
        private System.Windows.Forms.GroupBox groupBox2;
        private System.Windows.Forms.RadioButton Btt600Dpi;
        private System.Windows.Forms.RadioButton Btt300Dpi;
        private System.Windows.Forms.RadioButton Btt200Dpi;
        private System.Windows.Forms.GroupBox groupBox3;
        private System.Windows.Forms.RadioButton BttScanWindows;
        private System.Windows.Forms.RadioButton BttScanFullpaper;
        private System.Windows.Forms.GroupBox groupBox1;
        private System.Windows.Forms.RadioButton BttScanRear;
        private System.Windows.Forms.RadioButton BttScanFront;
        private System.Windows.Forms.RadioButton BttScanFrontRear;
        private System.Windows.Forms.GroupBox groupBox4;
        private System.Windows.Forms.TextBox TxtStartY;
        private System.Windows.Forms.TextBox TxtStartX;
        private System.Windows.Forms.Label label4;
        private System.Windows.Forms.Label label3;
        private System.Windows.Forms.Label label2;
        private System.Windows.Forms.TextBox TxtEndY;
        private System.Windows.Forms.TextBox TxtEndX;
        private System.Windows.Forms.Label label5;
        private System.Windows.Forms.GroupBox GrpBxImg;
        private System.Windows.Forms.RadioButton Scan256Grey;
        private System.Windows.Forms.RadioButton Scan16Grey;
        private System.Windows.Forms.RadioButton ScanBW;
        private System.Windows.Forms.Button BttScan;
        private System.Windows.Forms.Button BttExit;
        private System.Windows.Forms.TextBox TxtNameFile;
        private System.Windows.Forms.Label label6;
        private System.Windows.Forms.Button bttViewImgF;
        private System.Windows.Forms.Button bttViewImgR;
        private System.Windows.Forms.GroupBox groupBox5;
        private System.Windows.Forms.RadioButton radioButton1;
        private System.Windows.Forms.RadioButton radioButton2;
        private System.Windows.Forms.GroupBox groupBox6;
        private System.Windows.Forms.CheckBox chkAutomatic;
        private System.Windows.Forms.Button button1;
        private System.Windows.Forms.RadioButton BttScanColor;
        private System.Windows.Forms.GroupBox groupBox7;
        private System.Windows.Forms.CheckBox checkSlow;
        private System.Windows.Forms.CheckBox checkTransparent;
        private System.Windows.Forms.CheckBox checkJam;
        private System.Windows.Forms.RadioButton BttUptoA4;
        private System.Windows.Forms.Button BttModelPath;
        private System.Windows.Forms.Label label7;
        private System.Windows.Forms.TextBox txtOcrType;
        private System.Windows.Forms.TextBox txtCodeLine;
        private System.Windows.Forms.Label label8;
    }
}
