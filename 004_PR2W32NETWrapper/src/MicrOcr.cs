/*
 * Reads a document's magnetic code line through the shared device object and can print two lines
 * on the document. It then scans the rear side to a bitmap under My Pictures and runs OCR on that
 * image. The radio buttons choose the MICR font for the device read, and their change handlers
 * keep the OCR type in TipoOCR. Results fill the magnetic, printer and OCR reply boxes in that
 * order. A scan failure ends the click before OCR.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Text;
using System.Windows.Forms;
using Midetia.Banking.WrapperPr2;
using IMAGEPROCAPI = TabbedMDIChildForms.OL_ImageProc_Class;
using OLERRORS = TabbedMDIChildForms.OLERRORS;

namespace PR2W32_NETWrapper
{
    public class MicrOcr : System.Windows.Forms.Form
    {
        private System.Windows.Forms.GroupBox groupBox1;
        private System.Windows.Forms.RadioButton RdBttE13B;
        private System.Windows.Forms.RadioButton RdBttCMC7;
        private System.Windows.Forms.RadioButton RdBttCMC7Alp;
        private System.Windows.Forms.GroupBox groupBox2;
        private System.Windows.Forms.CheckBox chkValidate;
        private System.Windows.Forms.GroupBox GrpBoxReplay;
        private System.Windows.Forms.Label label2;
        private System.Windows.Forms.Label label1;
        private System.Windows.Forms.TextBox txtMicrReplay;
        private System.Windows.Forms.TextBox txtPrinterReplay;
        private System.Windows.Forms.Button BttClose;
        private System.Windows.Forms.Button BttScan;
        private TextBox txtOcrReply;
        private Label label3;
        private Pr2_Class Pr2obj;
        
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
            this.groupBox1 = new System.Windows.Forms.GroupBox();
            this.RdBttE13B = new System.Windows.Forms.RadioButton();
            this.RdBttCMC7 = new System.Windows.Forms.RadioButton();
            this.RdBttCMC7Alp = new System.Windows.Forms.RadioButton();
            this.groupBox2 = new System.Windows.Forms.GroupBox();
            this.chkValidate = new System.Windows.Forms.CheckBox();
            this.GrpBoxReplay = new System.Windows.Forms.GroupBox();
            this.label2 = new System.Windows.Forms.Label();
            this.label1 = new System.Windows.Forms.Label();
            this.txtMicrReplay = new System.Windows.Forms.TextBox();
            this.txtPrinterReplay = new System.Windows.Forms.TextBox();
            this.BttClose = new System.Windows.Forms.Button();
            this.BttScan = new System.Windows.Forms.Button();
            this.label3 = new System.Windows.Forms.Label();
            this.txtOcrReply = new System.Windows.Forms.TextBox();
            this.groupBox1.SuspendLayout();
            this.groupBox2.SuspendLayout();
            this.GrpBoxReplay.SuspendLayout();
            this.SuspendLayout();
            // 
            // groupBox1
            // 
            this.groupBox1.Controls.Add(this.RdBttE13B);
            this.groupBox1.Controls.Add(this.RdBttCMC7);
            this.groupBox1.Controls.Add(this.RdBttCMC7Alp);
            this.groupBox1.Location = new System.Drawing.Point(4, 135);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(360, 52);
            this.groupBox1.TabIndex = 5;
            this.groupBox1.TabStop = false;
            this.groupBox1.Text = "Micr Type";
            // 
            // RdBttE13B
            // 
            this.RdBttE13B.AutoSize = true;
            this.RdBttE13B.Location = new System.Drawing.Point(284, 19);
            this.RdBttE13B.Name = "RdBttE13B";
            this.RdBttE13B.Size = new System.Drawing.Size(51, 17);
            this.RdBttE13B.TabIndex = 2;
            this.RdBttE13B.Text = "E13B";
            this.RdBttE13B.UseVisualStyleBackColor = true;
            this.RdBttE13B.CheckedChanged += new System.EventHandler(this.RdBttE13B_CheckedChanged);
            // 
            // RdBttCMC7
            // 
            this.RdBttCMC7.AutoSize = true;
            this.RdBttCMC7.Location = new System.Drawing.Point(174, 19);
            this.RdBttCMC7.Name = "RdBttCMC7";
            this.RdBttCMC7.Size = new System.Drawing.Size(54, 17);
            this.RdBttCMC7.TabIndex = 1;
            this.RdBttCMC7.Text = "CMC7";
            this.RdBttCMC7.UseVisualStyleBackColor = true;
            this.RdBttCMC7.CheckedChanged += new System.EventHandler(this.RdBttCMC7_CheckedChanged);
            // 
            // RdBttCMC7Alp
            // 
            this.RdBttCMC7Alp.AutoSize = true;
            this.RdBttCMC7Alp.Checked = true;
            this.RdBttCMC7Alp.Location = new System.Drawing.Point(11, 19);
            this.RdBttCMC7Alp.Name = "RdBttCMC7Alp";
            this.RdBttCMC7Alp.Size = new System.Drawing.Size(107, 17);
            this.RdBttCMC7Alp.TabIndex = 0;
            this.RdBttCMC7Alp.TabStop = true;
            this.RdBttCMC7Alp.Text = "CMC7 Alphanum.";
            this.RdBttCMC7Alp.UseVisualStyleBackColor = true;
            this.RdBttCMC7Alp.CheckedChanged += new System.EventHandler(this.RdBttCMC7Alp_CheckedChanged);
            // 
            // groupBox2
            // 
            this.groupBox2.Controls.Add(this.chkValidate);
            this.groupBox2.Location = new System.Drawing.Point(16, 193);
            this.groupBox2.Name = "groupBox2";
            this.groupBox2.Size = new System.Drawing.Size(169, 47);
            this.groupBox2.TabIndex = 6;
            this.groupBox2.TabStop = false;
            this.groupBox2.Text = "Validate";
            // 
            // chkValidate
            // 
            this.chkValidate.AutoSize = true;
            this.chkValidate.Location = new System.Drawing.Point(7, 20);
            this.chkValidate.Name = "chkValidate";
            this.chkValidate.Size = new System.Drawing.Size(64, 17);
            this.chkValidate.TabIndex = 0;
            this.chkValidate.Text = "Validate";
            this.chkValidate.UseVisualStyleBackColor = true;
            // 
            // GrpBoxReplay
            // 
            this.GrpBoxReplay.Controls.Add(this.txtOcrReply);
            this.GrpBoxReplay.Controls.Add(this.label3);
            this.GrpBoxReplay.Controls.Add(this.label2);
            this.GrpBoxReplay.Controls.Add(this.label1);
            this.GrpBoxReplay.Controls.Add(this.txtMicrReplay);
            this.GrpBoxReplay.Controls.Add(this.txtPrinterReplay);
            this.GrpBoxReplay.Location = new System.Drawing.Point(4, 5);
            this.GrpBoxReplay.Name = "GrpBoxReplay";
            this.GrpBoxReplay.Size = new System.Drawing.Size(360, 124);
            this.GrpBoxReplay.TabIndex = 8;
            this.GrpBoxReplay.TabStop = false;
            this.GrpBoxReplay.Text = "Replay";
            // 
            // label2
            // 
            this.label2.AutoSize = true;
            this.label2.Location = new System.Drawing.Point(11, 52);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(73, 13);
            this.label2.TabIndex = 3;
            this.label2.Text = "Magn. Replay";
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.Location = new System.Drawing.Point(10, 19);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(73, 13);
            this.label1.TabIndex = 2;
            this.label1.Text = "Printer Replay";
            // 
            // txtMicrReplay
            // 
            this.txtMicrReplay.Location = new System.Drawing.Point(90, 49);
            this.txtMicrReplay.Name = "txtMicrReplay";
            this.txtMicrReplay.Size = new System.Drawing.Size(253, 20);
            this.txtMicrReplay.TabIndex = 1;
            // 
            // txtPrinterReplay
            // 
            this.txtPrinterReplay.Location = new System.Drawing.Point(89, 16);
            this.txtPrinterReplay.Name = "txtPrinterReplay";
            this.txtPrinterReplay.Size = new System.Drawing.Size(255, 20);
            this.txtPrinterReplay.TabIndex = 0;
            // 
            // BttClose
            // 
            this.BttClose.Location = new System.Drawing.Point(297, 212);
            this.BttClose.Name = "BttClose";
            this.BttClose.Size = new System.Drawing.Size(75, 24);
            this.BttClose.TabIndex = 9;
            this.BttClose.Text = "Exit";
            this.BttClose.UseVisualStyleBackColor = true;
            this.BttClose.Click += new System.EventHandler(this.BttClose_Click);
            // 
            // BttScan
            // 
            this.BttScan.Location = new System.Drawing.Point(207, 213);
            this.BttScan.Name = "BttScan";
            this.BttScan.Size = new System.Drawing.Size(84, 23);
            this.BttScan.TabIndex = 10;
            this.BttScan.Text = "Micr recognise";
            this.BttScan.UseVisualStyleBackColor = true;
            this.BttScan.Click += new System.EventHandler(this.BttScan_Click);
            // 
            // label3
            // 
            this.label3.AutoSize = true;
            this.label3.Location = new System.Drawing.Point(23, 85);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(60, 13);
            this.label3.TabIndex = 4;
            this.label3.Text = "Ocr Replay";
            // 
            // txtOcrReply
            // 
            this.txtOcrReply.Location = new System.Drawing.Point(89, 82);
            this.txtOcrReply.Name = "txtOcrReply";
            this.txtOcrReply.Size = new System.Drawing.Size(253, 20);
            this.txtOcrReply.TabIndex = 5;
            // 
            // MicrOcr
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(382, 248);
            this.ControlBox = false;
            this.Controls.Add(this.BttScan);
            this.Controls.Add(this.BttClose);
            this.Controls.Add(this.GrpBoxReplay);
            this.Controls.Add(this.groupBox2);
            this.Controls.Add(this.groupBox1);
            this.Name = "MicrOcr";
            this.Text = "Micr Ocr Sample";
            this.groupBox1.ResumeLayout(false);
            this.groupBox1.PerformLayout();
            this.groupBox2.ResumeLayout(false);
            this.groupBox2.PerformLayout();
            this.GrpBoxReplay.ResumeLayout(false);
            this.GrpBoxReplay.PerformLayout();
            this.ResumeLayout(false);

        }
        private System.ComponentModel.IContainer components = null;
        /// <summary>
        /// This default matches the CMC7 alphanumeric button, which starts checked, so OCR uses
        /// CMC7_FULL even if no button is ever changed.
        /// </summary>
        private string TipoOCR = "CMC7_FULL";

        public MicrOcr(Pr2_Class PR2API)
        {
            Pr2obj = PR2API;
            InitializeComponent();
        }

        private void radioButton1_CheckedChanged(object sender, EventArgs e)
        {

        }


        private void BttClose_Click(object sender, EventArgs e)
        {
            this.Close();
        }

        private void BttScan_Click(object sender, EventArgs e)
        {
            bool res;
            short ris;
            int RisOCR;
            PR2_ScanMode ScanM;
            StringBuilder CMC7_RIS_OCR = new StringBuilder(256);
            // ReadMicr fills this by reference; on failure its text is shown without the Dati Micr
            // prefix.
            string StringaMicr = " ";
            // Starts as numeric CMC7 and is replaced by the checked button's font; the buttons
            // share one group box, so at most one of them is checked.
            PR2_MicrFont TipoFontMicr= PR2_MicrFont.MICR_CMC7NUM;
            
            if (RdBttCMC7Alp.Checked == true) TipoFontMicr = PR2_MicrFont.MICR_CMC7ALPHA;
            if (RdBttCMC7.Checked == true) TipoFontMicr = PR2_MicrFont.MICR_CMC7NUM;
            if (RdBttE13B.Checked == true) TipoFontMicr = PR2_MicrFont.MICR_E13B;

            res = Pr2obj.ReadMicr(TipoFontMicr, ref StringaMicr);
            if (res == true)
            {
                txtMicrReplay.Text = "Dati Micr : " + StringaMicr;
                txtMicrReplay.Update();
            }
            else
            {
                txtMicrReplay.Text = StringaMicr;
                txtMicrReplay.Update();
            }
            if (chkValidate.Checked == true)
            {
                // Prints INVALIDATE and then the MICR text; the two calls differ only in their
                // text and in their third argument, 1 then 2. A failure message set here is
                // replaced by the scan status below.
                res = Pr2obj.PrintText("INVALIDATE", 1, 1, 60, 2, PR2_CHARSET.International1);
                if (res == false)
                {
                    txtPrinterReplay.Text = "Failed to invalidate";
                    txtMicrReplay.Update();
                }
                res = Pr2obj.PrintText(StringaMicr, 1, 2, 60, 2, PR2_CHARSET.International1);
                if (res == false)
                {
                    txtPrinterReplay.Text = "Failed to invalidate";
                    txtMicrReplay.Update();
                }

            }
            ScanM = PR2_ScanMode.SCAN_REAR;
            String Filename;
            Filename = Environment.GetFolderPath(Environment.SpecialFolder.MyPictures) +"\\"+ "MicrScanRear";
            // Scans at 200 dpi and 8 bits per pixel, using Filename as the base name; any nonzero
            // return ends the click before OCR.
            ris = Pr2obj.ScanFull(Filename, ScanM, PR2_ImageBPP.BITS_PER_PIXEL_8, PR2_ScanDPI.SC_RESOLUTION_200, PR2_AcquisitionType.SC_REAR_REVERSE_FRONT_REVERSE, true);
            if (ris != 0)
            {
                txtPrinterReplay.Text = "Scanning operation error";
                return;
            }
            else
            {
                txtPrinterReplay.Text ="Scanning operation success" ;
                txtPrinterReplay.Update();
            }
            
            string PathOCR=null;
            // inizializzazione ocr
            RisOCR = IMAGEPROCAPI.OL_Init(PathOCR);
            // The library is initialized on every click. If that fails, the models path is skipped
            // and the OCR calls below still run.
            if (RisOCR == OLERRORS.OL_NO_ERROR)
            {
                String StringaPath = Environment.CurrentDirectory+"\\" + "Modelli";
                RisOCR = IMAGEPROCAPI.OL_Set_Models_Path(StringaPath);
                if (RisOCR != OLERRORS.OL_NO_ERROR)
                {
                    //errore
                    txtPrinterReplay.Text = "MODELS_ERROR";
                    return;
                 }
            }
            // None of these results is checked; the reply box shows whatever the buffer holds
            // after the last call.
            RisOCR = IMAGEPROCAPI.OL_Set_OCR_Type(TipoOCR);
            // The OCR input is the scan base name with R.bmp appended, so it relies on ScanFull
            // writing a file with that name.
            RisOCR = IMAGEPROCAPI.OL_Put_File(Filename+"R.bmp");
            int rotation = 0;
            // The buffer, with capacity 256, receives the OCR text; rotation is filled by
            // reference.
            RisOCR = IMAGEPROCAPI.OL_Get_OCR_String(CMC7_RIS_OCR, ref rotation);
            txtOcrReply.Text = CMC7_RIS_OCR.ToString();
          }

        private void RdBttCMC7Alp_CheckedChanged(object sender, EventArgs e)
        {
            TipoOCR = "CMC7_FULL";
        }

        /// <summary>
        /// Numeric CMC7 uses the same OCR type as alphanumeric CMC7; only the font passed to
        /// ReadMicr tells them apart.
        /// </summary>
        private void RdBttCMC7_CheckedChanged(object sender, EventArgs e)
        {
            TipoOCR = "CMC7_FULL";
        }

        private void RdBttE13B_CheckedChanged(object sender, EventArgs e)
        {
            TipoOCR = "E13B_FULL";
        }

      }
    }
