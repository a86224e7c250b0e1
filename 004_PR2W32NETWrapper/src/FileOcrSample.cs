/*
 * Windows Forms dialog that opens a bitmap from disk and passes it to the OL image-processing
 * library, which either reads an OCR code line from it or saves it as a converted, rescaled or
 * rotated file. Open File calls OL_Init and OL_Set_Models_Path, then enables Process. Process and
 * Save File each hand the library the path held in txtFileName, so Open File must succeed before
 * either can be used. txtOcrType carries the OCR type name from the Ocr type button to Process.
 * Exit calls OL_Free and then closes the form.
 */
using System;
using System.Windows.Forms;
using Midetia.Banking.WrapperPr2;
using IMAGEPROCAPI = TabbedMDIChildForms.OL_ImageProc_Class;
using System.ComponentModel;
using System.Drawing;
using System.Linq;
using System.Text;

namespace PR2W32_NETWrapper
{
    public class FileOcrSample : System.Windows.Forms.Form
    {
        /// <summary>
        /// Device wrapper supplied by the caller; in this form only button1_Click uses it, to
        /// eject.
        /// </summary>
        private Pr2_Class Pr2obj;
        private System.Windows.Forms.Label label1;
        private System.Windows.Forms.TextBox TxtPrinterReplay;
        private System.Windows.Forms.GroupBox groupBox2;
        private System.Windows.Forms.Button BttScan;
        private System.Windows.Forms.Button BttExit;
        private System.Windows.Forms.TextBox TxtNameFile;
        private System.Windows.Forms.Label label6;
        private System.Windows.Forms.Button BttModelPath;
        private System.Windows.Forms.Label label7;
        private System.Windows.Forms.TextBox txtOcrType;
        private System.Windows.Forms.TextBox txtCodeLine;
        private System.Windows.Forms.Label label8;
        private System.Windows.Forms.RadioButton radResizeNone;
        private System.Windows.Forms.RadioButton rdbRescale75;
        private System.Windows.Forms.RadioButton rdbRescale50;
        private System.Windows.Forms.RadioButton rdbRescale25;
        private System.Windows.Forms.GroupBox groupBox1;
        private System.Windows.Forms.RadioButton rdbRot180;
        private System.Windows.Forms.RadioButton rdbRot90;
        private System.Windows.Forms.RadioButton rdbRotNone;
        private System.Windows.Forms.RadioButton rdbRot270;
        private System.Windows.Forms.Button bttOpenFile;
        private System.Windows.Forms.TextBox txtFileName;
        private System.Windows.Forms.Label label2;
        private System.Windows.Forms.Button bttSaveFile;
        private System.Windows.Forms.RadioButton rdb254DPI;
        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;
        
	////////////////////////////////////////////////////////////////////////////
        public FileOcrSample(Pr2_Class PR2API)
        {
            Pr2obj = PR2API;
            InitializeComponent();
            // Default output name in the user's Pictures folder; nothing else in this form reads
            // TxtNameFile.
            TxtNameFile.Text = Environment.GetFolderPath(Environment.SpecialFolder.MyPictures) + "\\ScanPicture";
        }


