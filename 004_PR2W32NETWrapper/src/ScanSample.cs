/*
 * Runs a scanner test dialog on top of the Pr2_Class wrapper held in Pr2obj. The radio-button
 * handlers write the chosen format, side, bit depth, resolution and acquisition direction into the
 * shared gScanProperty settings. The Scan and Scan Mem buttons first send the three
 * special-document flags, then branch on gScanProperty.Format_Type to one of the wrapper's scan
 * calls. On success they enable the view buttons for the scanned sides. The view buttons open
 * PictureScanForm on fixed file names under My Pictures; in memory mode they first use the image
 * library to turn gPort's image buffers into a TIFF. gPort.PrType gates which features each
 * printer model gets.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

using Midetia.Banking.WrapperPr2;
using IMAGEPROCAPI = TabbedMDIChildForms.OL_ImageProc_Class;

namespace PR2W32_NETWrapper
{
    /// <summary>
    /// Dialog form that collects scan options and calls the wrapper's scan, eject and
    /// special-document functions directly on the UI thread.
    /// </summary>
    public class ScanSample : Form
    {
        private Label label1;
        /// <summary>
        /// Status line: every scan, eject-view and image step writes its progress or error text
        /// here, so it always shows the outcome of the last action.
        /// </summary>
        private TextBox TxtPrinterReplay;
        private GroupBox groupBox2;
        /// <summary>
        /// The 300 and 600 DPI choices are disabled in the constructor when gPort.PrType is "Pr2",
        /// leaving 200 DPI as the only resolution for that model.
        /// </summary>
        private RadioButton Btt600Dpi;
        private RadioButton Btt300Dpi;
        private RadioButton Btt200Dpi;
        private GroupBox groupBox3;
        /// <summary>
        /// Selecting Window sets Format_Type to 1 and is the only choice that enables the four
        /// scanning-area text boxes.
        /// </summary>
        private RadioButton BttScanWindows;
        private RadioButton BttScanFullpaper;
        private GroupBox groupBox1;
        private RadioButton BttScanRear;
        private RadioButton BttScanFront;
        private RadioButton BttScanFrontRear;
        private GroupBox groupBox4;
        /// <summary>
        /// The four area boxes hold centimetre values that BttScan_Click parses only for the Window
        /// format; the constructor fills them with 0, 0, 18 and 7.
        /// </summary>
        private TextBox TxtStartY;
        private TextBox TxtStartX;
        private Label label4;
        private Label label3;
        private Label label2;
        private TextBox TxtEndY;
        private TextBox TxtEndX;
        private Label label5;
        private GroupBox GrpBxImg;
        private RadioButton Scan256Grey;
        private RadioButton Scan16Grey;
        private RadioButton ScanBW;
        private Button BttScan;
        private Button BttExit;
        private TextBox TxtNameFile;
        private Label label6;
        private Button bttViewImgF;
        private Button bttViewImgR;
        private GroupBox groupBox5;
        /// <summary>
        /// Reverse acquisition choice; its handler selects SC_REAR_REVERSE_FRONT_REVERSE.
        /// </summary>
        private RadioButton radioButton1;
        /// <summary>
        /// Forward acquisition choice, checked by default; its handler selects
        /// SC_REAR_FORWARD_FRONT_FORWARD.
        /// </summary>
        private RadioButton radioButton2;
        private GroupBox groupBox6;
        /// <summary>
        /// Its Checked value is passed as the eject-mode argument to every scan call in both scan
        /// handlers.
        /// </summary>
        private CheckBox chkAutomatic;
        /// <summary>
        /// Eject button; its click handler sends the wrapper's Eject command with no other setup.
        /// </summary>
        private Button button1;
        private RadioButton BttScanColor;
        private GroupBox groupBox7;
        /// <summary>
        /// The three special-document boxes are not applied when toggled; their state is sent by
        /// SetSpecialDoc only at the start of a scan.
        /// </summary>
        private CheckBox checkSlow;
        private CheckBox checkTransparent;
        private CheckBox checkJam;
        private RadioButton BttUptoA4;
        private Button bttScanMem;

        private Pr2_Class Pr2obj;    //this variable represent the Pr2 wrapper class

        /// <summary>
        /// Designer component container; InitializeComponent never assigns it, so it stays null and
        /// Dispose only runs the base disposal.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary>
        /// The container is only released on an explicit Dispose, where disposing is true, and not
        /// from the finalizer path.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Builds and lays out all controls and wires their events. Each default choice (200 DPI,
        /// Full Paper, Front/Rear, 256 grey, Forward) is marked Checked before its CheckedChanged
        /// handler is attached, so those handlers do not run here and the constructor must set
        /// gScanProperty to match.
        /// </summary>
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
            this.bttScanMem = new System.Windows.Forms.Button();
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
            this.Btt600Dpi.Location = new System.Drawing.Point(7, 68);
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
            this.Btt300Dpi.Location = new System.Drawing.Point(7, 45);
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
            this.BttUptoA4.Location = new System.Drawing.Point(204, 19);
            this.BttUptoA4.Name = "BttUptoA4";
            this.BttUptoA4.Size = new System.Drawing.Size(67, 17);
            this.BttUptoA4.TabIndex = 2;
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
            this.BttScanFullpaper.Checked = true;
            this.BttScanFullpaper.Location = new System.Drawing.Point(8, 21);
            this.BttScanFullpaper.Name = "BttScanFullpaper";
            this.BttScanFullpaper.Size = new System.Drawing.Size(72, 17);
            this.BttScanFullpaper.TabIndex = 0;
            this.BttScanFullpaper.TabStop = true;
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
            this.label5.Location = new System.Drawing.Point(99, 65);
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
            this.BttScan.Location = new System.Drawing.Point(26, 352);
            this.BttScan.Name = "BttScan";
            this.BttScan.Size = new System.Drawing.Size(75, 23);
            this.BttScan.TabIndex = 9;
            this.BttScan.Text = "Scan";
            this.BttScan.UseVisualStyleBackColor = true;
            this.BttScan.Click += new System.EventHandler(this.BttScan_Click);
            // 
            // BttExit
            // 
            this.BttExit.Location = new System.Drawing.Point(586, 352);
            this.BttExit.Name = "BttExit";
            this.BttExit.Size = new System.Drawing.Size(75, 23);
            this.BttExit.TabIndex = 11;
            this.BttExit.Text = "Exit";
            this.BttExit.UseVisualStyleBackColor = true;
            this.BttExit.Click += new System.EventHandler(this.BttExit_Click);
            // 
            // TxtNameFile
            // 
            this.TxtNameFile.Location = new System.Drawing.Point(27, 317);
            this.TxtNameFile.Name = "TxtNameFile";
            this.TxtNameFile.Size = new System.Drawing.Size(634, 20);
            this.TxtNameFile.TabIndex = 13;
            // 
            // label6
            // 
            this.label6.AutoSize = true;
            this.label6.Location = new System.Drawing.Point(30, 302);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(180, 13);
            this.label6.TabIndex = 14;
            this.label6.Text = "File Name where the scan are saved";
            // 
            // bttViewImgF
            // 
            this.bttViewImgF.Location = new System.Drawing.Point(232, 352);
            this.bttViewImgF.Name = "bttViewImgF";
            this.bttViewImgF.Size = new System.Drawing.Size(75, 23);
            this.bttViewImgF.TabIndex = 15;
            this.bttViewImgF.Text = "View front";
            this.bttViewImgF.UseVisualStyleBackColor = true;
            this.bttViewImgF.Click += new System.EventHandler(this.bttViewImgF_Click);
            // 
            // bttViewImgR
            // 
            this.bttViewImgR.Location = new System.Drawing.Point(313, 352);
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
            this.button1.Location = new System.Drawing.Point(394, 352);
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
            // bttScanMem
            // 
            this.bttScanMem.Location = new System.Drawing.Point(108, 352);
            this.bttScanMem.Name = "bttScanMem";
            this.bttScanMem.Size = new System.Drawing.Size(75, 23);
            this.bttScanMem.TabIndex = 21;
            this.bttScanMem.Text = "Scan Mem";
            this.bttScanMem.UseVisualStyleBackColor = true;
            this.bttScanMem.Click += new System.EventHandler(this.bttScanMem_Click);
            // 
            // ScanSample
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(681, 387);
            this.ControlBox = false;
            this.Controls.Add(this.bttScanMem);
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
            this.Name = "ScanSample";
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

        //constructor : This function is called when this form is loaded
        //param: PR2API the object reference of application.
        public ScanSample(Pr2_Class PR2API)
        {
            Pr2obj = PR2API;             //save the instance of wrapper class        

            // The controls must exist before the constructor below writes to the text boxes and
            // buttons.
            InitializeComponent();       //the interface is created

            //the following code initializes the scanning parameter        
            gScanProperty.Format_Type = 2;
            // These defaults mirror the radio buttons the designer pre-checks: Format_Type 2 is
            // Full Paper, front and rear, 8 bpp for 256 grey, 200 DPI and forward acquisition.
            // Changing one without the other makes the dialog show a choice different from what
            // the next scan uses.
            gScanProperty.Scan_Mode = PR2_ScanMode.SCAN_FRONT_REAR;
            gScanProperty.Scan_Img_Type = PR2_ImageBPP.BITS_PER_PIXEL_8;
            gScanProperty.DPI = PR2_ScanDPI.SC_RESOLUTION_200;
            gScanProperty.Acquisition_Type = PR2_AcquisitionType.SC_REAR_FORWARD_FRONT_FORWARD;

            //the following code initializes the scanning windows diminesion.
            TxtStartX.Text = "0";
            // Default window of 18 cm by 7 cm from the top-left corner, used only if the user
            // switches to the Window format.
            TxtStartY.Text = "0";
            TxtEndX.Text = "18";
            TxtEndY.Text = "7";

            //Show image button is disabled
            bttViewImgF.Enabled = false;
            // Nothing has been scanned yet, so both view buttons stay off until a scan handler
            // reports success for that side.
            bttViewImgR.Enabled = false;
            
            //The pr2 has no the 300 and 600 dpi;
            if (gPort.PrType=="Pr2")
            {
                // The comparison is an exact, case-sensitive string match, so only a PrType of
                // exactly "Pr2" disables these buttons.
                Btt300Dpi.Enabled = false;                
                Btt600Dpi.Enabled = false;
            }
           
            // Default target name passed to the file-based scan calls. The view handlers never
            // read this box; they open fixed ScanPictureF/ScanPictureR names in My Pictures.
            TxtNameFile.Text = System.Environment.GetFolderPath(System.Environment.SpecialFolder.MyPictures) +"\\ScanPicture";
        }

        //Called when Btt600Dpi button checking is changed
        private void radioButton4_CheckedChanged(object sender, EventArgs e)
        {
            // Each resolution handler overwrites the single shared DPI field with its own value.
            gScanProperty.DPI = PR2_ScanDPI.SC_RESOLUTION_600;          
        }

        //This function manage the PR2_ScanPlus API
        //The API scan the document specified by the driver and according the scanning property
        //param sender contains the object reference of the BttScan button
        //param e is a registry containing event data
        private void BttScan_Click(object sender, EventArgs e)
        {
            // Update repaints the status box at once; the scan calls below block the UI thread, so
            // without it "Please Wait" would not appear until the handler returns.
            TxtPrinterReplay.Text ="Please Wait";
            TxtPrinterReplay.Update();
            bttViewImgF.Enabled = false;
            bttViewImgR.Enabled = false;
            short runerror;
            // The start and end values begin at 0 so that they are assigned on every path. They
            // are in centimetres, while the names ending in Mm hold millimetres.
            float starty=0, startx=0, endy=0, endx=0, docWidth, leftDistanceMm, widthWithinA4Mm, overrunMm, secondStartX, secondStartY, secondEndY;
            uint dwidth, dleft;
                      
            // Each of the three flags is sent on every scan, either set or cleared, so the device
            // gets the current checkbox state whichever way it is. The return codes of these calls
            // are replaced by the later scan result.
            if (checkTransparent.Checked==true)
                runerror = Pr2obj.SetSpecialDoc(PR2_DocType.TRANSPARENT_BORDER, 0, PR2_Action.SETATTRIBUTE);
            else
                runerror = Pr2obj.SetSpecialDoc(PR2_DocType.TRANSPARENT_BORDER, 0, PR2_Action.CLEARATTRIBUTE);

            if (checkSlow.Checked == true)
                runerror = Pr2obj.SetSpecialDoc(PR2_DocType.SLOW_MOTION, 0, PR2_Action.SETATTRIBUTE);
            else
                runerror = Pr2obj.SetSpecialDoc(PR2_DocType.SLOW_MOTION, 0, PR2_Action.CLEARATTRIBUTE);

            if (checkJam.Checked == true)
                runerror = Pr2obj.SetSpecialDoc(PR2_DocType.IGNORE_JAM, 0, PR2_Action.SETATTRIBUTE);
            else
                runerror = Pr2obj.SetSpecialDoc(PR2_DocType.IGNORE_JAM, 0, PR2_Action.CLEARATTRIBUTE);

                // Format_Type is 1 for Window, 2 for Full Paper and 3 for Up to A4, as set by the
                // format radio handlers.
                switch (gScanProperty.Format_Type)
                {
                    case 2: // Full paper
                        {
                            // Only "Pr2 Plus" scans in this format; "Pr2" gets a message below.
                            // Any other PrType string matches neither test and leaves "Please
                            // Wait" in the status box.
                            if (gPort.PrType == "Pr2 Plus") //This function (FULL_PAPER format) is disabled for pr2 printer
                            {
                                runerror = Pr2obj.ScanFull(TxtNameFile.Text,                                                    //File Name
                                                    gScanProperty.Scan_Mode,                                                   //Scanning Mode
                                                    gScanProperty.Scan_Img_Type,                                               //Image BPP
                                                    gScanProperty.DPI,                                                         //Scanning Dpi
                                                    gScanProperty.Acquisition_Type,                                            //Acquistion Mode
                                                    chkAutomatic.Checked);          //Document Eject mode
                                if (runerror == 0)
                                {
                                    TxtPrinterReplay.Text = "Scanning operation success";
                                    // Which view buttons to enable is read from the side radio
                                    // buttons, not from gScanProperty.Scan_Mode. The first checked
                                    // of Front, Rear and Front/Rear decides.
                                    if (BttScanFront.Checked == true)
                                        bttViewImgF.Enabled = true;
                                    else if (BttScanRear.Checked == true)
                                        bttViewImgR.Enabled = true;
                                    else if (BttScanFrontRear.Checked == true)
                                    {
                                        bttViewImgF.Enabled = true;
                                        bttViewImgR.Enabled = true;
                                    }
                                }
                                else
                                    TxtPrinterReplay.Text = "Scanning operation error";
                            }
                            if (gPort.PrType == "Pr2") //This function (FULL_PAPER format) is disabled for pr2 printer
                            {
                                TxtPrinterReplay.Text = "Funtion not implemented for old Pr2 Printer";
                            }
                            break;
                        }
                    case 1:// scan windows
                        {
                            // This interim text is always replaced below, either by a validation
                            // message or by the scan result.
                            TxtPrinterReplay.Text = "Scan windows --- Work in progress"; 
                           
                            // float.TryParse parses with the current culture; empty or non-numeric
                            // text is rejected, and nothing is sent to the printer.
                            // The start and end points are expressed in centimeters.
                            if (!float.TryParse(TxtStartY.Text, out starty) || !float.TryParse(TxtStartX.Text, out startx)
                                || !float.TryParse(TxtEndY.Text, out endy) || !float.TryParse(TxtEndX.Text, out endx))
                            {
                                // Any one field that fails to parse stops the scan. The checks run
                                // in Y-start, X-start, Y-end, X-end order, and TryParse leaves 0
                                // in the failed output.
                                TxtPrinterReplay.Text = "WRONG DIMENSION, (Scanning area values must be numbers)";
                            }
                            else if (startx >= endx)
                            {
                                // The window must have positive width. Equal values, such as
                                // StartX 5 and EndX 5, are rejected as well as reversed ones.
                                TxtPrinterReplay.Text = "WRONG DIMENSION, (StartX or EndX have wrong measure)";
                            }
                            else if (starty >= endy)
                            {
                                // Height is checked only after width passes, so at most one
                                // dimension message is shown per click.
                                TxtPrinterReplay.Text ="WRONG DIMENSION, (StartY or EndY have wrong measure)";
                            }
                            else
                            {
                                // The window is passed in centimetres exactly as typed. With the
                                // defaults, 0, 0, 18 and 7, the scan covers an 18 cm by 7 cm area,
                                // written as BMP.
                                runerror = Pr2obj.ScanPlus(TxtNameFile.Text,                                                     //File Name
                                    gScanProperty.Scan_Mode,                                                                     //Scanning Mode
                                    gScanProperty.Scan_Img_Type,                                                                 //Image BPP
                                    gScanProperty.DPI,                                                                           //Scanning Dpi
                                    gScanProperty.Acquisition_Type,                                                              //Acquistion Mode
                                    chkAutomatic.Checked, //Document Eject mode
                                    startx, starty, endx, endy, PR2_OutputFormatType.SCAN_OUTPUT_FORMAT_FILE_BMP);                                                                        //scanning window

                                // A return code of 0 means success; any other value is reported
                                // only as a generic error, without its number.
                                if (runerror == 0)
                                {
                                    TxtPrinterReplay.Text = "Scanning operation success";
                                    if (BttScanFront.Checked == true)
                                        bttViewImgF.Enabled = true;
                                    else if (BttScanRear.Checked == true)
                                        bttViewImgR.Enabled = true;
                                    else if (BttScanFrontRear.Checked == true)
                                    {
                                        bttViewImgF.Enabled = true;
                                        bttViewImgR.Enabled = true;
                                    }
                                }
                                else
                                    TxtPrinterReplay.Text = "Scanning operation error";
                            }
                            break;
                        }
                    case 3:// scan up to a4
                        {
                            // Up to A4 needs the width and left-distance readings, which this
                            // handler does not request from a "Pr2".
                            if (gPort.PrType == "Pr2") //This function (UP TO A4 format) is disabled for pr2 printer
                            {
                                TxtPrinterReplay.Text = "Funtion not implemented for old Pr2 Printer";
                                break;
                            }

                            // Interim text; it is replaced by a read error or the final scan
                            // result.
                            TxtPrinterReplay.Text = "Scan A4 --- Work in progress"; 
                            // Zeroed before the ref calls so the variables have a defined value
                            // even if a read fails. A failed read stops the case before they are
                            // used.
                            dwidth = 0; dleft = 0;

                            // Document width is read first and its failure ends the case, so no
                            // scan is started with a missing measurement.
                            runerror = Pr2obj.ReadDocWidth(ref dwidth);
                            if (runerror != 0)
                            {
                                TxtPrinterReplay.Text = "ReadDocWidth error!";
                                break;
                            }
                            // Left distance is the document's offset from the left edge, in the
                            // same units as the width.
                            runerror = Pr2obj.ReadDocLeftDistance(ref dleft);
                            if (runerror != 0)
                            {
                                TxtPrinterReplay.Text = "ReadDocLeftDistance error!";
                                break;
                            }

                            //1 - INITIAL VALUES                      
                            starty = 0;           //cm
                            startx = 0;           //cm
                            endy = (float)(30.0);   //cm         
                            // The readings are in 1/240-inch units, turned into millimetres by
                            // ×25.4/240. For example, dwidth 1920 gives 1920×25.4/240 = 203.2 mm,
                            // and dleft 240 gives 25.4 mm.
                            docWidth = (float)(((float)dwidth * 25.4) / 240);  //mm
                            leftDistanceMm = (float)(((float)dleft * 25.4) / 240);  //mm

                                // When the left distance plus the width passes 210 mm, the A4
                                // width, the scan is split into two windows; with 203.2 + 25.4 =
                                // 228.6 mm, the overrun (overrunMm) is 18.6 mm.
                                if ((docWidth + leftDistanceMm) > 210)
                                {
                                    overrunMm = docWidth + leftDistanceMm - 210; //mm (Part of istogram refers to scan)
                                    // widthWithinA4Mm is the document width less the overrun, so in the
                                    // example 203.2 − 18.6 = 184.6 mm and the first window runs
                                    // from 0 to 18.46 cm in X.
                                    widthWithinA4Mm = docWidth - overrunMm;  //mm
                                    //1 - INITIAL VALUES                  
                                    starty = 0;       //cm
                                    startx = 0;       //cm
                                    // First window, in centimetres: 184.6 mm becomes 18.46 cm in
                                    // the example, 30 cm tall.
                                    endx = (float)(widthWithinA4Mm / 10.0); //cm
                                    endy = (float)(30.0);    //cm
                                    //2 - 1)
                                    secondStartY = 0;        //cm
                                    // The second window starts at the overrun converted to
                                    // centimetres: 18.6 mm becomes 1.86 cm.
                                    secondStartX = (float)(overrunMm / 10.0);  //cm
                                    //3 - 2)
                                    docWidth = (float)(docWidth / 10.0); //cm
                                    secondEndY = (float)(30.0);   //cm

                                    // Sends both windows in one call, each as start X, start Y,
                                    // end X and end Y, with the same mode, depth, DPI, acquisition
                                    // and eject settings as the other formats.
                                    runerror = Pr2obj.ScanPlusWindow(TxtNameFile.Text,                                                     //File Name
                                            gScanProperty.Scan_Mode,                                                                        //Scanning Mode
                                            gScanProperty.Scan_Img_Type,                                                                    //Image BPP
                                            gScanProperty.DPI,                                                                              //Scanning Dpi
                                            gScanProperty.Acquisition_Type,                                                                 //Acquistion Mode
                                            chkAutomatic.Checked,
                                            startx,     //First start point scan (x)
                                            starty,     //First start point scan (y)                
                                            endx,       //First end point scan (x)
                                            endy,       //First end point scan (y)
                                            secondStartX,      //Second start point scan (x)
                                            secondStartY,      //Second start point scan (y)
                                            docWidth,      //Second end point scan (x)
                                            secondEndY,      //Second end point scan (y)
                                            PR2_OutputFormatType.SCAN_OUTPUT_FORMAT_FILE_BMP);                                                            
                                }
                                else
                                {
                                    // A document that fits within 210 mm is scanned as one window
                                    // from X 0 to its own width. The width is recomputed from
                                    // dwidth, so dwidth 1200 gives 127 mm, an end X of 12.7 cm,
                                    // and a height of 30 cm.
                                    runerror = Pr2obj.ScanPlus(TxtNameFile.Text,                                                                //File Name
                                                gScanProperty.Scan_Mode,                                                                        //Scanning Mode
                                                gScanProperty.Scan_Img_Type,                                                                    //Image BPP
                                                gScanProperty.DPI,                                                                              //Scanning Dpi
                                                gScanProperty.Acquisition_Type,                                                                 //Acquistion Mode
                                                chkAutomatic.Checked,           //Document Eject mode
                                                startx,                                                                                         //Start point scan (x)
                                                starty,                                                                                         //Start point scan (y)                
                                                (float)(((float)dwidth * 25.4) / 240) / 10,                                                                //End point scan (x) (=A4 width)
                                                endy,                                                                                           //End point scan (y) (=A4 height)
                                                PR2_OutputFormatType.SCAN_OUTPUT_FORMAT_FILE_BMP);
                                }

                                // This check covers whichever of the two scan calls ran, so both
                                // branches share the same success handling.
                                if (runerror == 0)
                                {
                                    TxtPrinterReplay.Text = "Scanning operation success";
                                    if (BttScanFront.Checked == true)
                                        bttViewImgF.Enabled = true;
                                    else if (BttScanRear.Checked == true)
                                        bttViewImgR.Enabled = true;
                                    else if (BttScanFrontRear.Checked == true)
                                    {
                                        bttViewImgF.Enabled = true;
                                        bttViewImgR.Enabled = true;
                                    }
                                }
                                else
                                    TxtPrinterReplay.Text = "Scanning operation error";

                                break;
                            }

                }
        }
        //Called when SCAN_WINDOWS button checking is changed
        private void BttScanWindows_CheckedChanged(object sender, EventArgs e)
        {
            // Window is the only format whose area comes from the user, so it enables the area
            // boxes.
            gScanProperty.Format_Type = 1;
            TxtStartX.Enabled = true;
            TxtStartY.Enabled = true;
            TxtEndX.Enabled = true;
            TxtEndY.Enabled = true;
        }

        //Called when SCAN_FULL_PAPER button checking is changed
        private void BttScanFullpaper_CheckedChanged(object sender, EventArgs e)
        {
            // Full Paper ignores the area boxes, so they are disabled again.
            gScanProperty.Format_Type = 2;
            TxtStartX.Enabled = false;
            TxtStartY.Enabled = false;
            TxtEndX.Enabled = false;
            TxtEndY.Enabled = false;
        }

        //Called when BttScanFront button(Scan only Front document side) checking is changed
        private void BttScanFront_CheckedChanged(object sender, EventArgs e)
        {
            // The side handlers only change Scan_Mode. BttScan_Click decides which view buttons to
            // enable from the radio buttons themselves.
            gScanProperty.Scan_Mode = PR2_ScanMode.SCAN_FRONT;
        }

        //Called when BttScanRear button(Scan only Rear document side) checking is changed
        private void BttScanRear_CheckedChanged(object sender, EventArgs e)
        {
            gScanProperty.Scan_Mode = PR2_ScanMode.SCAN_REAR;
        }

        //Called when BttScanFrontRear button(Scan Front and Rear document side) checking is changed
        private void BttScanFrontRear_CheckedChanged(object sender, EventArgs e)
        {
            gScanProperty.Scan_Mode = PR2_ScanMode.SCAN_FRONT_REAR;
        }

        //Called when BttScanBW button(BLACK&WHITE scan level for image constructions) checking is changed
        private void BttScanBW_CheckedChanged(object sender, EventArgs e)
        {
            // B/W maps to 1 bit per pixel, 16 grey to 4 bits and 256 grey to 8 bits.
            gScanProperty.Scan_Img_Type = PR2_ImageBPP.BITS_PER_PIXEL_1;
        }

        //Called when BttScan16Grey button(16 grey level for image constructions) checking is changed
        private void BttScan16Grey_CheckedChanged(object sender, EventArgs e)
        {
            gScanProperty.Scan_Img_Type = PR2_ImageBPP.BITS_PER_PIXEL_4;
        }

        //Called when Btt256Grey button(256 grey level for image constructions) checking is changed
        private void Btt256Grey_CheckedChanged(object sender, EventArgs e)
        {
            gScanProperty.Scan_Img_Type = PR2_ImageBPP.BITS_PER_PIXEL_8;
        }

        //Called when BttExit button is clicked
        //This function closes this window 
        private void BttExit_Click(object sender, EventArgs e)
        {
            // Close ends this dialog only; Pr2obj was supplied by the caller and is not released
            // here.
            Close();
        }

        //Called when BttScanBWrr button(BLACK&WHITE scan level for image constructions) checking is changed
        private void BttScanBWrr_CheckedChanged(object sender, EventArgs e)
        {
            gScanProperty.Scan_Img_Type = PR2_ImageBPP.BITS_PER_PIXEL_1;
        }

        //Called when BttScan16Greyrr button(16 grey level for image constructions) checking is changed
        private void BttScan16Greyrr_CheckedChanged(object sender, EventArgs e)
        {
            gScanProperty.Scan_Img_Type = PR2_ImageBPP.BITS_PER_PIXEL_4;
        }

        //Called when BttScan256Greyrr button(256 grey level for image constructions) checking is changed
        private void BttScan256Greyrr_CheckedChanged(object sender, EventArgs e)
        {
            gScanProperty.Scan_Img_Type = PR2_ImageBPP.BITS_PER_PIXEL_8;
        }

        //Called when Btt200Dpi is checked or unchecked the method set the new scanning resolution
        private void Btt200Dpi_CheckedChanged(object sender, EventArgs e)
        {
            // 200 DPI is the default and the only choice left enabled for a "Pr2".
            gScanProperty.DPI = PR2_ScanDPI.SC_RESOLUTION_200;
        }

        //Called when Btt300Dpi is checked or unchecked the method set the new scanning resolution
        private void Btt300Dpi_CheckedChanged(object sender, EventArgs e)
        {
            gScanProperty.DPI = PR2_ScanDPI.SC_RESOLUTION_300;
        }

        //Called when bttViewImgF is clicked
        //the function shows the front image previously saved on scan image process
        private void bttViewImgF_Click(object sender, EventArgs e)
        {
            // Shows the front image. In memory mode it first converts gPort's front buffer into
            // ScanPictureF.tiff; otherwise it opens ScanPictureF.bmp.
            int result;
            string name_file;
            int imageSize,imageAddress;
            Form tmp_form;

            // gPort.ScanToMem selects between a file scan, which already wrote a BMP, and an image
            // held in gPort's front-image buffer and length.
            if (gPort.ScanToMem == true) 
            {
                name_file = null;
                imageSize = 0;
                imageAddress = 0;

                //Init Library
                result = IMAGEPROCAPI.OL_Init(name_file);
                // A failed init returns at once, before any image is loaded.
                if (result != 0)
                { 
                    TxtPrinterReplay.Text = "OL_Init failed";
                    return;
                }

                //Put image in PTR
                result = IMAGEPROCAPI.OL_Put_BMP(gPort.pImageF, gPort.llImageF);
                // This failure is reported but does not return, so the save steps still run
                // afterwards.
                if (result != 0) TxtPrinterReplay.Text = "OL_Put_BMP failed";

                //Save on memory
                result = IMAGEPROCAPI.OL_SaveMemory(-1, 0, ref imageAddress, ref imageSize);
                // Saves with arguments -1 and 0 and receives an address and size through the ref
                // parameters. The values returned are not used later.
                if (result != 0)
                {
                    TxtPrinterReplay.Text = "OL_SaveMemory failed";
                    return;
                }

                //Save to File
                result = IMAGEPROCAPI.OL_Save_File(System.Environment.GetFolderPath(System.Environment.SpecialFolder.MyPictures) + "\\ScanPictureF.tiff");
                // The viewer opens only after the TIFF has been written, since a failure here
                // returns first.
                if (result != 0)
                {
                    TxtPrinterReplay.Text = "OL_Save_File failed";
                    return;
                }
            }

            // The viewer file follows the same ScanToMem test: the TIFF just written in memory
            // mode, or the BMP from a file scan.
            if (gPort.ScanToMem == true)
            { 
                // Show opens the viewer without blocking, so several viewers can be open at once.
                tmp_form = new PictureScanForm(System.Environment.GetFolderPath(System.Environment.SpecialFolder.MyPictures) + "\\ScanPictureF.tiff");
                tmp_form.Show();
            }
            else
            {
                tmp_form = new PictureScanForm(System.Environment.GetFolderPath(System.Environment.SpecialFolder.MyPictures) + "\\ScanPictureF.bmp");
                tmp_form.Show();
            }

            // OL_Free is also called after a file-mode view, where the image library was never
            // initialised in this handler.
            IMAGEPROCAPI.OL_Free();
        }

        //Called when bttViewImgR is clicked
        //the function shows the rear image previously saved on scan image process
        private void bttViewImgR_Click(object sender, EventArgs e)
        {
            int result;
            string name_file = null;
            int imageSize = 0, imageAddress = 0;
            Form tmp_form;

            // After a file scan the viewer opens ScanPictureR.bmp at once. In memory mode the image
            // library steps run, each only when the previous one returned 0, and the viewer opens
            // only after ScanPictureR.tiff is saved.
            if (gPort.ScanToMem == false)
            {
                tmp_form = new PictureScanForm(System.Environment.GetFolderPath(System.Environment.SpecialFolder.MyPictures) + "\\ScanPictureR.bmp");
                tmp_form.Show();
                return;
            }
            // Each image library step runs only if the one before it returned 0, and its failure
            // text is left in the status box.
            result = IMAGEPROCAPI.OL_Init(name_file);
            if (result != 0)
                TxtPrinterReplay.Text = "OL_Init failed";
            else
            {
                // Uses gPort's rear-image buffer and length, where the front view uses the front
                // ones.
                result = IMAGEPROCAPI.OL_Put_BMP(gPort.pImageR, gPort.llImageR);
                if (result != 0)
                    TxtPrinterReplay.Text = "OL_Put_BMP failed";
                else
                {

                    // Same save-to-memory call as in the front view; the returned address and size
                    // are not used afterwards.
                    result = IMAGEPROCAPI.OL_SaveMemory(-1, 0, ref imageAddress, ref imageSize);
                    if (result != 0)
                        TxtPrinterReplay.Text = "OL_SaveMemory failed";
                    else
                    {
                        // Writes ScanPictureR.tiff, the file the viewer below opens.
                        result = IMAGEPROCAPI.OL_Save_File(System.Environment.GetFolderPath(System.Environment.SpecialFolder.MyPictures) + "\\ScanPictureR.tiff");
                        if (result != 0)
                            TxtPrinterReplay.Text = "OL_Save_File failed";
                        else
                        {
                            if (gPort.ScanToMem == true)
                            {
                                tmp_form = new PictureScanForm(System.Environment.GetFolderPath(System.Environment.SpecialFolder.MyPictures) + "\\ScanPictureR.tiff");
                                tmp_form.Show();
                            }
                            else
                            {
                                tmp_form = new PictureScanForm(System.Environment.GetFolderPath(System.Environment.SpecialFolder.MyPictures) + "\\ScanPictureR.bmp");
                                tmp_form.Show();
                            }

                            // The library is freed here only after a fully successful conversion.
                            IMAGEPROCAPI.OL_Free();
                        }
                    }
                }
            }
        }

        private void Pr2ScanSample_Load(object sender, EventArgs e)
        {

        }

        //Not implemented
        //Called when BttScan203 button(203 DPI, dot quality for image constructions) checking is changed
        private void Btt203Dpi_CheckedChanged(object sender, EventArgs e)
        {
            gScanProperty.DPI = PR2_ScanDPI.SC_RESOLUTION_203;
        }

        //Called when option DUPLEX- Forward- Forward , is checked or unchecked the method set the new Acquisition mode
        private void radioButton2_CheckedChanged(object sender, EventArgs e)
        {
            // Forward is the default acquisition, matching the constructor's setting.
            gScanProperty.Acquisition_Type = PR2_AcquisitionType.SC_REAR_FORWARD_FRONT_FORWARD;
        }

        //Called when option DUPLEX- Reverse- Reverse , is checked or unchecked the method set the new Acquisition mode
        private void radioButton1_CheckedChanged(object sender, EventArgs e)
        {
            // Reverse sets rear and front acquisition both to reverse.
            gScanProperty.Acquisition_Type = PR2_AcquisitionType.SC_REAR_REVERSE_FRONT_REVERSE;
        }

        private void button1_Click(object sender, EventArgs e)
        {
             // Ejects the document on demand.
             Pr2obj.Eject();
        }

        private void radioButton3_CheckedChanged(object sender, EventArgs e)
        {
            // Color maps to 24 bits per pixel.
            gScanProperty.Scan_Img_Type = PR2_ImageBPP.BITS_PER_PIXEL_24;
        }

        private void BttUptoA4_CheckedChanged(object sender, EventArgs e)
        {
            // Up to A4 measures the document through the device, so the area boxes are disabled.
            gScanProperty.Format_Type = 3;
            TxtStartX.Enabled = false;
            TxtStartY.Enabled = false;
            TxtEndX.Enabled = false;
            TxtEndY.Enabled = false;
        }

        private void bttScanMem_Click(object sender, EventArgs e)
        {
            // Same start sequence as BttScan_Click: status refresh, view buttons off, then the
            // special-document flags.
            TxtPrinterReplay.Text = "Please Wait";
            TxtPrinterReplay.Update();
            bttViewImgF.Enabled = false;
            bttViewImgR.Enabled = false;
            short runerror;

            // The flags are sent the same way as for a file scan, each set or cleared from its
            // checkbox.
            if (checkTransparent.Checked == true)
                runerror = Pr2obj.SetSpecialDoc(PR2_DocType.TRANSPARENT_BORDER, 0, PR2_Action.SETATTRIBUTE);
            else
                runerror = Pr2obj.SetSpecialDoc(PR2_DocType.TRANSPARENT_BORDER, 0, PR2_Action.CLEARATTRIBUTE);

            if (checkSlow.Checked == true)
                runerror = Pr2obj.SetSpecialDoc(PR2_DocType.SLOW_MOTION, 0, PR2_Action.SETATTRIBUTE);
            else
                runerror = Pr2obj.SetSpecialDoc(PR2_DocType.SLOW_MOTION, 0, PR2_Action.CLEARATTRIBUTE);

            if (checkJam.Checked == true)
                runerror = Pr2obj.SetSpecialDoc(PR2_DocType.IGNORE_JAM, 0, PR2_Action.SETATTRIBUTE);
            else
                runerror = Pr2obj.SetSpecialDoc(PR2_DocType.IGNORE_JAM, 0, PR2_Action.CLEARATTRIBUTE);

            // Memory scanning is handled only for Full Paper; the other two formats just report
            // that they are not implemented.
            switch (gScanProperty.Format_Type)
            {
                case 2: // Full paper
                    {
                        if (gPort.PrType == "Pr2 Plus") //This function (FULL_PAPER format) is disabled for pr2 printer
                        {
                            // Unlike ScanFull, this call takes no file name, so TxtNameFile is not
                            // used in memory mode.
                            runerror = Pr2obj.ScanFullMem(gScanProperty.Scan_Mode,                                                   //Scanning Mode
                                                gScanProperty.Scan_Img_Type,                                               //Image BPP
                                                gScanProperty.DPI,                                                         //Scanning Dpi
                                                gScanProperty.Acquisition_Type,                                            //Acquistion Mode
                                                chkAutomatic.Checked);          //Document Eject mode
                            if (runerror == 0)
                            {
                                TxtPrinterReplay.Text = "Scanning operation success";
                                if (BttScanFront.Checked == true)
                                    bttViewImgF.Enabled = true;
                                else if (BttScanRear.Checked == true)
                                    bttViewImgR.Enabled = true;
                                else if (BttScanFrontRear.Checked == true)
                                {
                                    bttViewImgF.Enabled = true;
                                    bttViewImgR.Enabled = true;
                                }
                            }
                            else
                                TxtPrinterReplay.Text = "Scanning operation error";
                        }
                        // As in the file scan, a PrType other than "Pr2" or "Pr2 Plus" gets
                        // neither branch.
                        if (gPort.PrType == "Pr2") //This function (FULL_PAPER format) is disabled for pr2 printer
                        {
                            TxtPrinterReplay.Text = "Funtion not implemented for old Pr2 Printer";
                        }
                        break;
                    }
                case 1:// scan windows
                    {
                        // Nothing is sent to the printer for the Window format in memory mode.
                        TxtPrinterReplay.Text = "Funtion not implemented ";
                        break;
                    }
                case 3:// scan up to a4
                    {
                        // Up to A4 likewise only shows this message in memory mode.
                        TxtPrinterReplay.Text = "Funtion not implemented ";
                        break;
                    }
            }

        }
    }
}
