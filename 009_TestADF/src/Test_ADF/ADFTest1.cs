/*
 * A dialog that drives a document feeder through a single Pr2_Class instance. Load opens the USB
 * port and copies the feeder state into the checkbox, and FormClosed closes the port if it is
 * open. The buttons issue driver calls, and each reply code is shown in the read-only box at the
 * bottom as a label plus the driver's text.
 */
using System;
using System.Drawing;
using System.IO;
using System.Windows.Forms;
using Midetia.Banking.WrapperPr2;
using PR2W32_NETWrapper;

namespace Test_ADF
{
    /// <summary>
    /// ADF test screen: switches the feeder on and off, sets the output flap, shows the feeder and
    /// document status and scans every sheet in the feeder with the settings in gScanPropertyLad.
    /// </summary>
    public class ADFTest1 : Form
    {
        private Pr2_Class Pr2obj;
        private CheckBox chkADF;
        private RadioButton radFlap1;
        private RadioButton radFlap2;
        private Button bttFlap;
        private Button bttStatus;
        private Button bttScan;
        private Button bttExit;
        private TextBox TxtScanFolder;
        private TextBox TxtPrinterReplay;

        public ADFTest1()
        {
            Pr2obj = new Pr2_Class();
            InitializeComponent();
            // The scan settings are held in gScanPropertyLad and are set once here. bttScan_Click
            // reads them again for every sheet.
            gScanPropertyLad.Scan_Mode = PR2_ScanMode.SCAN_FRONT_REAR;
            gScanPropertyLad.Scan_Img_Type = PR2_ImageBPP.BITS_PER_PIXEL_8;
            gScanPropertyLad.DPI = PR2_ScanDPI.SC_RESOLUTION_200;
            gScanPropertyLad.Acquisition_Type = PR2_AcquisitionType.SC_REAR_FORWARD_FRONT_FORWARD;
            // GetTempPath returns a path ending in a separator, so the folder name is joined
            // without adding one.
            TxtScanFolder.Text = Path.GetTempPath() + "ADF_Test";
        }

        private void InitializeComponent()
        {
            chkADF = new CheckBox();
            radFlap1 = new RadioButton();
            radFlap2 = new RadioButton();
            bttFlap = new Button();
            bttStatus = new Button();
            bttScan = new Button();
            bttExit = new Button();
            TxtScanFolder = new TextBox();
            TxtPrinterReplay = new TextBox();
            SuspendLayout();
            chkADF.Text = "ADF enabled";
            chkADF.Location = new Point(12, 12);
            chkADF.Click += new EventHandler(chkADF_Click);
            radFlap1.Text = "Sorter 1";
            radFlap1.Checked = true;
            radFlap1.Location = new Point(12, 44);
            radFlap2.Text = "Sorter 2";
            radFlap2.Location = new Point(120, 44);
            bttFlap.Text = "Set flap";
            bttFlap.Location = new Point(230, 42);
            bttFlap.Click += new EventHandler(bttFlap_Click);
            TxtScanFolder.Location = new Point(12, 80);
            TxtScanFolder.Size = new Size(293, 20);
            bttStatus.Text = "Status";
            bttStatus.Location = new Point(12, 112);
            bttStatus.Click += new EventHandler(bttStatus_Click);
            bttScan.Text = "Scan";
            bttScan.Location = new Point(120, 112);
            bttScan.Click += new EventHandler(bttScan_Click);
            bttExit.Text = "Exit";
            bttExit.Location = new Point(230, 112);
            bttExit.Click += new EventHandler(bttExit_Click);
            TxtPrinterReplay.Location = new Point(12, 148);
            TxtPrinterReplay.Size = new Size(293, 20);
            TxtPrinterReplay.ReadOnly = true;
            ClientSize = new Size(317, 182);
            Controls.AddRange(new Control[] { chkADF, radFlap1, radFlap2, bttFlap, TxtScanFolder, bttStatus, bttScan, bttExit, TxtPrinterReplay });
            FormBorderStyle = FormBorderStyle.FixedDialog;
            MaximizeBox = false;
            Name = "ADFTest1";
            Text = "ADF test";
            Load += new EventHandler(ADFTest1_Load);
            FormClosed += new FormClosedEventHandler(ADFTest1_FormClosed);
            ResumeLayout(false);
        }