        ////////////////////////////////////////////////////////////////////////////
        private void BttScan_Click(System.Object sender, System.EventArgs e)
        {
           
            int ret;
            // Buffers the library fills with the code line and its confidence data; their
            // capacities bound what can be returned.
            StringBuilder CodeLine= new StringBuilder(512);
            StringBuilder CodeLineConfidence = new StringBuilder(10000);

            TxtPrinterReplay.Text = "Please Wait";
            // Update repaints the box now, so "Please Wait" shows before the blocking library
            // calls start.
            TxtPrinterReplay.Update();

            // The type name is both set and made active, from txtOcrType: either the default
            // OCRB_NEW or a name chosen through BttModelPath_Click. These return codes are
            // overwritten without being checked.
            ret =IMAGEPROCAPI.OL_Set_OCR_Type(txtOcrType.Text);
            ret = IMAGEPROCAPI.OL_Set_Active_OCR_Type(txtOcrType.Text);

            // The path comes from bttOpenFile_Click; BttScan starts disabled and is enabled only
            // there, so a file has been chosen by now.
            ret = IMAGEPROCAPI.OL_Put_File(this.txtFileName.Text);
			int CodeLineCount = 0;
            ret = IMAGEPROCAPI.OL_Get_ExOCR(CodeLine, CodeLineConfidence,ref CodeLineCount);

            if (ret != 0)
               CodeLine.Append("");

            txtCodeLine.Text = CodeLine.ToString();
            // The confidence text follows the label "Confidenza" with no separator.
            MessageBox.Show("Confidenza" + CodeLineConfidence.ToString());
        }
        ////////////////////////////////////////////////////////////////////////////
        private void BttExit_Click(System.Object sender, System.EventArgs e)
        {
            int ret;
        
            // Releases the library before closing; with ControlBox set to false there is no
            // title-bar close box, so this button is the only way out of the form.
            ret = IMAGEPROCAPI.OL_Free();
            this.Close();
        }
        ////////////////////////////////////////////////////////////////////////////
        private void button1_Click(object sender, EventArgs e)
        {
            Pr2obj.Eject();
        }
        ////////////////////////////////////////////////////////////////////////////
        private void BttModelPath_Click(System.Object sender, System.EventArgs e)
        {
            // Takes the OCR type name from the chosen .tif file's name, not from its contents.
            OpenFileDialog openFileDialog1 = new OpenFileDialog();
            string[] FileNameElems, OcrTypeElement;
            char[] separators = new char[1];

            // Starts browsing in the folder that holds the executable.
            openFileDialog1.InitialDirectory = System.IO.Path.GetDirectoryName(System.Windows.Forms.Application.ExecutablePath); ;
            openFileDialog1.Filter = "tif files (*.tif)|*.tif";
            openFileDialog1.FilterIndex = 1;
            openFileDialog1.RestoreDirectory = true;

            if (openFileDialog1.ShowDialog() == DialogResult.OK)
            {
                string FileNameLoad = openFileDialog1.FileName;
                // Splitting on both slash kinds and taking the last element gives the bare file
                // name, e.g. "C:\App\Modelli\OCRB_NEW.tif" gives "OCRB_NEW.tif".
                FileNameElems = FileNameLoad.Split('\\', '/');
                int Offset = FileNameElems.Length;
                string TifFileName = FileNameElems[Offset - 1];
                separators[0] = '.';
                // Only the part before the first dot is kept: "OCRB_NEW.tif" gives "OCRB_NEW", and
                // "a.b.tif" would give "a".
                OcrTypeElement = TifFileName.Split(separators);
                txtOcrType.Text = OcrTypeElement[0];
            }
        }

        ////////////////////////////////////////////////////////////////////////////
        private void bttOpenFile_Click(System.Object sender, System.EventArgs e)
        {
            int ret;
            OpenFileDialog openFileDialog1 = new OpenFileDialog();

            openFileDialog1.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyPictures); ;
            openFileDialog1.Filter = "bmp files (*.bmp)|*.bmp";
            openFileDialog1.FilterIndex = 1;
            openFileDialog1.RestoreDirectory = true;

