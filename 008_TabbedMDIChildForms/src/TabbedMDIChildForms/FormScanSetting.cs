/*
 * Dialog that edits the shared scan settings held in Globale: output folder and file name, paper
 * size, MICR type, transfer mode and image file type. The constructor stores whether output goes
 * to a file, and Load fills the controls from Globale and from an INI file. The change handlers of
 * the combo boxes and radio buttons write to Globale as soon as they fire, and the MICR handler
 * also writes to the INI file. Folder, file name and file type reach Globale only through OK,
 * which first checks that the folder exists.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using System.IO;
using Ini;
namespace TabbedMDIChildForms {
    public class FormScanSetting : System.Windows.Forms.Form
    {
        private System.ComponentModel.IContainer components;
        private Label label1;
        private TextBox txtFoldername;
        private Button bttFolderName;
        private TextBox txtFileName;
        private Label label2;
        private Button BttOk;
        private Button bttCancel;
        private ComboBox cmbPaperSize;
        private Label label6;
        private ComboBox cmbMicrSel;
        private Label label7;
        private GroupBox groupBox1;
        private RadioButton rdbSingleImage;
        private RadioButton rdbMultiImage;
        private GroupBox groupBox2;
        private RadioButton rdbTIFF;
        private RadioButton rdbJPEG;
        private RadioButton rdbBMP;
        private ToolTip toolTip1;
        /// <summary>
        /// Set by the constructor and read in Load: when true the file type group is shown and the
        /// transfer mode is fixed to multiple images.
        /// </summary>
        private Boolean ToFile;
        protected override void Dispose(bool disposing)
        {
            // Releases the container that owns the tooltip, then lets the base form dispose the
            // controls.
            if (disposing && components != null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

       
        #region Windows Form Designer generated code
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            this.label1 = new System.Windows.Forms.Label();
            this.txtFoldername = new System.Windows.Forms.TextBox();
            this.bttFolderName = new System.Windows.Forms.Button();
            this.txtFileName = new System.Windows.Forms.TextBox();
            this.label2 = new System.Windows.Forms.Label();
            this.BttOk = new System.Windows.Forms.Button();
            this.bttCancel = new System.Windows.Forms.Button();
            this.cmbPaperSize = new System.Windows.Forms.ComboBox();
            this.label6 = new System.Windows.Forms.Label();
            this.cmbMicrSel = new System.Windows.Forms.ComboBox();
            this.label7 = new System.Windows.Forms.Label();
            this.groupBox1 = new System.Windows.Forms.GroupBox();
            this.rdbSingleImage = new System.Windows.Forms.RadioButton();
            this.rdbMultiImage = new System.Windows.Forms.RadioButton();
            this.groupBox2 = new System.Windows.Forms.GroupBox();
            this.rdbTIFF = new System.Windows.Forms.RadioButton();
            this.rdbJPEG = new System.Windows.Forms.RadioButton();
            this.rdbBMP = new System.Windows.Forms.RadioButton();
            this.toolTip1 = new System.Windows.Forms.ToolTip(this.components);
            this.groupBox1.SuspendLayout();
            this.groupBox2.SuspendLayout();
            this.SuspendLayout();
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.Location = new System.Drawing.Point(6, 15);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(70, 13);
            this.label1.TabIndex = 0;
            this.label1.Text = "Folder Name:";
            // 
            // txtFoldername
            // 
            this.txtFoldername.Location = new System.Drawing.Point(105, 12);
            this.txtFoldername.Name = "txtFoldername";
            this.txtFoldername.Size = new System.Drawing.Size(210, 20);
            this.txtFoldername.TabIndex = 1;
            this.txtFoldername.Text = "c:\\";
            // 
            // bttFolderName
            // 
            this.bttFolderName.Location = new System.Drawing.Point(321, 9);
            this.bttFolderName.Name = "bttFolderName";
            this.bttFolderName.Size = new System.Drawing.Size(75, 23);
            this.bttFolderName.TabIndex = 2;
            this.bttFolderName.Text = "Browse";
            this.bttFolderName.UseVisualStyleBackColor = true;
            this.bttFolderName.Click += new System.EventHandler(this.bttFolderName_Click);
            // 
            // txtFileName
            // 
            this.txtFileName.Location = new System.Drawing.Point(105, 39);
            this.txtFileName.Name = "txtFileName";
            this.txtFileName.Size = new System.Drawing.Size(210, 20);
            this.txtFileName.TabIndex = 3;
            this.txtFileName.Text = "Scan";
            // 
            // label2
            // 
            this.label2.AutoSize = true;
            this.label2.Location = new System.Drawing.Point(6, 42);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(57, 13);
            this.label2.TabIndex = 4;
            this.label2.Text = "File Name:";
            // 
            // BttOk
            // 
            this.BttOk.Location = new System.Drawing.Point(105, 218);
            this.BttOk.Name = "BttOk";
            this.BttOk.Size = new System.Drawing.Size(75, 23);
            this.BttOk.TabIndex = 11;
            this.BttOk.Text = "OK";
            this.BttOk.UseVisualStyleBackColor = true;
            this.BttOk.Click += new System.EventHandler(this.BttOk_Click);
            // 
            // bttCancel
            // 
            this.bttCancel.Location = new System.Drawing.Point(186, 218);
            this.bttCancel.Name = "bttCancel";
            this.bttCancel.Size = new System.Drawing.Size(75, 23);
            this.bttCancel.TabIndex = 12;
            this.bttCancel.Text = "Cancel";
            this.bttCancel.UseVisualStyleBackColor = true;
            this.bttCancel.Click += new System.EventHandler(this.bttCancel_Click);
            // 
            // cmbPaperSize
            // 
            this.cmbPaperSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cmbPaperSize.Enabled = false;
            this.cmbPaperSize.FormattingEnabled = true;
            this.cmbPaperSize.Items.AddRange(new object[] {
            "Letter (8.5x11in)",
            "Legal (8.5x14 in)",
            "US Executive (7.25x10.5 in)",
            "A4 (210x297 mm)",
            "A5 (148x210 mm)",
            "A5L (210x148 mm)",
            "A6 (105x148 mm)",
            "A6L (148x105 mm)",
            "B5 (182x257 mm)",
            "B6 (128x182 mm)",
            "B6L (182x128 mm)",
            "Businness Card (55x91 mm)"});
            this.cmbPaperSize.Location = new System.Drawing.Point(105, 65);
            this.cmbPaperSize.Name = "cmbPaperSize";
            this.cmbPaperSize.Size = new System.Drawing.Size(148, 21);
            this.cmbPaperSize.TabIndex = 14;
            this.cmbPaperSize.SelectedIndexChanged += new System.EventHandler(this.cmbPaperSize_SelectedIndexChanged);
            // 
            // label6
            // 
            this.label6.AutoSize = true;
            this.label6.Location = new System.Drawing.Point(6, 68);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(61, 13);
            this.label6.TabIndex = 13;
            this.label6.Text = "Paper Size:";
            // 
            // cmbMicrSel
            // 
            this.cmbMicrSel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cmbMicrSel.FormattingEnabled = true;
            this.cmbMicrSel.Items.AddRange(new object[] {
            "E13B",
            "CMC7",
            ""});
            this.cmbMicrSel.Location = new System.Drawing.Point(105, 102);
            this.cmbMicrSel.Name = "cmbMicrSel";
            this.cmbMicrSel.Size = new System.Drawing.Size(148, 21);
            this.cmbMicrSel.TabIndex = 16;
            this.cmbMicrSel.SelectedIndexChanged += new System.EventHandler(this.cmbMicrSel_SelectedIndexChanged);
            // 
            // label7
            // 
            this.label7.AutoSize = true;
            this.label7.Location = new System.Drawing.Point(6, 105);
            this.label7.Name = "label7";
            this.label7.Size = new System.Drawing.Size(51, 13);
            this.label7.TabIndex = 15;
            this.label7.Text = "Micr rec.:";
            // 
            // groupBox1
            // 
            this.groupBox1.Controls.Add(this.rdbSingleImage);
            this.groupBox1.Controls.Add(this.rdbMultiImage);
            this.groupBox1.Location = new System.Drawing.Point(105, 134);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(201, 46);
            this.groupBox1.TabIndex = 17;
            this.groupBox1.TabStop = false;
            this.groupBox1.Text = "Transfer Mode";
            // 
            // rdbSingleImage
            // 
            this.rdbSingleImage.AutoSize = true;
            this.rdbSingleImage.Location = new System.Drawing.Point(109, 19);
            this.rdbSingleImage.Name = "rdbSingleImage";
            this.rdbSingleImage.Size = new System.Drawing.Size(86, 17);
            this.rdbSingleImage.TabIndex = 1;
            this.rdbSingleImage.Text = "Single Image";
            this.rdbSingleImage.UseVisualStyleBackColor = true;
            this.rdbSingleImage.CheckedChanged += new System.EventHandler(this.rdbSingleImage_CheckedChanged);
            // 
            // rdbMultiImage
            // 
            this.rdbMultiImage.AutoSize = true;
            this.rdbMultiImage.Checked = true;
            this.rdbMultiImage.Location = new System.Drawing.Point(6, 19);
            this.rdbMultiImage.Name = "rdbMultiImage";
            this.rdbMultiImage.Size = new System.Drawing.Size(93, 17);
            this.rdbMultiImage.TabIndex = 0;
            this.rdbMultiImage.TabStop = true;
            this.rdbMultiImage.Text = "Multiple Image";
            this.rdbMultiImage.UseVisualStyleBackColor = true;
            this.rdbMultiImage.CheckedChanged += new System.EventHandler(this.rdbMultiImage_CheckedChanged);
            // 
            // groupBox2
            // 
            this.groupBox2.Controls.Add(this.rdbTIFF);
            this.groupBox2.Controls.Add(this.rdbJPEG);
            this.groupBox2.Controls.Add(this.rdbBMP);
            this.groupBox2.Location = new System.Drawing.Point(324, 39);
            this.groupBox2.Name = "groupBox2";
            this.groupBox2.Size = new System.Drawing.Size(84, 141);
            this.groupBox2.TabIndex = 18;
            this.groupBox2.TabStop = false;
            this.groupBox2.Text = "File Type";
            // 
            // rdbTIFF
            // 
            this.rdbTIFF.AutoSize = true;
            this.rdbTIFF.Location = new System.Drawing.Point(7, 95);
            this.rdbTIFF.Name = "rdbTIFF";
            this.rdbTIFF.Size = new System.Drawing.Size(47, 17);
            this.rdbTIFF.TabIndex = 2;
            this.rdbTIFF.TabStop = true;
            this.rdbTIFF.Text = "TIFF";
            this.toolTip1.SetToolTip(this.rdbTIFF, "Only for Black and White Scans");
            this.rdbTIFF.UseVisualStyleBackColor = true;
            // 
            // rdbJPEG
            // 
            this.rdbJPEG.AutoSize = true;
            this.rdbJPEG.Location = new System.Drawing.Point(7, 62);
            this.rdbJPEG.Name = "rdbJPEG";
            this.rdbJPEG.Size = new System.Drawing.Size(52, 17);
            this.rdbJPEG.TabIndex = 1;
            this.rdbJPEG.TabStop = true;
            this.rdbJPEG.Text = "JPEG";
            this.rdbJPEG.UseVisualStyleBackColor = true;
            // 
            // rdbBMP
            // 
            this.rdbBMP.AutoSize = true;
            this.rdbBMP.Checked = true;
            this.rdbBMP.Location = new System.Drawing.Point(7, 30);
            this.rdbBMP.Name = "rdbBMP";
            this.rdbBMP.Size = new System.Drawing.Size(48, 17);
            this.rdbBMP.TabIndex = 0;
            this.rdbBMP.TabStop = true;
            this.rdbBMP.Text = "BMP";
            this.rdbBMP.UseVisualStyleBackColor = true;
            // 
            // FormScanSetting
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(420, 253);
            this.ControlBox = false;
            this.Controls.Add(this.groupBox2);
            this.Controls.Add(this.groupBox1);
            this.Controls.Add(this.cmbMicrSel);
            this.Controls.Add(this.label7);
            this.Controls.Add(this.cmbPaperSize);
            this.Controls.Add(this.label6);
            this.Controls.Add(this.bttCancel);
            this.Controls.Add(this.BttOk);
            this.Controls.Add(this.label2);
            this.Controls.Add(this.txtFileName);
            this.Controls.Add(this.bttFolderName);
            this.Controls.Add(this.txtFoldername);
            this.Controls.Add(this.label1);
            this.Name = "FormScanSetting";
            this.Text = "Scan Setting";
            this.Load += new System.EventHandler(this.FormScanSetting_Load);
            this.groupBox1.ResumeLayout(false);
            this.groupBox1.PerformLayout();
            this.groupBox2.ResumeLayout(false);
            this.groupBox2.PerformLayout();
            this.ResumeLayout(false);
            this.PerformLayout();

        }
        #endregion

        /// <summary>
        /// ToFile is stored before InitializeComponent, and Load reads it later, when the form is
        /// first shown.
        /// </summary>
        public FormScanSetting(bool ToFilein)
        {
            ToFile = ToFilein;
            InitializeComponent();
        }
        private void BttOk_Click(object sender, EventArgs e)
        {
            // An empty or mistyped path fails this check, so the dialog stays open and Globale
            // keeps its previous folder and name.
            if (!Directory.Exists(txtFoldername.Text))
            {
                MessageBox.Show("Folder doesn't exist, please select a valid folder");
                return;
            }
            Globale.DesiredFolderName = txtFoldername.Text;
            Globale.DesiredFileName = txtFileName.Text;

            // The three buttons share a group box, and one of them stays checked from the designer
            // default or from Load, so FileType is overwritten here even when the group is hidden.
            if (rdbBMP.Checked)
            {
                Globale.FileType = (int)TwainLib.TwFF.BMP;
            }
            if (rdbJPEG.Checked)
            {
                Globale.FileType = (int)TwainLib.TwFF.JFIF;
            }
            if (rdbTIFF.Checked)
            {
                Globale.FileType = (int)TwainLib.TwFF.TIFF;
            }
            this.DialogResult = DialogResult.OK;
            this.Close();
        }

        private void bttCancel_Click(object sender, EventArgs e)
        {
            this.DialogResult = DialogResult.Cancel;
            this.Close();
        }

        private void FormScanSetting_Load(object sender, EventArgs e)
        {
            // The same INI path is built again in cmbMicrSel_SelectedIndexChanged, so both places
            // must change together.
            string FileTw = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) + "\\Midetia\\printers\\Pr2\\TWAIN\\Pr2Tw.ini";
            IniFile Pr2fileTw = new IniFile(FileTw);
            string pdialogFolder = Environment.GetFolderPath(Environment.SpecialFolder.MyPictures);
            string ssname = "ScanImage";

            // These two checks fill Globale with defaults first, so the copies from Globale into
            // the text boxes a few lines below show the defaults on first use.
            if (Globale.DesiredFileName == "" || Globale.DesiredFileName == null)
            {
                txtFileName.Text = ssname;
                Globale.DesiredFileName = ssname;
            }
            if (Globale.DesiredFolderName == "" || Globale.DesiredFolderName == null)
            {
                txtFoldername.Text = pdialogFolder;
                Globale.DesiredFolderName = pdialogFolder;
            }
            // Setting the index raises cmbPaperSize_SelectedIndexChanged even though the box is
            // disabled, so each load resets the paper size to A4, which gives 21 and 30.
            cmbPaperSize.SelectedIndex = 3;
            txtFileName.Text = Globale.DesiredFileName;
            txtFoldername.Text = Globale.DesiredFolderName;
            if (Globale.TransCount)
            {
                rdbMultiImage.Checked = true;
                rdbSingleImage.Checked = false;
            }
            else
            {
                rdbSingleImage.Checked = true;
                rdbMultiImage.Checked = false;
            }
            // Writing to file forces multiple-image transfer, and the handlers that fire here set
            // TransCount to true.
            if (ToFile)
            {
                rdbSingleImage.Checked = false;
            	rdbMultiImage.Checked = true;
                rdbSingleImage.Enabled = false;
                groupBox2.Visible = true;
            }
            if (!ToFile)
            {
            	groupBox2.Visible = false;
            }


            // When MICR is off the combo is left with no selection. When it is on, setting the
            // index raises cmbMicrSel_SelectedIndexChanged, which writes the same value back. An
            // INI value other than "1" or "2" selects the empty entry, and its handler then sets
            // MicrEnable to false.
            if (Globale.MicrEnable)
            {
                string Micr = Pr2fileTw.IniReadValue("COMMON", "MICR_TYPE");
                switch (Micr)
                {
                    case "1":
                        cmbMicrSel.SelectedIndex = 0;
                        break;
                    case "2":
                        cmbMicrSel.SelectedIndex = 1;
                        break;
                    default:
                        cmbMicrSel.SelectedIndex = 2;
                        break;
                }
            }
            // Cases 0, 2 and 4 select TIFF, BMP and JPEG, the codes BttOk_Click stores. Any other
            // value leaves the designer default, BMP, checked.
            switch (Globale.FileType)
            {
                case 0:
                    rdbTIFF.Checked = true;
                    break;
                case 1:
                    break;
                case 2:
                    rdbBMP.Checked = true;
                    break;
                case 3:
                    break;
                case 4:
                    rdbJPEG.Checked = true;
                    break;
                default:
                    break;
            }

        }

        /// <summary>
        /// Stores roughly the label's width and length in centimetres. For example, "A4 (210x297
        /// mm)" gives 21 and 30, and "Letter (8.5x11in)" gives 21 and 28. An unmatched text falls
        /// back to A4.
        /// </summary>
        private void cmbPaperSize_SelectedIndexChanged(object sender, EventArgs e)
        {
            switch (cmbPaperSize.Text)
            {
                case "Letter (8.5x11in)":
                    Globale.SelectPaperFormatLarghezza = 21;
                    Globale.SelectPaperFormatLunghezza = 28;
                    break;
                case "Legal (8.5x14 in)":
                    Globale.SelectPaperFormatLarghezza = 21;
                    Globale.SelectPaperFormatLunghezza = 35;
                    break;
                case "US Executive (7.25x10.5 in)":
                    Globale.SelectPaperFormatLarghezza = 19;
                    Globale.SelectPaperFormatLunghezza = 26;
                    break;
                case "A4 (210x297 mm)":
                    Globale.SelectPaperFormatLarghezza = 21;
                    Globale.SelectPaperFormatLunghezza = 30;
                    break;
                case "A5 (148x210 mm)":
                    Globale.SelectPaperFormatLarghezza = 15;
                    Globale.SelectPaperFormatLunghezza = 21;
                    break;
                case "A5L (210x148 mm)":
                    Globale.SelectPaperFormatLarghezza = 21;
                    Globale.SelectPaperFormatLunghezza = 15;
                    break;
                case "A6 (105x148 mm)":
                    Globale.SelectPaperFormatLarghezza = 10;
                    Globale.SelectPaperFormatLunghezza = 14;
                    break;
                case "A6L (148x105 mm)":
                    Globale.SelectPaperFormatLarghezza = 15;
                    Globale.SelectPaperFormatLunghezza = 10;
                    break;
                case "B5 (182x257 mm)":
                    Globale.SelectPaperFormatLarghezza = 18;
                    Globale.SelectPaperFormatLunghezza = 26;
                    break;
                case "B6 (128x182 mm)":
                    Globale.SelectPaperFormatLarghezza = 12;
                    Globale.SelectPaperFormatLunghezza = 18;
                    break;
                case "B6L (182x128 mm)":
                    Globale.SelectPaperFormatLarghezza = 18;
                    Globale.SelectPaperFormatLunghezza = 13;
                    break;
                case "Businness Card (55x91 mm)":
                    Globale.SelectPaperFormatLarghezza = 5;
                    Globale.SelectPaperFormatLunghezza = 9;
                    break;
                default:
                    Globale.SelectPaperFormatLarghezza = 21;
                    Globale.SelectPaperFormatLunghezza = 30;
                    break;
            }
        }

        private void cmbMicrSel_SelectedIndexChanged(object sender, EventArgs e)
        {
            string FileTw = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) + "\\Midetia\\printers\\Pr2\\TWAIN\\Pr2Tw.ini";
            IniFile Pr2fileTw = new IniFile(FileTw);
            // The empty third entry reaches the default case: it turns MICR off in Globale but
            // leaves the INI value as it was.
            switch (cmbMicrSel.Text)
            {
                case "CMC7":
                    Pr2fileTw.IniWriteValue("COMMON", "MICR_TYPE", "2");
                    Globale.MicrEnable = true;
                    break;
                case "E13B":
                    Pr2fileTw.IniWriteValue("COMMON", "MICR_TYPE", "1");
                    Globale.MicrEnable = true;
                    break;
                default:
                    Globale.MicrEnable = false;
                    break;
            }
        }

        private void bttFolderName_Click(object sender, EventArgs e)
        {
            FolderBrowserDialog folderBrowserDialog1 = new FolderBrowserDialog();
            folderBrowserDialog1.ShowNewFolderButton = true;
            // With no earlier folder the browser opens at My Computer; otherwise it starts at the
            // stored folder.
            if (Globale.DesiredFolderName == "")
            {
            folderBrowserDialog1.RootFolder = System.Environment.SpecialFolder.MyComputer;
            }
            else
            {
            	folderBrowserDialog1.SelectedPath = Globale.DesiredFolderName;
            }
            // Show the FolderBrowserDialog.
            System.Windows.Forms.DialogResult result = folderBrowserDialog1.ShowDialog();
            if (result == DialogResult.OK)
            {
            	// Only the text box changes here; Globale takes the folder when OK passes the
            	// Directory.Exists check.
            	txtFoldername.Text = folderBrowserDialog1.SelectedPath;
            }
        }

        /// <summary>
        /// Runs on every change of Checked, whether the button becomes checked or unchecked, and
        /// sets both flags without reading Checked.
        /// </summary>
        private void rdbMultiImage_CheckedChanged(object sender, EventArgs e)
        {
            Globale.TransCount = true;
            Globale.SingleImage = false;
        }

        /// <summary>
        /// Like the handler above, this sets the flags on any change of Checked, so the handler
        /// that fires last decides the final values of TransCount and SingleImage.
        /// </summary>
        private void rdbSingleImage_CheckedChanged(object sender, EventArgs e)
        {
            Globale.TransCount = false;
            Globale.SingleImage = true;
        }
    }
}
