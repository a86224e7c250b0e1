using System;
using System.Collections;
using System.Drawing;
using System.Windows.Forms;
using TwainLib;

namespace TabbedMDIChildForms {
    // Finestra principale MDI: ogni immagine acquisita e' una finestra figlia con la sua linguetta.
    public class FormMain : System.Windows.Forms.Form, IMessageFilter
    {
        private MenuStrip menuStrip1;
        private ToolStripMenuItem mnuScan;
        private ToolStripMenuItem mnuScanScreen;
        private ToolStripMenuItem mnuScanFile;
        private ToolStripMenuItem mnuSelectSource;
        private ToolStripMenuItem mnuExit;
        private TabControl tabForms;
        private StatusStrip statusStrip1;
        private ToolStripStatusLabel lblStatus;
        private Twain tw;
        private bool msgfilter;
        private bool ScanToFile;
        private int ScanCount;

        #region Windows Form Designer generated code
        private void InitializeComponent()
        {
            this.menuStrip1 = new System.Windows.Forms.MenuStrip();
            this.mnuScan = new System.Windows.Forms.ToolStripMenuItem();
            this.mnuScanScreen = new System.Windows.Forms.ToolStripMenuItem();
            this.mnuScanFile = new System.Windows.Forms.ToolStripMenuItem();
            this.mnuSelectSource = new System.Windows.Forms.ToolStripMenuItem();
            this.mnuExit = new System.Windows.Forms.ToolStripMenuItem();
            this.tabForms = new System.Windows.Forms.TabControl();
            this.statusStrip1 = new System.Windows.Forms.StatusStrip();
            this.lblStatus = new System.Windows.Forms.ToolStripStatusLabel();
            this.menuStrip1.SuspendLayout();
            this.statusStrip1.SuspendLayout();
            this.SuspendLayout();
            // 
            // menuStrip1
            // 
            this.menuStrip1.Items.AddRange(new System.Windows.Forms.ToolStripItem[] { this.mnuScan });
            this.menuStrip1.Name = "menuStrip1";
            this.menuStrip1.TabIndex = 0;
            // 
            // mnuScan
            // 
            this.mnuScan.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.mnuScanScreen, this.mnuScanFile, this.mnuSelectSource, this.mnuExit});
            this.mnuScan.Name = "mnuScan";
            this.mnuScan.Text = "&Scan";
            this.mnuScanScreen.Name = "mnuScanScreen";
            this.mnuScanScreen.Text = "Scan to &Screen...";
            this.mnuScanScreen.Click += new System.EventHandler(this.mnuScanScreen_Click);
            this.mnuScanFile.Name = "mnuScanFile";
            this.mnuScanFile.Text = "Scan to &File...";
            this.mnuScanFile.Click += new System.EventHandler(this.mnuScanFile_Click);
            this.mnuSelectSource.Name = "mnuSelectSource";
            this.mnuSelectSource.Text = "Select S&ource...";
            this.mnuSelectSource.Click += new System.EventHandler(this.mnuSelectSource_Click);
            this.mnuExit.Name = "mnuExit";
            this.mnuExit.Text = "E&xit";
            this.mnuExit.Click += new System.EventHandler(this.mnuExit_Click);
            // 
            // tabForms
            // 
            this.tabForms.Dock = System.Windows.Forms.DockStyle.Top;
            this.tabForms.Name = "tabForms";
            this.tabForms.Size = new System.Drawing.Size(784, 22);
            this.tabForms.TabIndex = 1;
            this.tabForms.Visible = false;
            this.tabForms.SelectedIndexChanged += new System.EventHandler(this.tabForms_SelectedIndexChanged);
            // 
            // statusStrip1
            // 
            this.statusStrip1.Items.AddRange(new System.Windows.Forms.ToolStripItem[] { this.lblStatus });
            this.statusStrip1.Name = "statusStrip1";
            this.statusStrip1.TabIndex = 2;
            this.lblStatus.Name = "lblStatus";
            this.lblStatus.Text = "Ready";
            // 
            // FormMain
            // 
            this.ClientSize = new System.Drawing.Size(784, 561);
            this.Controls.Add(this.tabForms);
            this.Controls.Add(this.statusStrip1);
            this.Controls.Add(this.menuStrip1);
            this.IsMdiContainer = true;
            this.MainMenuStrip = this.menuStrip1;
            this.Name = "FormMain";
            this.Text = "Scan2File";
            this.Load += new System.EventHandler(this.FormMain_Load);
            this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.FormMain_FormClosing);
            this.MdiChildActivate += new System.EventHandler(this.FormMain_MdiChildActivate);
            this.menuStrip1.ResumeLayout(false);
            this.menuStrip1.PerformLayout();
            this.statusStrip1.ResumeLayout(false);
            this.statusStrip1.PerformLayout();
            this.ResumeLayout(false);
            this.PerformLayout();
        }
        #endregion

        public FormMain()
        {
            InitializeComponent();
        }

        private void FormMain_Load(object sender, EventArgs e)
        {
            tw = new Twain();
            tw.Init(this.Handle);
        }

        private void FormMain_FormClosing(object sender, FormClosingEventArgs e)
        {
            EndScan();
            tw.Finish();
        }

        private void mnuScanScreen_Click(object sender, EventArgs e)
        {
            Scan(false);
        }

        private void mnuScanFile_Click(object sender, EventArgs e)
        {
            Scan(true);
        }

        private void mnuSelectSource_Click(object sender, EventArgs e)
        {
            if (tw.Select() != 0)
                lblStatus.Text = "No TWAIN source available";
        }

        private void mnuExit_Click(object sender, EventArgs e)
        {
            this.Close();
        }

        private void Scan(bool ToFile)
        {
            using (FormScanSetting setting = new FormScanSetting(ToFile))
                if (setting.ShowDialog(this) == DialogResult.OK)
                    StartScan(ToFile);
        }

        // Apre la sorgente (trasferimento su file o in memoria), imposta pagina e ADF e la abilita;
        // le immagini arrivano poi da PreFilterMessage. Restituisce 0 se la sorgente e' abilitata.
        private int StartScan(bool ToFile)
        {
            ScanToFile = ToFile;
            Globale.MicrData.Clear();
            int rc = tw.OpenDs(ToFile ? (short) 1 : (short) 2);
            if (rc == 0)
            {
                tw.SetPagelayout((short) Globale.SelectPaperFormatLarghezza, (short) Globale.SelectPaperFormatLunghezza);
                if (tw.ADF_enable() == 1)
                    tw.ADF_autofeed(1);
                if (!msgfilter)
                {
                    Application.AddMessageFilter(this);
                    msgfilter = true;
                }
                rc = tw.Acquire(Globale.TransCount);
            }
            if (rc != 0)
            {
                EndScan();
                lblStatus.Text = "Scanner not available (" + rc + ")";
            }
            return rc;
        }

        private void EndScan()
        {
            if (msgfilter)
            {
                Application.RemoveMessageFilter(this);
                msgfilter = false;
            }
            tw.CloseDs();
            tw.CloseSrc();
        }

        public bool PreFilterMessage(ref Message m)
        {
            short EventMessage = 0;
            TwainCommand cmd = tw.PassMessage(ref m, ref EventMessage);
            if (cmd == TwainCommand.Not || cmd == TwainCommand.Id_err)
                return false;
            switch (cmd)
            {
                case TwainCommand.CloseRequest:
                case TwainCommand.CloseOk:
                    EndScan();
                    break;
                case TwainCommand.TransferReady:
                    if (ScanToFile)
                    {
                        bool saved = tw.TransferFilePictures();
                        EndScan();
                        lblStatus.Text = saved ? "Saved in " + Globale.DesiredFolderName + "  MICR: " + String.Join(" ", Globale.MicrData.ToArray())
                                               : "Transfer failed";
                        break;
                    }
                    ArrayList pics = tw.TransferMemoryPictures();
                    EndScan();
                    for (int i = 0; i < pics.Count; i++)
                    {
                        FormScan child = new FormScan((Bitmap) pics[i], i < Globale.MicrData.Count ? Globale.MicrData[i] : "");
                        child.Text = "Scan " + (++ScanCount);
                        child.MdiParent = this;
                        child.Show();
                    }
                    lblStatus.Text = pics.Count + " image(s) acquired";
                    break;
            }
            return true;
        }

        private void FormMain_MdiChildActivate(object sender, EventArgs e)
        {
            Form child = this.ActiveMdiChild;
            if (child == null)
                return;
            if (child.Tag == null)
            {
                TabPage tp = new TabPage(child.Text);
                tp.Tag = child;
                child.Tag = tp;
                child.FormClosed += delegate { tabForms.TabPages.Remove(tp); tabForms.Visible = tabForms.TabCount > 0; };
                tabForms.TabPages.Add(tp);
            }
            tabForms.SelectedTab = (TabPage) child.Tag;
            tabForms.Visible = true;
        }

        private void tabForms_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (tabForms.SelectedTab != null)
                ((Form) tabForms.SelectedTab.Tag).Activate();
        }
    }
}
