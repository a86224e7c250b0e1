using System;
using System.Drawing;
using System.Windows.Forms;
using NetPrinterClass;

namespace NetworkDiscoveryPrinter
{
	/// <summary>
	/// Asks which emulation the Windows printer is added for; the choice picks the driver folder.
	/// </summary>
	public class SelectEmul : Form
	{
		private RadioButton rdbPR2;
		private RadioButton rdbX24;
		private RadioButton rdbPPII;
		private Button bttOk;
		private Button bttCancel;

		public SelectEmul()
		{
			InitializeComponent();
			rdbX24.Checked = LanPrinterHelper.Emulation == "X24";
			rdbPPII.Checked = LanPrinterHelper.Emulation == "PPII";
			rdbPR2.Checked = !rdbX24.Checked && !rdbPPII.Checked;
		}

		private void InitializeComponent()
		{
			this.rdbPR2 = new RadioButton();
			this.rdbX24 = new RadioButton();
			this.rdbPPII = new RadioButton();
			this.bttOk = new Button();
			this.bttCancel = new Button();
			this.SuspendLayout();
			this.rdbPR2.Location = new Point(20, 15);
			this.rdbPR2.Size = new Size(200, 20);
			this.rdbPR2.Text = "PR2";
			this.rdbX24.Location = new Point(20, 40);
			this.rdbX24.Size = new Size(200, 20);
			this.rdbX24.Text = "IBM X24";
			this.rdbPPII.Location = new Point(20, 65);
			this.rdbPPII.Size = new Size(200, 20);
			this.rdbPPII.Text = "IBM Proprinter II";
			this.bttOk.Location = new Point(20, 100);
			this.bttOk.Size = new Size(75, 23);
			this.bttOk.Text = "OK";
			this.bttOk.Click += new EventHandler(this.bttOk_Click);
			this.bttCancel.DialogResult = DialogResult.Cancel;
			this.bttCancel.Location = new Point(110, 100);
			this.bttCancel.Size = new Size(75, 23);
			this.bttCancel.Text = "Cancel";
			this.AcceptButton = this.bttOk;
			this.CancelButton = this.bttCancel;
			this.ClientSize = new Size(240, 140);
			this.Controls.AddRange(new Control[] { this.rdbPR2, this.rdbX24, this.rdbPPII, this.bttOk, this.bttCancel });
			this.FormBorderStyle = FormBorderStyle.FixedDialog;
			this.MaximizeBox = false;
			this.MinimizeBox = false;
			this.StartPosition = FormStartPosition.CenterParent;
			this.Text = "Select Emulation";
			this.ResumeLayout(false);
		}

		private void bttOk_Click(object sender, EventArgs e)
		{
			LanPrinterHelper.Emulation = rdbX24.Checked ? "X24" : rdbPPII.Checked ? "PPII" : "PR2";
			this.DialogResult = DialogResult.OK;
			this.Close();
		}
	}
}