        private void ShowReply(string what, short ret)
        {
            TxtPrinterReplay.Text = what + ": " + Pr2obj.GetErrorString(ret);
        }

        private void ADFTest1_Load(object sender, EventArgs e)
        {
            short ret = Pr2obj.OpenPort("USB", true);
            ShowReply("OpenPort", ret);
            // If the port did not open there is nothing to query, so the checkbox keeps its
            // unchecked default.
            if (ret != 0) return;
            uint status = 0;
            // The checkbox is updated only when the status query succeeds.
            if (Pr2obj.ADF_GetStatus(ref status) == 0)
                chkADF.Checked = status == (uint)PR2_State.ENABLED;
        }

        private void ADFTest1_FormClosed(object sender, FormClosedEventArgs e)
        {
            if (Pr2obj.IsOpened) Pr2obj.Close();
        }

        private void chkADF_Click(object sender, EventArgs e)
        {
            Cursor = Cursors.WaitCursor;
            // Click fires after the box has toggled, so Checked already holds the state being
            // requested.
            ShowReply("ADF_SetStatus", Pr2obj.ADF_SetStatus((int)(chkADF.Checked ? PR2_State.ENABLED : PR2_State.DISABLED)));
            Cursor = Cursors.Default;
        }

        private void bttFlap_Click(object sender, EventArgs e)
        {
            // Sorter 1 sends 0 and Sorter 2 sends 1.
            ShowReply("ADF_FlapPos", Pr2obj.ADF_FlapPos(radFlap1.Checked ? 0 : 1));
        }

        private void bttStatus_Click(object sender, EventArgs e)
        {
            uint status = 0, docStatus = 0;
            short ret = Pr2obj.ADF_GetStatus(ref status);
            // The document status is read only if the feeder status call succeeded. If either call
            // fails, its error is shown instead of the summary.
            if (ret == 0) ret = Pr2obj.GetDocStatus(ref docStatus);
            if (ret != 0)
            {
                ShowReply("Status", ret);
                return;
            }
            TxtPrinterReplay.Text = "ADF " + (status == (uint)PR2_State.ENABLED ? "enabled" : "disabled") + ", document status " + docStatus;
        }

        /// <summary>
        /// One sheet at a time: scan, eject to the feeder's stacker, and go on while the feeder
        /// reports paper. Each sheet gets its own names, Sheet1F.bmp, Sheet1R.bmp and so on.
        /// </summary>
        private void bttScan_Click(object sender, EventArgs e)
        {
            short ret;
            int sheets = 0;
            uint docStatus = 0;
            if (TxtScanFolder.Text.Trim() == "")
            {
                MessageBox.Show("Type the folder for the scans and retry the operation", "Warning", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                return;
            }
            // Creates the folder if it does not exist; an existing folder is left as it is.
            Directory.CreateDirectory(TxtScanFolder.Text);
            Cursor = Cursors.WaitCursor;
            do
            {
                // The base name follows the counter, so the third sheet gets Sheet3 inside the
                // folder.
                ret = Pr2obj.ScanFull(TxtScanFolder.Text + "\\Sheet" + (sheets + 1), gScanPropertyLad.Scan_Mode, gScanPropertyLad.Scan_Img_Type,
                                      gScanPropertyLad.DPI, gScanPropertyLad.Acquisition_Type, false);
                if (ret != 0) break;
                ret = Pr2obj.Eject(chkADF.Checked ? PR2_EjectDev.ADF_MPS : PR2_EjectDev.OSP);
                if (ret != 0) break;
                // A sheet is counted only after a successful eject. So a scan that fails on the
                // second sheet reports 1 sheet plus the error.
                sheets++;
                ret = Pr2obj.GetDocStatus(ref docStatus);
            } while (ret == 0 && chkADF.Checked && docStatus == (uint)PR2_DocStatus.DOCUMENT_PRESENT);
            Cursor = Cursors.Default;
            TxtPrinterReplay.Text = sheets + " sheet(s) scanned" + (ret != 0 ? ", " + Pr2obj.GetErrorString(ret) : "");
        }

        private void bttExit_Click(object sender, EventArgs e)
        {
            Close();
        }
    }
}