            if (openFileDialog1.ShowDialog() == DialogResult.OK)
            {
                txtFileName.Text = openFileDialog1.FileName;

                string CopyRight = null;
                ret = IMAGEPROCAPI.OL_Init(CopyRight);
                if (ret == 0)
                {
                    // The path is built from the process's current directory, which can differ
                    // from the executable's folder used by BttModelPath_Click.
                    string ModelPath = System.Environment.CurrentDirectory + "\\Modelli";
                    ret = IMAGEPROCAPI.OL_Set_Models_Path(ModelPath);
                    if (ret != 0)
                    {
                        TxtPrinterReplay.Text = "MODELS_ERROR";
                        return;
                    }
                }
                // Process is enabled whenever a file was chosen, unless setting the models path
                // failed; a non-zero OL_Init result does not stop it.
                BttScan.Enabled = true;
            }
        }
        ////////////////////////////////////////////////////////////////////////////
        private void bttSaveFile_Click(System.Object sender, System.EventArgs e)
        {
            int ret;
            SaveFileDialog saveFileDialog1 = new SaveFileDialog();
            // Nine entries; FilterIndex is 1-based and matches the switch cases below. The three
            // TIFF variants share the *.tif extension, so only the index tells them apart.
            saveFileDialog1.Filter = "JPEG Image|*.jpg|" +
            "BITMAP Image|*.bmp|" +
            "PDF Image|*.pdf|" +
            "TIFF Group IV|*.tif|" +
            "TIFF JPEG TechNote 2|*.tif|" +
            "TIFF PACKED BITS|*.tif|" +
            "TIFF LZW|*.tif|" +
            "PNG Image|*.png|" +
            "JPEG 200 Image|*.jp2";

            saveFileDialog1.Title = "Save an Image File";
            // The dialog result is ignored; a cancelled dialog leaves FileName empty, which the
            // next check catches.
            saveFileDialog1.ShowDialog();

            if (saveFileDialog1.FileName != "")
            {
                // The file is passed to the library again on every save, so each save works from
                // the opened file and not from the output of an earlier save.
                ret = IMAGEPROCAPI.OL_Put_File(this.txtFileName.Text);
                if (ret != 0)
                {
                    TxtPrinterReplay.Text = "Put file error";
                    return;
                }
                // These four buttons share groupBox2 with radResizeNone, so at most one of them is
                // checked and at most one rescale or DPI call runs; "none" runs none.
                if (rdbRescale25.Checked == true)
                    IMAGEPROCAPI.OL_Rescale(49152, 49152, 0);
                if (rdbRescale50.Checked == true)
                    IMAGEPROCAPI.OL_Rescale(32768, 32768, 0);
                if (rdbRescale75.Checked == true)
                    IMAGEPROCAPI.OL_Rescale(16384, 16384, 0);
                if (rdb254DPI.Checked == true)
                    IMAGEPROCAPI.OL_SetDPI(254, 254);

                // Each filter entry selects a conversion code, all with 75 as the second argument;
                // an index outside 1 to 9 skips this step.
                switch(saveFileDialog1.FilterIndex)
                {
                   case 1:
                      IMAGEPROCAPI.OL_Set_Conv_Type(-2, 75);	
                      break;
                    case 2:
                      IMAGEPROCAPI.OL_Set_Conv_Type(-10, 75);	
                      break;
                    case 3:
                      IMAGEPROCAPI.OL_Set_Conv_Type(-3, 75);
                      break;
                    case 4:
                      IMAGEPROCAPI.OL_Set_Conv_Type(4, 75);	
                      break;
                    case 5:
                      IMAGEPROCAPI.OL_Set_Conv_Type(7,75);
                      break;
                    case 6:
                      IMAGEPROCAPI.OL_Set_Conv_Type(32773, 75);
                      break;
                    case 7:
                      IMAGEPROCAPI.OL_Set_Conv_Type(5, 75);
                      break;
                    case 8:
                      IMAGEPROCAPI.OL_Set_Conv_Type(-6, 75);
                      break;
                    case 9:
                      IMAGEPROCAPI.OL_Set_Conv_Type(-8, 75);
                      break;
                 }
                 // The rotation buttons share groupBox1, so at most one rotation applies. It runs
                 // after the rescale and the conversion setting, just before the save.
                 if (rdbRot90.Checked == true)
                    IMAGEPROCAPI.OL_Rotation(90);
                 if (rdbRot180.Checked == true)
                    IMAGEPROCAPI.OL_Rotation(180);
                 if (rdbRot270.Checked == true)
                    IMAGEPROCAPI.OL_Rotation(270);

                 // Only return codes 0 and 1 change the status text; any other code leaves the
                 // previous text in place.
                 ret = IMAGEPROCAPI.OL_Save_File(saveFileDialog1.FileName);
                 if (ret == 0)
                     TxtPrinterReplay.Text = "Success";
                 else if (ret == 1)
                     TxtPrinterReplay.Text = "Invalid file type";
            }  
        }
#region Component Designer generated code
        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            // components holds designer-created components; the child controls are disposed
            // through base.Dispose.
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }
        /////////////////////////////////////////////////////////////////////////////
        private void InitializeComponent()
        {
            this.label1 = new System.Windows.Forms.Label();
            this.TxtPrinterReplay = new System.Windows.Forms.TextBox();
            this.groupBox2 = new System.Windows.Forms.GroupBox();
            this.rdbRescale75 = new System.Windows.Forms.RadioButton();
            this.rdbRescale50 = new System.Windows.Forms.RadioButton();
            this.rdbRescale25 = new System.Windows.Forms.RadioButton();
            this.radResizeNone = new System.Windows.Forms.RadioButton();
            this.BttScan = new System.Windows.Forms.Button();
            this.BttExit = new System.Windows.Forms.Button();
            this.TxtNameFile = new System.Windows.Forms.TextBox();
            this.label6 = new System.Windows.Forms.Label();
            this.BttModelPath = new System.Windows.Forms.Button();
            this.label7 = new System.Windows.Forms.Label();
            this.txtOcrType = new System.Windows.Forms.TextBox();
            this.txtCodeLine = new System.Windows.Forms.TextBox();
            this.label8 = new System.Windows.Forms.Label();
            this.groupBox1 = new System.Windows.Forms.GroupBox();
            this.rdbRot270 = new System.Windows.Forms.RadioButton();
            this.rdbRot180 = new System.Windows.Forms.RadioButton();
            this.rdbRot90 = new System.Windows.Forms.RadioButton();
            this.rdbRotNone = new System.Windows.Forms.RadioButton();
            this.bttOpenFile = new System.Windows.Forms.Button();
            this.txtFileName = new System.Windows.Forms.TextBox();
            this.label2 = new System.Windows.Forms.Label();
            this.bttSaveFile = new System.Windows.Forms.Button();
            this.rdb254DPI = new System.Windows.Forms.RadioButton();
            this.groupBox2.SuspendLayout();
            this.groupBox1.SuspendLayout();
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
            this.groupBox2.Controls.Add(this.rdb254DPI);
            this.groupBox2.Controls.Add(this.rdbRescale75);
            this.groupBox2.Controls.Add(this.rdbRescale50);
            this.groupBox2.Controls.Add(this.rdbRescale25);
            this.groupBox2.Controls.Add(this.radResizeNone);
            this.groupBox2.Location = new System.Drawing.Point(379, 9);
            this.groupBox2.Name = "groupBox2";
            this.groupBox2.Size = new System.Drawing.Size(118, 138);
            this.groupBox2.TabIndex = 2;
            this.groupBox2.TabStop = false;
            this.groupBox2.Text = "Image Dpi Rescale";
            // 
            // rdbRescale75
            // 
            this.rdbRescale75.AutoSize = true;
            this.rdbRescale75.Location = new System.Drawing.Point(7, 91);
            this.rdbRescale75.Name = "rdbRescale75";
            this.rdbRescale75.Size = new System.Drawing.Size(87, 17);
            this.rdbRescale75.TabIndex = 3;
            this.rdbRescale75.TabStop = true;
            this.rdbRescale75.Text = "Rescale 75%";
            this.rdbRescale75.UseVisualStyleBackColor = true;
            // 
            // rdbRescale50
            // 
            this.rdbRescale50.AutoSize = true;
            this.rdbRescale50.Location = new System.Drawing.Point(7, 67);
            this.rdbRescale50.Name = "rdbRescale50";
            this.rdbRescale50.Size = new System.Drawing.Size(87, 17);
            this.rdbRescale50.TabIndex = 2;
            this.rdbRescale50.TabStop = true;
            this.rdbRescale50.Text = "Rescale 50%";
            this.rdbRescale50.UseVisualStyleBackColor = true;
            // 
            // rdbRescale25
            // 
            this.rdbRescale25.AutoSize = true;
            this.rdbRescale25.Location = new System.Drawing.Point(7, 43);
            this.rdbRescale25.Name = "rdbRescale25";
            this.rdbRescale25.Size = new System.Drawing.Size(87, 17);
            this.rdbRescale25.TabIndex = 1;
            this.rdbRescale25.TabStop = true;
            this.rdbRescale25.Text = "Rescale 25%";
            this.rdbRescale25.UseVisualStyleBackColor = true;
            // 
            // radResizeNone
            // 
            this.radResizeNone.AutoSize = true;
            this.radResizeNone.Checked = true;
            this.radResizeNone.Location = new System.Drawing.Point(7, 19);
            this.radResizeNone.Name = "radResizeNone";
            this.radResizeNone.Size = new System.Drawing.Size(49, 17);
            this.radResizeNone.TabIndex = 0;
            this.radResizeNone.TabStop = true;
            this.radResizeNone.Text = "none";
            this.radResizeNone.UseVisualStyleBackColor = true;
            // 
            // BttScan
            // 
            this.BttScan.Enabled = false;
            this.BttScan.Location = new System.Drawing.Point(9, 272);
            this.BttScan.Name = "BttScan";
            this.BttScan.Size = new System.Drawing.Size(102, 23);
            this.BttScan.TabIndex = 9;
            this.BttScan.Text = "Process";
            this.BttScan.UseVisualStyleBackColor = true;
            this.BttScan.Click += new System.EventHandler(this.BttScan_Click);
            // 
            // BttExit
            // 
            this.BttExit.Location = new System.Drawing.Point(568, 272);
            this.BttExit.Name = "BttExit";
            this.BttExit.Size = new System.Drawing.Size(75, 23);
            this.BttExit.TabIndex = 11;
            this.BttExit.Text = "Exit";
            this.BttExit.UseVisualStyleBackColor = true;
            this.BttExit.Click += new System.EventHandler(this.BttExit_Click);
            // 
            // TxtNameFile
            // 
            this.TxtNameFile.Location = new System.Drawing.Point(9, 237);
            this.TxtNameFile.Name = "TxtNameFile";
            this.TxtNameFile.Size = new System.Drawing.Size(634, 20);
            this.TxtNameFile.TabIndex = 13;
            // 
            // label6
            // 
            this.label6.AutoSize = true;
            this.label6.Location = new System.Drawing.Point(6, 221);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(180, 13);
            this.label6.TabIndex = 14;
            this.label6.Text = "File Name where the scan are saved";
            // 
            // BttModelPath
            // 
            this.BttModelPath.Location = new System.Drawing.Point(8, 138);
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
            this.label7.Location = new System.Drawing.Point(97, 143);
            this.label7.Name = "label7";
            this.label7.Size = new System.Drawing.Size(90, 13);
            this.label7.TabIndex = 22;
            this.label7.Text = "Selected ocr type";
            // 
            // txtOcrType
            // 
            this.txtOcrType.Location = new System.Drawing.Point(193, 141);
            this.txtOcrType.Name = "txtOcrType";
            this.txtOcrType.ReadOnly = true;
            this.txtOcrType.Size = new System.Drawing.Size(148, 20);
            this.txtOcrType.TabIndex = 23;
            this.txtOcrType.Text = "OCRB_NEW";
            // 
            // txtCodeLine
            // 
            this.txtCodeLine.Location = new System.Drawing.Point(8, 188);
            this.txtCodeLine.Name = "txtCodeLine";
            this.txtCodeLine.ReadOnly = true;
            this.txtCodeLine.Size = new System.Drawing.Size(634, 20);
            this.txtCodeLine.TabIndex = 24;
            // 
            // label8
            // 
            this.label8.AutoSize = true;
            this.label8.Location = new System.Drawing.Point(6, 172);
            this.label8.Name = "label8";
            this.label8.Size = new System.Drawing.Size(55, 13);
            this.label8.TabIndex = 25;
            this.label8.Text = "Code Line";
            // 
            // groupBox1
            // 
            this.groupBox1.Controls.Add(this.rdbRot270);
            this.groupBox1.Controls.Add(this.rdbRot180);
            this.groupBox1.Controls.Add(this.rdbRot90);
            this.groupBox1.Controls.Add(this.rdbRotNone);
            this.groupBox1.Location = new System.Drawing.Point(503, 9);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(118, 138);
            this.groupBox1.TabIndex = 26;
            this.groupBox1.TabStop = false;
            this.groupBox1.Text = "Image Rotation";
            // 
            // rdbRot270
            // 
            this.rdbRot270.AutoSize = true;
            this.rdbRot270.Location = new System.Drawing.Point(7, 91);
            this.rdbRot270.Name = "rdbRot270";
            this.rdbRot270.Size = new System.Drawing.Size(79, 17);
            this.rdbRot270.TabIndex = 3;
            this.rdbRot270.TabStop = true;
            this.rdbRot270.Text = "270 degree";
            this.rdbRot270.UseVisualStyleBackColor = true;
            // 
            // rdbRot180
            // 
            this.rdbRot180.AutoSize = true;
            this.rdbRot180.Location = new System.Drawing.Point(7, 67);
            this.rdbRot180.Name = "rdbRot180";
            this.rdbRot180.Size = new System.Drawing.Size(79, 17);
            this.rdbRot180.TabIndex = 2;
            this.rdbRot180.TabStop = true;
            this.rdbRot180.Text = "180 degree";
            this.rdbRot180.UseVisualStyleBackColor = true;
            // 
            // rdbRot90
            // 
            this.rdbRot90.AutoSize = true;
            this.rdbRot90.Location = new System.Drawing.Point(7, 43);
            this.rdbRot90.Name = "rdbRot90";
            this.rdbRot90.Size = new System.Drawing.Size(73, 17);
            this.rdbRot90.TabIndex = 1;
            this.rdbRot90.TabStop = true;
            this.rdbRot90.Text = "90 degree";
            this.rdbRot90.UseVisualStyleBackColor = true;
            // 
            // rdbRotNone
            // 
            this.rdbRotNone.AutoSize = true;
            this.rdbRotNone.Checked = true;
            this.rdbRotNone.Location = new System.Drawing.Point(6, 19);
            this.rdbRotNone.Name = "rdbRotNone";
            this.rdbRotNone.Size = new System.Drawing.Size(51, 17);
            this.rdbRotNone.TabIndex = 0;
            this.rdbRotNone.TabStop = true;
            this.rdbRotNone.Text = "None";
            this.rdbRotNone.UseVisualStyleBackColor = true;
            // 
            // bttOpenFile
            // 
            this.bttOpenFile.Location = new System.Drawing.Point(9, 54);
            this.bttOpenFile.Name = "bttOpenFile";
            this.bttOpenFile.Size = new System.Drawing.Size(75, 23);
            this.bttOpenFile.TabIndex = 27;
            this.bttOpenFile.Text = "Open File";
            this.bttOpenFile.UseVisualStyleBackColor = true;
            this.bttOpenFile.Click += new System.EventHandler(this.bttOpenFile_Click);
            // 
            // txtFileName
            // 
            this.txtFileName.Location = new System.Drawing.Point(9, 100);
            this.txtFileName.Name = "txtFileName";
            this.txtFileName.ReadOnly = true;
            this.txtFileName.Size = new System.Drawing.Size(332, 20);
            this.txtFileName.TabIndex = 28;
            // 
            // label2
            // 
            this.label2.AutoSize = true;
            this.label2.Location = new System.Drawing.Point(9, 84);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(62, 13);
            this.label2.TabIndex = 29;
            this.label2.Text = "File opened";
            // 
            // bttSaveFile
            // 
            this.bttSaveFile.Location = new System.Drawing.Point(117, 272);
            this.bttSaveFile.Name = "bttSaveFile";
            this.bttSaveFile.Size = new System.Drawing.Size(75, 23);
            this.bttSaveFile.TabIndex = 30;
            this.bttSaveFile.Text = "Save File";
            this.bttSaveFile.UseVisualStyleBackColor = true;
            this.bttSaveFile.Click += new System.EventHandler(this.bttSaveFile_Click);
            // 
            // rdb254DPI
            // 
            this.rdb254DPI.AutoSize = true;
            this.rdb254DPI.Location = new System.Drawing.Point(7, 115);
            this.rdb254DPI.Name = "rdb254DPI";
            this.rdb254DPI.Size = new System.Drawing.Size(106, 17);
            this.rdb254DPI.TabIndex = 4;
            this.rdb254DPI.TabStop = true;
            this.rdb254DPI.Text = "Rescale 254 DPI";
            this.rdb254DPI.UseVisualStyleBackColor = true;
            // 
            // FileOcrSample
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(681, 306);
            this.ControlBox = false;
            this.Controls.Add(this.bttSaveFile);
            this.Controls.Add(this.label2);
            this.Controls.Add(this.txtFileName);
            this.Controls.Add(this.bttOpenFile);
            this.Controls.Add(this.groupBox1);
            this.Controls.Add(this.label8);
            this.Controls.Add(this.txtCodeLine);
            this.Controls.Add(this.txtOcrType);
            this.Controls.Add(this.label7);
            this.Controls.Add(this.BttModelPath);
            this.Controls.Add(this.label6);
            this.Controls.Add(this.TxtNameFile);
            this.Controls.Add(this.BttExit);
            this.Controls.Add(this.BttScan);
            this.Controls.Add(this.groupBox2);
            this.Controls.Add(this.TxtPrinterReplay);
            this.Controls.Add(this.label1);
            this.Name = "FileOcrSample";
            this.Text = "Pr2/Pr2 Plus scan sample";
            this.groupBox2.ResumeLayout(false);
            this.groupBox2.PerformLayout();
            this.groupBox1.ResumeLayout(false);
            this.groupBox1.PerformLayout();
            this.ResumeLayout(false);
            this.PerformLayout();
        }
        #endregion
    }
}
