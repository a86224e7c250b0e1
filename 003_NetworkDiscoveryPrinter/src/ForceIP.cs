using System;
using System.Drawing;
using System.Net;
using System.Windows.Forms;
using NetPrinterClass;

namespace NetworkDiscoveryPrinter
{
	/// <summary>
	/// Gives an IP address to the printer with a known MAC address, also when discovery does not
	/// find it (for example when it sits in another subnet).
	/// </summary>
	public class ForceIP : Form
	{
		private Label label1;
		private Label label2;
		private Label label3;
		private TextBox txtMac;
		private TextBox txtIP;
		private ComboBox cmbSubnetMask;
		private Button bttApply;
		private Button bttClose;
		private Label lblResult;
		private LanPrinterHelper myNetClass = new LanPrinterHelper();

		public ForceIP()
		{
			InitializeComponent();
		}

		private void InitializeComponent()
		{
			this.label1 = new Label();
			this.label2 = new Label();
			this.label3 = new Label();
			this.txtMac = new TextBox();
			this.txtIP = new TextBox();
			this.cmbSubnetMask = new ComboBox();
			this.bttApply = new Button();
			this.bttClose = new Button();
			this.lblResult = new Label();
			this.SuspendLayout();
			this.label1.Location = new Point(12, 15);
			this.label1.Size = new Size(90, 20);
			this.label1.Text = "MAC Address";
			this.txtMac.Location = new Point(110, 12);
			this.txtMac.Size = new Size(150, 20);
			this.label2.Location = new Point(12, 45);
			this.label2.Size = new Size(90, 20);
			this.label2.Text = "IP Address";
			this.txtIP.Location = new Point(110, 42);
			this.txtIP.Size = new Size(150, 20);
			this.label3.Location = new Point(12, 75);
			this.label3.Size = new Size(90, 20);
			this.label3.Text = "Subnet mask";
			this.cmbSubnetMask.DropDownStyle = ComboBoxStyle.DropDownList;
			this.cmbSubnetMask.Items.AddRange(new object[] { "255.255.255.0", "255.255.0.0", "255.0.0.0" });
			this.cmbSubnetMask.Location = new Point(110, 72);
			this.cmbSubnetMask.Size = new Size(150, 21);
			this.cmbSubnetMask.SelectedIndex = 2;
			this.bttApply.Location = new Point(110, 105);
			this.bttApply.Size = new Size(75, 23);
			this.bttApply.Text = "Apply";
			this.bttApply.Click += new EventHandler(this.bttApply_Click);
			this.bttClose.DialogResult = DialogResult.Cancel;
			this.bttClose.Location = new Point(190, 105);
			this.bttClose.Size = new Size(75, 23);
			this.bttClose.Text = "Close";
			this.lblResult.Location = new Point(12, 140);
			this.lblResult.Size = new Size(260, 20);
			this.CancelButton = this.bttClose;
			this.ClientSize = new Size(284, 170);
			this.Controls.AddRange(new Control[] { this.label1, this.txtMac, this.label2, this.txtIP, this.label3, this.cmbSubnetMask, this.bttApply, this.bttClose, this.lblResult });
			this.FormBorderStyle = FormBorderStyle.FixedDialog;
			this.MaximizeBox = false;
			this.MinimizeBox = false;
			this.StartPosition = FormStartPosition.CenterParent;
			this.Text = "Force IP Address";
			this.ResumeLayout(false);
		}

		private void bttApply_Click(object sender, EventArgs e)
		{
			IPAddress ip;
			if (!IPAddress.TryParse(txtIP.Text, out ip) || txtMac.Text == "")
			{
				lblResult.Text = "Insert a valid MAC and IP Address";
				return;
			}
			IPAddress BroadCast = UtilityClass.GetBroadcastAddress(myNetClass.TCPAdd, IPAddress.Parse(cmbSubnetMask.Text));
			lblResult.Text = myNetClass.WriteIPAdd(ip, txtMac.Text, BroadCast);
		}
	}
}
