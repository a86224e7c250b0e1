/*
 * Runs OCR over the .bmp files in a chosen folder and lists each file with its recognized text, or
 * a red error line. Open Folder stores the file list, initializes the image processing library,
 * sets its models path and enables Process. Ocr type takes the OCR type name from a chosen .tif
 * file. Process passes that name to the library once and then reads each file in turn. Exit frees
 * the library before closing.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Text;
using System.Windows.Forms;
using Midetia.Banking.WrapperPr2;
using IMAGEPROCAPI = TabbedMDIChildForms.OL_ImageProc_Class;
using OLERRORS = TabbedMDIChildForms.OLERRORS;
using System.Xml.Linq;
using System.IO;
using System.Diagnostics;


namespace PR2W32_NETWrapper
{
    public class FolderOcrSample : System.Windows.Forms.Form
    {
        private System.Windows.Forms.Button BttScan;
        private System.Windows.Forms.Button BttExit;
        private System.Windows.Forms.Button BttModelPath;
        private System.Windows.Forms.Label label7;
        private System.Windows.Forms.TextBox txtOcrType;
        private Button bttOpenFolder;
        private DataGridView dataGridView1;
        private StatusStrip statusStrip1;
        private ToolStripStatusLabel toolStripStatusLabel1;
        private DataGridViewTextBoxColumn FileName;
        private DataGridViewTextBoxColumn OCR;
        private Pr2_Class Pr2obj;
        /// <summary>
        /// Full paths of the .bmp files directly in the chosen folder; null until a folder is
        /// picked, which makes Process return at once.
        /// </summary>
        private string[] filesToProcess;
        
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Process starts disabled, and the grid is read-only with no user-added rows, so only the
        /// processing loop sets its row count. The OCR type box is read-only with OCRB_NEW as its
        /// default, so only the Ocr type button changes it.
        /// </summary>
        private void InitializeComponent()
        {
            this.BttScan = new System.Windows.Forms.Button();
            this.BttExit = new System.Windows.Forms.Button();
            this.BttModelPath = new System.Windows.Forms.Button();
            this.label7 = new System.Windows.Forms.Label();
            this.txtOcrType = new System.Windows.Forms.TextBox();
            this.bttOpenFolder = new System.Windows.Forms.Button();
            this.dataGridView1 = new System.Windows.Forms.DataGridView();
            this.statusStrip1 = new System.Windows.Forms.StatusStrip();
            this.toolStripStatusLabel1 = new System.Windows.Forms.ToolStripStatusLabel();
            this.FileName = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.OCR = new System.Windows.Forms.DataGridViewTextBoxColumn();
            ((System.ComponentModel.ISupportInitialize)(this.dataGridView1)).BeginInit();
            this.statusStrip1.SuspendLayout();
            this.SuspendLayout();
            // 
            // BttScan
            // 
            this.BttScan.Enabled = false;
            this.BttScan.Location = new System.Drawing.Point(8, 343);
            this.BttScan.Name = "BttScan";
            this.BttScan.Size = new System.Drawing.Size(102, 23);
            this.BttScan.TabIndex = 9;
            this.BttScan.Text = "Process";
            this.BttScan.UseVisualStyleBackColor = true;
            this.BttScan.Click += new System.EventHandler(this.BttScan_Click);
            // 
            // BttExit
            // 
            this.BttExit.Location = new System.Drawing.Point(594, 343);
            this.BttExit.Name = "BttExit";
            this.BttExit.Size = new System.Drawing.Size(75, 23);
            this.BttExit.TabIndex = 11;
            this.BttExit.Text = "Exit";
            this.BttExit.UseVisualStyleBackColor = true;
            this.BttExit.Click += new System.EventHandler(this.BttExit_Click);
            // 
            // BttModelPath
            // 
            this.BttModelPath.Location = new System.Drawing.Point(332, 12);
            this.BttModelPath.Name = "BttModelPath";
            this.BttModelPath.Size = new System.Drawing.Size(75, 50);
            this.BttModelPath.TabIndex = 21;
            this.BttModelPath.Text = "Ocr type";
            this.BttModelPath.UseVisualStyleBackColor = true;
            this.BttModelPath.Click += new System.EventHandler(this.BttModelPath_Click);
            // 
            // label7
            // 
            this.label7.AutoSize = true;
            this.label7.Location = new System.Drawing.Point(423, 30);
            this.label7.Name = "label7";
            this.label7.Size = new System.Drawing.Size(90, 13);
            this.label7.TabIndex = 22;
            this.label7.Text = "Selected ocr type";
            // 
            // txtOcrType
            // 
            this.txtOcrType.Location = new System.Drawing.Point(519, 28);
            this.txtOcrType.Name = "txtOcrType";
            this.txtOcrType.ReadOnly = true;
            this.txtOcrType.Size = new System.Drawing.Size(148, 20);
            this.txtOcrType.TabIndex = 23;
            this.txtOcrType.Text = "OCRB_NEW";
            // 
            // bttOpenFolder
            // 
            this.bttOpenFolder.Location = new System.Drawing.Point(8, 12);
            this.bttOpenFolder.Name = "bttOpenFolder";
            this.bttOpenFolder.Size = new System.Drawing.Size(75, 50);
            this.bttOpenFolder.TabIndex = 27;
            this.bttOpenFolder.Text = "Open Folder";
            this.bttOpenFolder.UseVisualStyleBackColor = true;
            this.bttOpenFolder.Click += new System.EventHandler(this.bttOpenFile_Click);
            // 
            // dataGridView1
            // 
            this.dataGridView1.AllowUserToAddRows = false;
            this.dataGridView1.AllowUserToDeleteRows = false;
            this.dataGridView1.AllowUserToResizeColumns = false;
            this.dataGridView1.AllowUserToResizeRows = false;
            this.dataGridView1.CausesValidation = false;
            this.dataGridView1.ColumnHeadersHeight = 30;
            this.dataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing;
            this.dataGridView1.Columns.AddRange(new System.Windows.Forms.DataGridViewColumn[] {
            this.FileName,
            this.OCR});
            this.dataGridView1.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically;
            this.dataGridView1.Location = new System.Drawing.Point(8, 82);
            this.dataGridView1.Name = "dataGridView1";
            this.dataGridView1.ReadOnly = true;
            this.dataGridView1.RowHeadersVisible = false;
            this.dataGridView1.RowHeadersWidth = 4;
            this.dataGridView1.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing;
            this.dataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect;
            this.dataGridView1.Size = new System.Drawing.Size(733, 247);
            this.dataGridView1.TabIndex = 28;
            // 
            // statusStrip1
            // 
            this.statusStrip1.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.toolStripStatusLabel1});
            this.statusStrip1.Location = new System.Drawing.Point(0, 372);
            this.statusStrip1.Name = "statusStrip1";
            this.statusStrip1.Size = new System.Drawing.Size(777, 22);
            this.statusStrip1.TabIndex = 29;
            this.statusStrip1.Text = "statusStrip1";
            // 
            // toolStripStatusLabel1
            // 
            this.toolStripStatusLabel1.Name = "toolStripStatusLabel1";
            this.toolStripStatusLabel1.Size = new System.Drawing.Size(118, 17);
            this.toolStripStatusLabel1.Text = "toolStripStatusLabel1";
            // 
            // FileName
            // 
            this.FileName.HeaderText = "File Name";
            this.FileName.Name = "FileName";
            this.FileName.ReadOnly = true;
            this.FileName.Resizable = System.Windows.Forms.DataGridViewTriState.False;
            this.FileName.Width = 360;
            // 
            // OCR
            // 
            this.OCR.HeaderText = "OCR";
            this.OCR.Name = "OCR";
            this.OCR.ReadOnly = true;
            this.OCR.Resizable = System.Windows.Forms.DataGridViewTriState.False;
            this.OCR.Width = 353;
            // 
            // FolderOcrSample
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(777, 394);
            this.ControlBox = false;
            this.Controls.Add(this.statusStrip1);
            this.Controls.Add(this.dataGridView1);
            this.Controls.Add(this.bttOpenFolder);
            this.Controls.Add(this.txtOcrType);
            this.Controls.Add(this.label7);
            this.Controls.Add(this.BttModelPath);
            this.Controls.Add(this.BttExit);
            this.Controls.Add(this.BttScan);
            this.Name = "FolderOcrSample";
            this.Text = "Folder  OCR";
            this.Load += new System.EventHandler(this.FolderOcrSample_Load);
            ((System.ComponentModel.ISupportInitialize)(this.dataGridView1)).EndInit();
            this.statusStrip1.ResumeLayout(false);
            this.statusStrip1.PerformLayout();
            this.ResumeLayout(false);
            this.PerformLayout();

        }
        private System.ComponentModel.IContainer components = null;

        public FolderOcrSample(Pr2_Class PR2API)
        {
            Pr2obj = PR2API;
            InitializeComponent();
        }

        private void BttScan_Click(object sender, EventArgs e)
        {
            if (filesToProcess == null)
            {
                return;
            }
            StringBuilder CMC7_RIS_OCR = new StringBuilder(256);
            int Ris;
            int rotation = 0;
            toolStripStatusLabel1.Text = "Please wait untill the process finish";
            Cursor.Current = Cursors.WaitCursor;
            // Lets the status text and wait cursor paint before the loop blocks the UI thread for
            // the whole batch.
            Application.DoEvents();
            // Gives one row per file up front; an empty folder gives zero rows and the loop body
            // never runs.
            dataGridView1.RowCount = filesToProcess.Length;
            // The type is set once per batch from the text box, so a new choice takes effect on
            // the next Process click.
            Ris = IMAGEPROCAPI.OL_Set_OCR_Type(txtOcrType.Text);
            int i = 0;
            string procedingFileName;
            foreach (string file in filesToProcess)
            {
                procedingFileName = file;
                Ris = IMAGEPROCAPI.OL_Put_File(file);
                // The text goes into the 256-character buffer and rotation is filled by reference;
                // success is judged on this call's result alone.
                Ris = IMAGEPROCAPI.OL_Get_OCR_String(CMC7_RIS_OCR, ref rotation);
                if (Ris == OLERRORS.OL_NO_ERROR)
                {
                    dataGridView1[0, i].Value = procedingFileName;
                    dataGridView1[1, i].Value = CMC7_RIS_OCR.ToString();
                    dataGridView1[0, i].Style.ForeColor = Color.Black;
                    dataGridView1[1, i].Style.ForeColor = Color.Black;
                    // Empties the buffer so each file's row starts from an empty buffer.
                    CMC7_RIS_OCR.Remove(0, CMC7_RIS_OCR.Length);
                    // The index advances in both branches, so row i always belongs to the i-th
                    // file.
                    i++;
                }
                else
                {
                    string OCRerrorString;
                    // A failed file keeps its row, shown in red with the code turned into a name;
                    // for example, code 13 shows Error: OL_ERROR_OCR_EMPTY.
                    OCRerrorString = GiveMeErrorString(Ris);
                    dataGridView1[0, i].Value = procedingFileName;
                    dataGridView1[1, i].Value = "Error: " + OCRerrorString;
                    dataGridView1[0, i].Style.ForeColor = Color.Red;
                    dataGridView1[1, i].Style.ForeColor = Color.Red;
                    CMC7_RIS_OCR.Remove(0, CMC7_RIS_OCR.Length);
                    i++;
                }
            }
            toolStripStatusLabel1.Text = "Process is finish";
            Cursor.Current = Cursors.Default;
        }

        private void BttExit_Click(object sender, EventArgs e)
        {
            int ris;
            ris = IMAGEPROCAPI.OL_Free();
            this.Close();
        }

        private void button1_Click(object sender, EventArgs e)
        {
            Pr2obj.Eject();
        }

       
        private void BttModelPath_Click(object sender, EventArgs e)
        {
            OpenFileDialog openFileDialog1 = new OpenFileDialog();
            openFileDialog1.InitialDirectory = Path.GetDirectoryName(Application.ExecutablePath);
            openFileDialog1.Filter = "tif files (*.tif)|*.tif";
            openFileDialog1.FilterIndex = 1;
            openFileDialog1.RestoreDirectory = true;
            if (openFileDialog1.ShowDialog() == DialogResult.OK)
            {
                string NomeFile;
                NomeFile = openFileDialog1.FileName;
                string NomeFile2 = NomeFile;
                string[] TempString;
                TempString = NomeFile2.Split('\\', '/');

                int Len = TempString.Length;
                string LastNameString = TempString[Len - 1];
                string[] TempString1 = LastNameString.Split('.');
                // Keeps the text before the first dot of the bare file name: C:\ocr\OCRB_NEW.tif
                // gives OCRB_NEW, and a.b.tif gives a. The file itself is never opened.
                txtOcrType.Text = TempString1[0];
            }
        }

        private void bttOpenFile_Click(object sender, EventArgs e)
        {
            FolderBrowserDialog fbd = new FolderBrowserDialog();
            fbd.ShowNewFolderButton = false;
            DialogResult dr = fbd.ShowDialog();
            string path = fbd.SelectedPath;
            if (dr == DialogResult.OK)
            {
                // If the dialog is cancelled, the earlier file list stays in place.
                filesToProcess = Directory.GetFiles(fbd.SelectedPath, "*.bmp");
            }
           string PathOCR=null;
            int ris;
            // init ocr
            ris = IMAGEPROCAPI.OL_Init(PathOCR);
            // Initialization runs on every folder choice, even a cancelled one. Only a failure to
            // set the models path returns before Process is enabled.
            if (ris == OLERRORS.OL_NO_ERROR)
            {
                // The models folder, Modelli, is looked up under the current working directory,
                // which may not be the executable's folder.
                String StringaPath = Environment.CurrentDirectory + "\\" + "Modelli";
                ris = IMAGEPROCAPI.OL_Set_Models_Path(StringaPath);
                if (ris != OLERRORS.OL_NO_ERROR)
                {
                    toolStripStatusLabel1.Text = "MODELS_ERROR";
                    return;
                }
            }
            BttScan.Enabled = true;
        }

        private void FolderOcrSample_Load(object sender, EventArgs e)
        {
            toolStripStatusLabel1.Text = "";
        }



        /// <summary>
        /// Maps library codes 1 to 13 to their names; any other code yields Not defined.
        /// </summary>
        private string GiveMeErrorString(int CodiceErrore)
        {
            string RisErrore="";
            switch (CodiceErrore)
            {
                case 1:
                    RisErrore = "OL_ImageProc_FAIL";
                    break;
                case 2:
                    RisErrore = "OL_ERROR_OCR_NOT_FOUND";
                    break;
                case 3:
                    RisErrore = "OL_ERROR_OCR_LOAD";
                    break;
                case 4:
                    RisErrore = "OL_ERROR_OCR_INITIALIZE";
                    break;
                case 5:
                    RisErrore = "OL_ERROR_OCR_LICENSE";
                    break;
                case 6:
                    RisErrore = "OL_ERROR_LOW_MEMORY";
                    break;
                case 7:
                    RisErrore = "OL_ERROR_MODELS_PATH";
                    break;
                case 8:
                    RisErrore = "OL_ERROR_MODEL_NOT_FOUND";
                    break;
                case 9:
                    RisErrore = "OL_ERROR_INV_PARAMETER";
                    break;
                case 10:
                    RisErrore = "OL_ERROR_NOT_INITIALIZED";
                    break;
                case 11:
                    RisErrore = "OL_WARNING_OCR_BAD_CODE";
                    break;
                case 12:
                    RisErrore = "OL_ERROR_NO_IMAGE_LOADED";
                    break;
                case 13:
                    RisErrore = "OL_ERROR_OCR_EMPTY";
                    break;
               default:
                    RisErrore = "Not defined";
                    break;
            }
            return RisErrore;
        }
    }
}
