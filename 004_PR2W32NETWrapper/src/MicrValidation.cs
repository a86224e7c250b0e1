/*
 * A Windows Forms dialog that drives a printer/reader device through a Pr2_Class object supplied
 * by the caller. Clicking the recognise button reads a MICR line in the font picked in the "Micr
 * Type" group. When the matching boxes are ticked, it also prints two lines of text and scans the
 * document to a bitmap file. Results go to the two replay text boxes, and the Eject button asks
 * the same object to eject.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using Midetia.Banking.WrapperPr2;

namespace PR2W32_NETWrapper
{
    public class MicrValidation : Form
    {        
        private GroupBox groupBox1;
        private RadioButton RdBttE13B;
        private RadioButton RdBttCMC7;
        private RadioButton RdBttCMC7Alp;
        private GroupBox groupBox2;
        private CheckBox chkAcquisition;
        private CheckBox chkValidate;
        private GroupBox groupBox3;
        private RadioButton BttScanRear;
        private RadioButton BttScanFront;
        private RadioButton BttScanFrontRear;
        private GroupBox GrpBoxReplay;
        private Label label2;
        private Label label1;
        private TextBox txtMicrReplay;
        private TextBox txtPrinterReplay;
        private Button BttClose;
        private Button BttScan;
        private Button bttEject;
        /// <summary>
        /// Device wrapper shared by every click handler; it comes from the constructor and is not
        /// disposed by this form.
        /// </summary>
        Pr2_Class Pr2obj;
        
       
        
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Windows Form Designer generated code

        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            groupBox1 = new GroupBox();
            RdBttE13B = new RadioButton();
            RdBttCMC7 = new RadioButton();
            RdBttCMC7Alp = new RadioButton();
            groupBox2 = new GroupBox();
            chkAcquisition = new CheckBox();
            chkValidate = new CheckBox();
            groupBox3 = new GroupBox();
            BttScanFrontRear = new RadioButton();
            BttScanRear = new RadioButton();
            BttScanFront = new RadioButton();
            GrpBoxReplay = new GroupBox();
            label2 = new Label();
            label1 = new Label();
            txtMicrReplay = new TextBox();
            txtPrinterReplay = new TextBox();
            BttClose = new Button();
            BttScan = new Button();
            bttEject = new Button();
            groupBox1.SuspendLayout();
            groupBox2.SuspendLayout();
            groupBox3.SuspendLayout();
            GrpBoxReplay.SuspendLayout();
            SuspendLayout();
            // 
            // groupBox1
            // 
            groupBox1.Controls.Add(RdBttE13B);
            groupBox1.Controls.Add(RdBttCMC7);
            groupBox1.Controls.Add(RdBttCMC7Alp);
            groupBox1.Location = new Point(12, 85);
            groupBox1.Name = "groupBox1";
            groupBox1.Size = new Size(120, 89);
            groupBox1.TabIndex = 5;
            groupBox1.TabStop = false;
            groupBox1.Text = "Micr Type";
            // 
            // RdBttE13B
            // 
            RdBttE13B.AutoSize = true;
            RdBttE13B.Location = new Point(6, 65);
            RdBttE13B.Name = "RdBttE13B";
            RdBttE13B.Size = new Size(51, 17);
            RdBttE13B.TabIndex = 2;
            RdBttE13B.Text = "E13B";
            RdBttE13B.UseVisualStyleBackColor = true;
            // 
            // RdBttCMC7
            // 
            RdBttCMC7.AutoSize = true;
            RdBttCMC7.Location = new Point(6, 42);
            RdBttCMC7.Name = "RdBttCMC7";
            RdBttCMC7.Size = new Size(54, 17);
            RdBttCMC7.TabIndex = 1;
            RdBttCMC7.Text = "CMC7";
            RdBttCMC7.UseVisualStyleBackColor = true;
            // 
            // RdBttCMC7Alp
            // 
            RdBttCMC7Alp.AutoSize = true;
            RdBttCMC7Alp.Checked = true;
            RdBttCMC7Alp.Location = new Point(6, 19);
            RdBttCMC7Alp.Name = "RdBttCMC7Alp";
            RdBttCMC7Alp.Size = new Size(107, 17);
            RdBttCMC7Alp.TabIndex = 0;
            RdBttCMC7Alp.TabStop = true;
            RdBttCMC7Alp.Text = "CMC7 Alphanum.";
            RdBttCMC7Alp.UseVisualStyleBackColor = true;
            // 
            // groupBox2
            // 
            groupBox2.Controls.Add(chkAcquisition);
            groupBox2.Controls.Add(chkValidate);
            groupBox2.Location = new Point(16, 193);
            groupBox2.Name = "groupBox2";
            groupBox2.Size = new Size(169, 47);
            groupBox2.TabIndex = 6;
            groupBox2.TabStop = false;
            groupBox2.Text = "Validate";
            // 
            // chkAcquisition
            // 
            chkAcquisition.AutoSize = true;
            chkAcquisition.Location = new Point(77, 19);
            chkAcquisition.Name = "chkAcquisition";
            chkAcquisition.Size = new Size(77, 17);
            chkAcquisition.TabIndex = 1;
            chkAcquisition.Text = "Acquisition";
            chkAcquisition.UseVisualStyleBackColor = true;
            // 
            // chkValidate
            // 
            chkValidate.AutoSize = true;
            chkValidate.Location = new Point(7, 20);
            chkValidate.Name = "chkValidate";
            chkValidate.Size = new Size(64, 17);
            chkValidate.TabIndex = 0;
            chkValidate.Text = "Validate";
            chkValidate.UseVisualStyleBackColor = true;
            // 
            // groupBox3
            // 
            groupBox3.Controls.Add(BttScanFrontRear);
            groupBox3.Controls.Add(BttScanRear);
            groupBox3.Controls.Add(BttScanFront);
            groupBox3.Location = new Point(138, 85);
            groupBox3.Name = "groupBox3";
            groupBox3.Size = new Size(112, 89);
            groupBox3.TabIndex = 7;
            groupBox3.TabStop = false;
            groupBox3.Text = "Scanning Mode";
            // 
            // BttScanFrontRear
            // 
            BttScanFrontRear.AutoSize = true;
            BttScanFrontRear.Location = new Point(7, 65);
            BttScanFrontRear.Name = "BttScanFrontRear";
            BttScanFrontRear.Size = new Size(77, 17);
            BttScanFrontRear.TabIndex = 2;
            BttScanFrontRear.TabStop = true;
            BttScanFrontRear.Text = "Front/Rear";
            BttScanFrontRear.UseVisualStyleBackColor = true;
            // 
            // BttScanRear
            // 
            BttScanRear.AutoSize = true;
            BttScanRear.Location = new Point(7, 42);
            BttScanRear.Name = "BttScanRear";
            BttScanRear.Size = new Size(48, 17);
            BttScanRear.TabIndex = 1;
            BttScanRear.TabStop = true;
            BttScanRear.Text = "Rear";
            BttScanRear.UseVisualStyleBackColor = true;
            BttScanRear.CheckedChanged += new EventHandler(radioButton1_CheckedChanged);
            // 
            // BttScanFront
            // 
            BttScanFront.AutoSize = true;
            BttScanFront.Checked = true;
            BttScanFront.Location = new Point(7, 20);
            BttScanFront.Name = "BttScanFront";
            BttScanFront.Size = new Size(49, 17);
            BttScanFront.TabIndex = 0;
            BttScanFront.TabStop = true;
            BttScanFront.Text = "Front";
            BttScanFront.UseVisualStyleBackColor = true;
            // 
            // GrpBoxReplay
            // 
            GrpBoxReplay.Controls.Add(label2);
            GrpBoxReplay.Controls.Add(label1);
            GrpBoxReplay.Controls.Add(txtMicrReplay);
            GrpBoxReplay.Controls.Add(txtPrinterReplay);
            GrpBoxReplay.Location = new Point(15, 5);
            GrpBoxReplay.Name = "GrpBoxReplay";
            GrpBoxReplay.Size = new Size(349, 70);
            GrpBoxReplay.TabIndex = 8;
            GrpBoxReplay.TabStop = false;
            GrpBoxReplay.Text = "Replay";
            // 
            // label2
            // 
            label2.AutoSize = true;
            label2.Location = new Point(5, 45);
            label2.Name = "label2";
            label2.Size = new Size(63, 13);
            label2.TabIndex = 3;
            label2.Text = "Micr Replay";
            // 
            // label1
            // 
            label1.AutoSize = true;
            label1.Location = new Point(5, 19);
            label1.Name = "label1";
            label1.Size = new Size(73, 13);
            label1.TabIndex = 2;
            label1.Text = "Printer Replay";
            // 
            // txtMicrReplay
            // 
            txtMicrReplay.Location = new Point(80, 42);
            txtMicrReplay.Name = "txtMicrReplay";
            txtMicrReplay.Size = new Size(253, 20);
            txtMicrReplay.TabIndex = 1;
            // 
            // txtPrinterReplay
            // 
            txtPrinterReplay.Location = new Point(78, 16);
            txtPrinterReplay.Name = "txtPrinterReplay";
            txtPrinterReplay.Size = new Size(255, 20);
            txtPrinterReplay.TabIndex = 0;
            // 
            // BttClose
            // 
            BttClose.Location = new Point(297, 212);
            BttClose.Name = "BttClose";
            BttClose.Size = new Size(75, 24);
            BttClose.TabIndex = 9;
            BttClose.Text = "Exit";
            BttClose.UseVisualStyleBackColor = true;
            BttClose.Click += new EventHandler(BttClose_Click);
            // 
            // BttScan
            // 
            BttScan.Location = new Point(207, 213);
            BttScan.Name = "BttScan";
            BttScan.Size = new Size(84, 23);
            BttScan.TabIndex = 10;
            BttScan.Text = "Micr recognise";
            BttScan.UseVisualStyleBackColor = true;
            BttScan.Click += new EventHandler(BttScan_Click);
            // 
            // bttEject
            // 
            bttEject.Location = new Point(297, 183);
            bttEject.Name = "bttEject";
            bttEject.Size = new Size(75, 23);
            bttEject.TabIndex = 11;
            bttEject.Text = "Eject";
            bttEject.UseVisualStyleBackColor = true;
            bttEject.Click += new EventHandler(bttEject_Click);
            // 
            // MicrValidation
            // 
            AutoScaleDimensions = new SizeF(6F, 13F);
            AutoScaleMode = AutoScaleMode.Font;
            ClientSize = new Size(382, 248);
            ControlBox = false;
            Controls.Add(bttEject);
            Controls.Add(BttScan);
            Controls.Add(BttClose);
            Controls.Add(GrpBoxReplay);
            Controls.Add(groupBox3);
            Controls.Add(groupBox2);
            Controls.Add(groupBox1);
            Name = "MicrValidation";
            Text = "Micr Validation Sample";
            groupBox1.ResumeLayout(false);
            groupBox1.PerformLayout();
            groupBox2.ResumeLayout(false);
            groupBox2.PerformLayout();
            groupBox3.ResumeLayout(false);
            groupBox3.PerformLayout();
            GrpBoxReplay.ResumeLayout(false);
            GrpBoxReplay.PerformLayout();
            ResumeLayout(false);
        }

        #endregion

        private System.ComponentModel.IContainer components = null;



        public MicrValidation(Pr2_Class PR2API)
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
            bool ok;
            short nRetCode;
            PR2_ScanMode ScanningMode;
            string Data = " ";

            // The fallback font applies only if no radio is checked. The three radios share
            // groupBox1, so at most one of the tests below matches, and "CMC7 Alphanum." starts
            // checked.
            PR2_MicrFont FontMicr = PR2_MicrFont.MICR_CMC7NUM;                

            if (RdBttCMC7Alp.Checked == true)
                FontMicr = PR2_MicrFont.MICR_CMC7ALPHA;
           if (RdBttCMC7.Checked == true)
               FontMicr = PR2_MicrFont.MICR_CMC7NUM;
           if (RdBttE13B.Checked == true)
               FontMicr = PR2_MicrFont.MICR_E13B;
            
            // Data starts as a single space and is passed by ref. On success it is shown after a
            // prefix; on failure whatever it holds is shown as is.
            ok = Pr2obj.ReadMicr(FontMicr, ref Data);

            if (ok == true)
            {
                txtMicrReplay.Text = "Dati Micr : " + Data;
                txtMicrReplay.Update();
            }
            else
            {
               txtMicrReplay.Text = Data;
               txtMicrReplay.Update();
            }


            // Prints the fixed word and then the MICR text just read, with calls differing only in
            // the third argument. The second print runs even when the first fails or the read
            // failed, and either failure writes the same message.
            if (chkValidate.Checked == true)
            {
                      ok = Pr2obj.PrintText("INVALIDATE",1,1,60, 2,PR2_CHARSET.International1);
                      if (ok == false)
                      {
                         txtPrinterReplay.Text = "Failed to invalidate";
                         txtMicrReplay.Update();
                      }
                   ok = Pr2obj.PrintText(Data, 1, 2, 60, 2, PR2_CHARSET.International1);
                   if (ok == false)
                   {
                       txtPrinterReplay.Text = "Failed to invalidate";
                       txtMicrReplay.Update();
                   }
            }

            
            if (chkAcquisition.Checked == true)
            {
                
                // Front is the fallback when none of the three scanning-mode radios is checked;
                // BttScanFront starts checked.
                ScanningMode = PR2_ScanMode.SCAN_FRONT;
                if (BttScanFront.Checked == true)
                        ScanningMode = PR2_ScanMode.SCAN_FRONT;
                    else   
                        if (BttScanRear.Checked == true)
                            ScanningMode = PR2_ScanMode.SCAN_REAR;
                        else 
                            if (BttScanFrontRear.Checked == true)
                                ScanningMode = PR2_ScanMode.SCAN_FRONT_REAR;
                
               // Writes the image to a fixed path on drive C at 8 bits per pixel and 200 DPI. A
               // return code of zero means success.
               nRetCode = Pr2obj.ScanFull("C:\\MicrValid.bmp",ScanningMode,
                                          PR2_ImageBPP.BITS_PER_PIXEL_8,
                                          PR2_ScanDPI.SC_RESOLUTION_200,
                                          PR2_AcquisitionType.SC_REAR_REVERSE_FRONT_REVERSE,
                                          true);
               // The error branch skips Update, so its text appears at the next normal repaint
               // rather than at once.
               if (nRetCode != 0 )
                   txtPrinterReplay.Text = "Scanning operation error";
               else
               {
                   txtPrinterReplay.Text = "Scanning operation success";
                   txtPrinterReplay.Update();
               }
            }
        }

        /// <summary>
        /// Passes straight to the device with no check of the result.
        /// </summary>
        private void bttEject_Click(object sender, EventArgs e)
        {
            Pr2obj.Eject();
        } 
    }
}
