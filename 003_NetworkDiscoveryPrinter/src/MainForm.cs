/*
 * Windows Forms front end that finds printers on the local network by broadcast, lists them in a
 * grid and writes settings back to a chosen one. Load reads the local adapters into
 * myNetClass.TCPAdd and the configuration box. Discovery or Refresh turns that address and the
 * chosen mask into a broadcast address, runs LanPrinterHelper.FindPrinter on a BackgroundWorker to
 * fill LanDeviceInfo, and the completed handler copies that list into NetDataGridView. A click on
 * a grid row copies its IP, name and port into the text boxes, which the name, IP and
 * configuration Apply buttons then read together with the current row. Four change flags decide
 * which fields of the printer's setup record the configuration Apply patches, and Add Printer
 * creates a TCP/IP port through WMI before running printui to install a queue.
 */
using System;
using System.IO;
using System.Net;
using System.Net.NetworkInformation;
using System.Windows.Forms;
using NetPrinterClass;
using System.Text;
using System.Diagnostics;
using System.Text.RegularExpressions;
using System.Data;
using System.Collections.Generic;
using System.Management;
using System.ComponentModel;
using System.Linq;
using System.Drawing;

namespace NetworkDiscoveryPrinter
{
	/// <summary>
	/// Holds the discovery results and the shared LanPrinterHelper state for all handlers; most
	/// handlers expect a discovery to have run and a grid row to be current.
	/// </summary>
	public class MainForm : Form
	{
		/// <summary>
		/// Grid built in code rather than by the designer; SetupDataGridView adds it to Controls on
		/// the first discovery, so before that it exists but is not shown.
		/// </summary>
		readonly DataGridView NetDataGridView = new DataGridView();
		/// <summary>
		/// Filled by FindPrinter on the worker thread and read by CompilaTabella on the UI thread
		/// after completion; Refresh clears it, while a plain Discovery does not clear it first.
		/// </summary>
		List<LanPrinterHelper.LANPPRINFO> LanDeviceInfo = new List<LanPrinterHelper.LANPPRINFO>();
		/// <summary>
		/// Carries TCPAdd, SubnetMask, Gateway and EmulSetting between handlers; TCPAdd starts as
		/// the local adapter address and is the base of every broadcast computation, but
		/// bttApplyPrinteName_Click overwrites it with the selected printer's address.
		/// </summary>
		LanPrinterHelper myNetClass = new LanPrinterHelper();
		private BackgroundWorker m_oWorker;
		/// <summary>
		/// Static and replaced on each GetPrinterInfo call; no other member reads it.
		/// </summary>
		private static ManagementScope oManagementScope;

		private IContainer components;
		private Button bttDiscovery;
		private Button bttRefresh;
		private Button bttAddPrinter;
		private Button bttSaveFile;
		private Button bttExit;
		private StatusStrip statusStrip1;
		private MenuStrip menuStrip1;
		private ToolStripMenuItem networkToolStripMenuItem;
		private DataGridView dataGridView1;
		private Button bttApply;
		private Button bttCancel;
		private DataSet AuthorsDataSet;
		private DataGridViewTextBoxColumn ColName;
		private DataGridViewTextBoxColumn colType;
		private DataGridViewTextBoxColumn colIpAddress;
		private DataGridViewTextBoxColumn colMacAddress;
		private DataGridViewTextBoxColumn colSubnet;
		private DataGridViewTextBoxColumn ColGateway;
		private DataGridViewTextBoxColumn colDHCP;
		private GroupBox groupBox2;
		private Button bttIPAddApply;
		private TextBox txtIPAdd;
		private Label label5;
		private PictureBox pictureBox3;
		private GroupBox groupBox3;
		private PictureBox pictureBox2;
		private Button bttApplyPrinteName;
		private TextBox txtPrinterName;
		private Label label6;
		private TabControl tabControl1;
		private TabPage tabIP;
		private GroupBox groupBox1;
		private PictureBox pictureBox1;
		private TextBox TxtTCPPort;
		private TextBox txtGateway;
		private ComboBox cmbSubnetMask;
		private Label label4;
		private Label label3;
		private Label label2;
		private ComboBox cmbDeviceType;
		private Label label1;
		private BackgroundWorker backgroundWorker1;
		private ToolStripStatusLabel toolStripStatusLabel1;
		private ToolStripProgressBar toolStripProgressBar1;
		private ToolStripMenuItem actionToolStripMenuItem;
		private ToolStripMenuItem pingToolStripMenuItem;
		private ToolStripMenuItem printTestPageToolStripMenuItem;
		private Button bttConfApply;
		private ToolStripMenuItem setTimeoutToolStripMenuItem;
		private ToolStripMenuItem secToolStripMenuItem;
		private ToolStripMenuItem secToolStripMenuItem1;
		private ToolStripMenuItem secToolStripMenuItem2;
		private ToolStripMenuItem secToolStripMenuItem3;
		private ToolStripMenuItem secToolStripMenuItem4;
		private Button button1;
		private Button bttForceIpAdd;
		private TextBox txtIPAdd_1;
		private Label label7;

		/// <summary>
		/// Designer controls are created first, then the worker is wired; progress reporting and
		/// cancellation are enabled here, before any click can call RunWorkerAsync.
		/// </summary>
		public MainForm()
		{
			InitializeComponent();

			// initialize the BackgroundWorker object
			m_oWorker = new BackgroundWorker();
			m_oWorker.DoWork += m_oWorker_DoWork;
			m_oWorker.ProgressChanged += m_oWorker_ProgressChanged;
			m_oWorker.RunWorkerCompleted += m_oWorker_RunWorkerCompleted;
			m_oWorker.WorkerReportsProgress = true;
			m_oWorker.WorkerSupportsCancellation = true;
		}
		/// <summary>
		/// Resets the status label to its idle look; handlers call it first so an earlier red error
		/// colour does not remain.
		/// </summary>
		void LabelDefault()
		{
			toolStripStatusLabel1.Text = "";
			toolStripStatusLabel1.BackColor = System.Drawing.Color.SteelBlue;
		}
		/// <summary>
		/// Copies LanDeviceInfo into NetDataGridView, with row index equal to list position. Status
		/// is written only for codes 51 and 50, so any other code leaves that cell unchanged. NUL
		/// padding is trimmed from both ends of name and ID, and a null value becomes empty text.
		/// </summary>
		void CompilaTabella()
		{
			// With no devices the grid is left untouched and only the status bar and cursor
			// change.
			if (LanDeviceInfo.Count == 0)
            {
				toolStripProgressBar1.Visible = false;
				toolStripStatusLabel1.Text = "No printer found";
				Cursor.Current = Cursors.Default;
				return;
            }
			NetDataGridView.AllowUserToAddRows = false;
			// Setting RowCount to the list size drops rows beyond it and adds blank ones as
			// needed, giving exactly one row per device.
			NetDataGridView.RowCount = LanDeviceInfo.Count;
			int i = 0;
			foreach (LanPrinterHelper.LANPPRINFO Element in LanDeviceInfo)
			{
				NetDataGridView.Rows[i].Cells["Index"].Value = i;
				NetDataGridView.Rows[i].Cells["IP Address"].Value = Element.TCPAddr;
				NetDataGridView.Rows[i].Cells["Mac Address"].Value = Element.MACAddr;
				NetDataGridView.Rows[i].Cells["TCP Port"].Value = Element.PortNumber;
				if (Element.PrStatus == 51)
				{
					NetDataGridView.Rows[i].Cells["Status"].Value = "INITIALIZED";
				}
				if (Element.PrStatus == 50)
				{
					NetDataGridView.Rows[i].Cells["Status"].Value = "NOT INITIALIZED";
				}
				if (Element.PrinterName != null)
				{
					NetDataGridView.Rows[i].Cells["Printer Name"].Value = Element.PrinterName.Trim('\0');
				}
				else
				{
					NetDataGridView.Rows[i].Cells["Printer Name"].Value = "";
				}
				if (Element.PrinterID != null)
				{
					NetDataGridView.Rows[i].Cells["Printer ID"].Value = Element.PrinterID.Trim('\0');
				}
				else
				{
					NetDataGridView.Rows[i].Cells["Printer ID"].Value = "";
				}
				i++;
			}
		}

		/// <summary>
		/// This event handler deals with the results of the
		/// background operation.
		/// </summary>
		private void m_oWorker_RunWorkerCompleted(object sender, RunWorkerCompletedEventArgs e)
		{
			// On cancellation the table is not rebuilt and the buttons stay disabled.
			if (e.Cancelled)
			{
				toolStripProgressBar1.Visible = false;
				toolStripStatusLabel1.Text = e.Result.ToString();
				return;
			}
			// Runs on the UI thread after the worker has finished writing LanDeviceInfo, so
			// reading the list and touching controls here happens after the writes end.
			this.CompilaTabella();
			this.Refresh();
			EnableButton();
			Cursor.Current = Cursors.Default;
			toolStripProgressBar1.Visible = false;
			toolStripStatusLabel1.Text = "Task Completed...";
		}

		/// <summary>
		/// This event handler updates the progress bar.
		/// </summary>
		private void m_oWorker_ProgressChanged(object sender, ProgressChangedEventArgs e)
		{
			// Shown here because discovery starts with the bar hidden; the bar keeps its default
			// 0..100 range, matching the percentages reported.
			toolStripProgressBar1.Visible = true;
			toolStripProgressBar1.Value = e.ProgressPercentage;
			toolStripStatusLabel1.Text = "Processing......"+toolStripProgressBar1.Value.ToString()+"%";
		}

		/// <summary>
		/// This event handler is where the actual work is done.
		/// </summary>
		private void m_oWorker_DoWork(object sender, DoWorkEventArgs e)
		{
			// this gets called on the worker thread
			List<object> genericlist = e.Argument as List<object>;
			// Argument order is fixed by btnGetPrinters_Click: index 0 the broadcast address, 1
			// the device list, 2 the delay in milliseconds.
			IPAddress TcpAdd = (IPAddress)genericlist[0];
			int Delay = (int)genericlist[2];
			// FindPrinter receives the LanDeviceInfo field itself, the same object placed at index
			// 1 of the argument list.
			myNetClass.FindPrinter(TcpAdd, LanDeviceInfo, Delay);
			// now make sure we're at 100%
			m_oWorker.ReportProgress(100);
		}
		/// <summary>
		/// Starts a discovery: sets up the grid, derives the broadcast address from
		/// myNetClass.TCPAdd and the mask text, and maps the checked timeout item to milliseconds.
		/// Only a caller passing EventArgs.Empty runs FindPrinter inline; a button click, and
		/// Refresh's null arguments, go to the worker, and a start while it is busy is ignored.
		/// </summary>
		public void btnGetPrinters_Click(object sender, EventArgs e)
		{
			LabelDefault();
			DisableButton();
			Cursor.Current = Cursors.WaitCursor;
			toolStripStatusLabel1.Text = "Please Wait, Discovery in progress...";
			SetupDataGridView();
			IPAddress NetMask = IPAddress.Parse(cmbSubnetMask.Text);
			IPAddress BroadCast = UtilityClass.GetBroadcastAddress(myNetClass.TCPAdd, NetMask);
			string checkedTimeout = "";
			if (setTimeoutToolStripMenuItem.HasDropDownItems)
			{
				// ToString of a menu item returns its Text, so the switch matches the captions;
				// with none checked the default of 2000 ms applies, the same as the item checked
				// at design time.
				foreach (ToolStripMenuItem item in setTimeoutToolStripMenuItem.DropDownItems.Cast<ToolStripMenuItem>())
				{
					if (item.Checked)
						checkedTimeout = item.ToString();
				}
			}
			int Delay;
			switch (checkedTimeout)
			{
				case "1 Sec":
					Delay = 1000;
					break;
				case "2 Sec":
					 Delay = 2000;
					break;
				case "3 Sec":
					 Delay = 3000;
					break;
				case "5 Sec":
					 Delay = 5000;
					break;
				case "10 Sec":
					 Delay = 10000;
					break;
				default:
					 Delay = 2000;
					break;
			}
			List<object> argument = new List<object>();
			argument.Add(BroadCast);
			argument.Add(LanDeviceInfo);
			argument.Add(Delay);
			// Inline path: the grid is filled only when FindPrinter returns true, and the buttons
			// are enabled either way.
			if (e == EventArgs.Empty)
			{
				bool CheckPR = myNetClass.FindPrinter(BroadCast, LanDeviceInfo, Delay);
				if (CheckPR)
					this.CompilaTabella();
				EnableButton();
				toolStripStatusLabel1.Text = "Task Completed...";
			}
			else if (!m_oWorker.IsBusy)
				m_oWorker.RunWorkerAsync(argument);
			// On the worker path the cursor is reset right away; the completed handler resets it
			// again when the work ends.
			Cursor.Current = Cursors.Default;
			this.Refresh();
		}
		/// <summary>
		/// Writes the current grid to the XML file picked in the dialog; cancelling the dialog
		/// writes nothing.
		/// </summary>
		private void button6_Click(object sender, EventArgs e)
		{
			LabelDefault();
			SaveFileDialog saveFileDialog1 = new SaveFileDialog();
			saveFileDialog1.Filter = "xml files (*.xml)|*.xml";
			saveFileDialog1.FilterIndex = 1;
			saveFileDialog1.RestoreDirectory = true;
			if (saveFileDialog1.ShowDialog() == DialogResult.OK)
			{
				this.SaveToFile(saveFileDialog1.FileName);
				toolStripStatusLabel1.Text = "File Written correcly";
			}
		}
		/// <summary>
		/// Wraps the grid's table in a new DataSet so WriteXml can emit it; column names carry
		/// underscores in place of spaces.
		/// </summary>
		public void SaveToFile(string FileName)
		{
			DataTable dt = GetDataTableFromDGV(NetDataGridView);
			DataSet ds = new DataSet();
			ds.Tables.Add(dt);
			ds.WriteXml(FileName);
		}
		/// <summary>
		/// Puts the buttons back to their start-up layout and then ends the application loop.
		/// </summary>
		private void button7_Click(object sender, EventArgs e)
		{
			LabelDefault();
			bttDiscovery.Location = new Point(10, 525);
			bttDiscovery.Visible = true;
			bttRefresh.Visible = false;
			bttAddPrinter.Visible = false;
			bttSaveFile.Visible = false;
			Application.Exit();
		}
		/// <summary>
		/// Fills the configuration box from the local adapters. Setting SelectedIndex to 1 fires
		/// cmbDeviceType_SelectedIndexChanged, which writes 9100 into the port box and so sets
		/// Port_Change; writing the gateway text sets Gw_Change the same way.
		/// </summary>
		public void MainForm_Load(object sender, EventArgs e)
		{
			bool bDhcp = false;
			bttDiscovery.Location = new Point(10, 525);
			cmbDeviceType.SelectedIndex = 1;
			toolStripProgressBar1.Visible = false;
			IPAddress GatewayAdd = null;
			NetworkInterface[] adapters = NetworkInterface.GetAllNetworkInterfaces();
			// Every non-loopback, non-tunnel adapter is visited and each one overwrites the shown
			// settings. The last qualifying adapter and its last IPv4 unicast address therefore end up
			// in myNetClass.TCPAdd and the configuration box. A DHCP adapter counts only if it
			// reports at least one DHCP server.
			foreach (NetworkInterface adapter in adapters)
			{
				if ((adapter.NetworkInterfaceType == NetworkInterfaceType.Loopback) | (adapter.NetworkInterfaceType == NetworkInterfaceType.Tunnel))
					continue;
				IPv4InterfaceStatistics stats = adapter.GetIPv4Statistics();
				IPInterfaceProperties properties = adapter.GetIPProperties();
				// The last gateway listed for the adapter is the one kept.
				foreach (GatewayIPAddressInformation gate in adapter.GetIPProperties().GatewayAddresses)
				{
					GatewayAdd = gate.Address;
				}
				if (adapter.GetIPProperties().GetIPv4Properties() != null)
					bDhcp = adapter.GetIPProperties().GetIPv4Properties().IsDhcpEnabled;
				else
					bDhcp = false;
				if (bDhcp == true)
				{
					IPAddressCollection dhcpServers = properties.DhcpServerAddresses;
					if (dhcpServers.Count > 0)
					{
						foreach (IPAddress dhcpInfo in dhcpServers)
						{
							UnicastIPAddressInformationCollection uniCast = adapter.GetIPProperties().UnicastAddresses;
							foreach (UnicastIPAddressInformation uni in uniCast.Where(u => u.Address.AddressFamily == System.Net.Sockets.AddressFamily.InterNetwork))
							{
								groupBox1.Text = "Configuration: "+adapter.Description;
								txtGateway.Text = (GatewayAdd != null) ? GatewayAdd.ToString() : "0.0.0.0";
								cmbSubnetMask.Text = uni.IPv4Mask.ToString();
								myNetClass.TCPAdd = uni.Address;
							}
						}
					}
				}
				else
				{
					UnicastIPAddressInformationCollection uniCast = properties.UnicastAddresses;
					foreach (UnicastIPAddressInformation uni in uniCast.Where(u => u.Address.AddressFamily == System.Net.Sockets.AddressFamily.InterNetwork))
					{
						groupBox1.Text = "Configuration: " + adapter.Description;
						txtGateway.Text = (GatewayAdd != null) ? GatewayAdd.ToString() : "0.0.0.0";
						cmbSubnetMask.Text = uni.IPv4Mask.ToString();
						myNetClass.TCPAdd = uni.Address;
					}
				}
			}
		}
		/// <summary>
		/// Lists every non-loopback, non-tunnel adapter in dataGridView1 and swaps the main buttons
		/// for Apply and Cancel. For each adapter the last IPv4 unicast address and its mask are
		/// taken, and missing values become 0.0.0.0. The Find variables are cleared at the end of
		/// each pass, so one adapter's values do not carry into the next row.
		/// </summary>
		private void networkToolStripMenuItem_Click(object sender, EventArgs e)
		{
			IPAddress FindAdd = null;
			IPAddress FindMaskAdd = null;
			IPAddress FindGateway = null;
			bool bDhcp = false;
			dataGridView1.Visible = true;
			bttExit.Visible = false;
			bttDiscovery.Visible = false;
			NetDataGridView.Visible = false;
			bttCancel.Visible = true;
			bttApply.Visible = true;
			NetworkInterface[] adapters = NetworkInterface.GetAllNetworkInterfaces();
			foreach (NetworkInterface adapter in adapters)
			{
				if ((adapter.NetworkInterfaceType == NetworkInterfaceType.Loopback) | (adapter.NetworkInterfaceType == NetworkInterfaceType.Tunnel))
					continue;
				IPv4InterfaceStatistics stats = adapter.GetIPv4Statistics();
				IPInterfaceProperties properties = adapter.GetIPProperties();
				foreach (GatewayIPAddressInformation gate in adapter.GetIPProperties().GatewayAddresses)
				{
					FindGateway = gate.Address;
				}
				if (adapter.GetIPProperties().GetIPv4Properties() != null)
					bDhcp = adapter.GetIPProperties().GetIPv4Properties().IsDhcpEnabled;
				else
					bDhcp = false;
				if (bDhcp == true)
				{
					IPAddressCollection dhcpServers = properties.DhcpServerAddresses;
					if (dhcpServers.Count > 0)
					{
						foreach (IPAddress dhcpInfo in dhcpServers)
						{
							UnicastIPAddressInformationCollection uniCast = adapter.GetIPProperties().UnicastAddresses;
							if (uniCast != null)
							{
								foreach (UnicastIPAddressInformation uni in uniCast)
								{
									if (uni.Address.AddressFamily == System.Net.Sockets.AddressFamily.InterNetwork)
									{
										FindAdd = uni.Address;
										FindMaskAdd = uni.IPv4Mask;
									}
								}
							}
						}
					}
				}
				// Not DHCP
				else
				{
					UnicastIPAddressInformationCollection uniCast = properties.UnicastAddresses;
					if (uniCast != null)
					{
						foreach (UnicastIPAddressInformation uni in uniCast)
						{
							if (uni.Address.AddressFamily == System.Net.Sockets.AddressFamily.InterNetwork)
							{
								FindAdd = uni.Address;
								FindMaskAdd = uni.IPv4Mask;
							}
						}
					}
				}
				if (FindGateway == null)
					FindGateway = IPAddress.Parse("0.0.0.0");
				if (FindAdd == null)
					FindAdd = IPAddress.Parse("0.0.0.0");
				if (FindMaskAdd == null)
					FindMaskAdd = IPAddress.Parse("0.0.0.0");
				string[] row;
				// With a physical address the row follows the designer column order: name, type,
				// IP, MAC, subnet, gateway, DHCP.
				if (adapter.GetPhysicalAddress() == null)
				{
					row = new string[] { adapter.Description, adapter.NetworkInterfaceType.ToString(),FindAdd.ToString(),"000",FindGateway.ToString(),bDhcp.ToString() };
				}
				else
				{
					row = new string[] { adapter.Description, adapter.NetworkInterfaceType.ToString(),FindAdd.ToString(),adapter.GetPhysicalAddress().ToString(),FindMaskAdd.ToString(),FindGateway.ToString(),bDhcp.ToString() };
				}
				dataGridView1.Rows.Add(row);
				
				FindAdd = null;
				FindGateway = null;
				FindMaskAdd = null;
			}
		}
		/// <summary>
		/// Takes the selected adapter row as the working network: cells 0, 2, 4 and 5 are read as
		/// name, IP, subnet and gateway, and the IP becomes myNetClass.TCPAdd, the base for later
		/// broadcast addresses. With MultiSelect off the loop runs at most once.
		/// </summary>
		private void bttApply_Click(object sender, EventArgs e)
		{
			LabelDefault();
			bttExit.Visible = true;
			bttDiscovery.Visible = true;
			bttCancel.Visible = false;
			bttApply.Visible = false;
			NetDataGridView.Visible = true;
			foreach (DataGridViewRow row in dataGridView1.SelectedRows)
			{
				groupBox1.Text = "Configuration: " + row.Cells[0].Value.ToString();
				txtGateway.Text = row.Cells[5].Value.ToString();
				cmbSubnetMask.Text = row.Cells[4].Value.ToString();
				myNetClass.TCPAdd = IPAddress.Parse(row.Cells[2].Value.ToString());
				myNetClass.SubnetMask = IPAddress.Parse(row.Cells[4].Value.ToString());
				myNetClass.Gateway = IPAddress.Parse(row.Cells[5].Value.ToString());
			}
			// Rows are cleared because the Network menu handler appends a fresh set each time it
			// opens.
			dataGridView1.Rows.Clear();
			dataGridView1.Visible = false;
		}
		/// <summary>
		/// Builds a DataTable with one column per visible grid column, turning spaces into
		/// underscores, so "Mac Address" becomes "Mac_Address". Each grid row is copied cell by
		/// cell into one array that is reused, and Rows.Add stores those values in a new DataRow.
		/// </summary>
		private DataTable GetDataTableFromDGV(DataGridView dgv)
		{
			DataTable dt = new DataTable();
			foreach (DataGridViewColumn column in dgv.Columns)
			{
				if (column.Visible)
				{
					string NomeColonna;
					NomeColonna = column.Name.Replace(" ", "_");
					dt.Columns.Add(NomeColonna);
				}
			}

			// Cycle through the DGV Data rows and populate the datatable row by row:
			object[] cellValues = new object[dgv.Columns.Count];
			foreach (DataGridViewRow row in dgv.Rows)
			{
				for (int i = 0; i < row.Cells.Count; i++)
				{
					cellValues[i] = row.Cells[i].Value;
				}
				dt.Rows.Add(cellValues);
			}
			return dt;
		}
		/// <summary>
		/// Leaves the adapter list without changing any network setting and restores the main view.
		/// </summary>
		private void bttCancel_Click(object sender, EventArgs e)
		{
			LabelDefault();
			bttExit.Visible = true;
			bttDiscovery.Visible = true;
			bttCancel.Visible = false;
			bttApply.Visible = false;
			dataGridView1.Rows.Clear();
			dataGridView1.Visible = false;
			NetDataGridView.Visible = true;
		}
		/// <summary>
		/// Called on every discovery; the Contains check and the -= before += keep a single grid
		/// instance and a single CellClick handler however often it runs. Column positions set here
		/// (1 IP, 3 name, 5 port) are the ones CellClick reads by index.
		/// </summary>
		void SetupDataGridView()
		{
			if (!Controls.Contains(NetDataGridView))
				Controls.Add(NetDataGridView);
			NetDataGridView.ColumnCount = 7;
			NetDataGridView.Columns[0].Name = "Index";
			NetDataGridView.Columns[1].Name = "Ip Address";
			NetDataGridView.Columns[2].Name = "Mac Address";
			NetDataGridView.Columns[3].Name = "Printer Name";
			NetDataGridView.Columns[4].Name = "Status";
			NetDataGridView.Columns[5].Name = "TCP Port";
			NetDataGridView.Columns[6].Name = "Printer ID";

			NetDataGridView.ColumnHeadersDefaultCellStyle.BackColor = System.Drawing.Color.Navy;
			NetDataGridView.ColumnHeadersDefaultCellStyle.ForeColor = System.Drawing.Color.Honeydew;
			NetDataGridView.ColumnHeadersDefaultCellStyle.Font = new System.Drawing.Font(NetDataGridView.Font, System.Drawing.FontStyle.Bold);
			NetDataGridView.ColumnHeadersHeight = 25;
			NetDataGridView.Location = new System.Drawing.Point(12, 27);
			NetDataGridView.Size = new System.Drawing.Size(800, 450);
			NetDataGridView.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.DisplayedCellsExceptHeaders;
			NetDataGridView.ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single;
			NetDataGridView.CellBorderStyle = DataGridViewCellBorderStyle.Single;
			NetDataGridView.GridColor = System.Drawing.Color.Black;
			NetDataGridView.RowHeadersVisible = true;
			NetDataGridView.ColumnHeadersVisible = true;
			NetDataGridView.SelectionMode = DataGridViewSelectionMode.FullRowSelect;
			NetDataGridView.MultiSelect = false;
			NetDataGridView.ReadOnly = true;
			NetDataGridView.CellClick -= new DataGridViewCellEventHandler(NetDataGridView_CellClick);
			NetDataGridView.CellClick += new DataGridViewCellEventHandler(NetDataGridView_CellClick);
		}
		void NetDataGridView_CellClick(object sender, DataGridViewCellEventArgs e)
		{
			// The clicked row is the event's: under Mono the selection moves only after CellClick.
			if (e != null && e.RowIndex >= 0)
			{
				DataGridViewRow row = NetDataGridView.Rows[e.RowIndex];
				// Filling txtIPAdd_1 and TxtTCPPort from the row raises their TextChanged
				// handlers, which set Ip_Change and Port_Change.
				txtIPAdd.Text = row.Cells[1].Value.ToString();
				txtIPAdd_1.Text = row.Cells[1].Value.ToString();
				txtPrinterName.Text = row.Cells[3].Value.ToString();
				TxtTCPPort.Text = row.Cells[5].Value.ToString();
			}
		}
		/// <summary>
		/// Clears the rows and LanDeviceInfo, then calls the discovery handler; null is not
		/// EventArgs.Empty, so discovery takes the worker path.
		/// </summary>
		void bttRefresh_Click(object sender, EventArgs e)
		{
			LabelDefault();
			DisableButton();
			NetDataGridView.Rows.Clear();
			NetDataGridView.Refresh();
			LanDeviceInfo.Clear();
			btnGetPrinters_Click(null,null);
		}
		/// <summary>
		/// Sets the default port per device type: the second entry gives 9100, the first entry and
		/// any other text give 10001. Writing TxtTCPPort sets Port_Change through its TextChanged
		/// handler.
		/// </summary>
		void cmbDeviceType_SelectedIndexChanged(object sender, EventArgs e)
		{
			string DeviceType = cmbDeviceType.Text;
			switch (DeviceType)
			{
				case "PR2":
					TxtTCPPort.Text = "10001";
					break;
				case "MB2 ADF":
					TxtTCPPort.Text = "9100";
					break;
				default:
					TxtTCPPort.Text = "10001";
					break;
			}
		}
		/// <summary>
		/// Accepts only digit strings of up to five characters whose value is outside 1..1024, not
		/// above 65535, and not 9999, 30704, 30718 or 14000..14009. An empty string fails at
		/// TryParse. "0" passes, because the low-range test needs a value above 0;
		/// bttConfApply_Click rejects it with its own bound.
		/// </summary>
		private Boolean ValidatePort(string PortString)
		{
			Int32 intPort;
			Boolean tried = false;

			// Port number cannot be more than 5 characters. It will also take care of the port number reserved by other
			// models. Printer Port number can range from 1024-65535. If other reserved numbers are given then it should fail
			if (PortString.Length > 5)
			{
				return false;
			}

			//Regex is Regular Expression - used for matching the strings or patterns
			//This following Regex will match for a non-digit character
			if (Regex.IsMatch(PortString, "[^0-9]"))
			{
				return false;
			}

			//the function will try to convert it to a number. If passed a non-numeric string or any other value then the function
			//will fail.
			tried = Int32.TryParse(PortString, out intPort);
			if (!tried)
			{
				return false;
			}

			//Port number cannot be 1024 or less
			if ((intPort <= 1024) & (intPort > 0))
			{
				return false;
			}

			if (intPort > 65535)
			{
				return false;
			}

			if (intPort == 9999)
			{
				return false;
			}

			// Port 30704 is by default used for the PRESENTATION TRAY feature - should not be allowed
			if (intPort == 30704)
			{
				return false;
			}

			// Port 30718 is by default used for the PRESENTATION TRAY feature - should not be allowed
			if (intPort == 30718)
			{
				return false;
			}

			// Printer Ports 14000 to 14009 are reserved for EPSON - should not allow these ports
			if ((intPort >= 14000) & (intPort <= 14009))
			{
				return false;
			}
			return true;
		}
		/// <summary>
		/// Installs a Windows print queue for the selected printer. It checks that the fixed queue
		/// name does not exist, takes the port from the current grid row, and asks for an emulation
		/// and an .inf file. It then creates or updates a raw TCP/IP port named IP_ plus the
		/// address through WMI and runs printui to bind queue, driver file and port.
		/// </summary>
		void bttAddPrinter_Click(object sender, EventArgs e)
		{
			LabelDefault();
			int TcpPort = 0;

			if(txtIPAdd.Text == "")
            {
				toolStripStatusLabel1.BackColor = System.Drawing.Color.Red;
				toolStripStatusLabel1.ForeColor = System.Drawing.Color.Black;
				toolStripStatusLabel1.Text = "No printer selected";
				return;
			}
			//Check if Printer Already Exist
			bool bFindPrinter = GetPrinterInfo("Midetia PR2 Lan");
			if (bFindPrinter)
            {
				MessageBox.Show("Printer Already exist, please remove it.", "Important Message");
				return;
            }

			// A port cell that does not parse leaves TcpPort at 0.
			Int32.TryParse(NetDataGridView.CurrentRow.Cells["TCP Port"].FormattedValue.ToString(), out TcpPort);
			SelectEmul TypeOfEmul = new SelectEmul();
			DialogResult res = TypeOfEmul.ShowDialog();
			if (res == DialogResult.Cancel)
				return;
			
			string sProgFiles = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles);
			string Dir_Printer = "";
			Dir_Printer = sProgFiles + @"\PR2_ToolKit+\PrinterDriver";
			// The toolkit folder is preferred when it exists; otherwise EmulSetting picks a
			// subfolder, and an unmatched value keeps the toolkit path as the dialog's starting
			// directory.
			if (Directory.Exists(Dir_Printer))
			{
				Dir_Printer = sProgFiles + @"\PR2_ToolKit+\PrinterDriver";
			}
			else
            {
				if (myNetClass.EmulSetting == "PR2")
				{
					Dir_Printer = sProgFiles + @"\PR2_Driver+\PrinterDriver";
				}
				if (myNetClass.EmulSetting == "X24")
				{
					Dir_Printer = sProgFiles + @"\PR2_Driver+\PrinterDriver\IBM\X24";
				}
				if (myNetClass.EmulSetting == "PPII")
				{
					Dir_Printer = sProgFiles + @"\PR2_Driver+\PrinterDriver\IBM\ProprinterII";
				}
			}
			string fileName = string.Empty;
			OpenFileDialog openFileDialog1 = new OpenFileDialog();
			openFileDialog1.Filter = "inf files (*.inf)|*.inf";
			openFileDialog1.Title = "Select a inf file";
			openFileDialog1.InitialDirectory = Dir_Printer;
			if (openFileDialog1.ShowDialog() == DialogResult.OK)
			{
				fileName = openFileDialog1.FileName;
			}
			// Cancelling the file dialog leaves fileName empty and stops before any port is
			// created.
			if (fileName == string.Empty)
				return;
			
			string PortName = "IP_" + txtIPAdd.Text;
			ManagementClass managementClass = new ManagementClass("Win32_TCPIPPrinterPort"); //creating Instance of TCP_IP Printers Port
			ManagementObject managementObject = managementClass.CreateInstance();			 //managementObject Instance of the Class
			managementObject["Name"] = PortName;											//Assigning Port name
			managementObject["HostAddress"] = IPAddress.Parse(txtIPAdd.Text);				//Trying to Parse the IP Address of the Network Printer to IPv4 Address
			managementObject["PortNumber"] = TcpPort;
			managementObject["Protocol"] = 1;												//Assigning The Protocol , in this case RAW (1)
			managementObject["SNMPCommunity"] = "public";									//SNMP community, default "public"
			managementObject["SNMPEnabled"] = false;										//SNMP disabled
			managementObject["SNMPDevIndex"] = 1;											//Assigning the SNMP(Simple Network Management Protocol) number
			PutOptions oOption = new PutOptions();
			oOption.Type = PutType.UpdateOrCreate;											//Update the port if it exists, otherwise create it
			managementObject.Put(oOption);
			// The port name created above is passed to printui so the new queue uses that port;
			// WaitForExit holds the UI until rundll32 returns, and the message is shown whatever
			// its outcome.
			string CmdStr = "printui.dll,PrintUIEntry /if /b \"Midetia PR2 Lan\" /f \"" + fileName + "\" /r " + PortName + " /m \"Midetia PR2\"";	//Preparing the Rundll32 Command
			Process p = new Process();
			p.EnableRaisingEvents = false;
			p.StartInfo.FileName = "rundll32";
			p.StartInfo.Arguments = CmdStr;
			p.Start();
			p.WaitForExit();
			MessageBox.Show("Printer added");
		}
		/// <summary>
		/// Returns true as soon as WMI lists any Win32_Printer with exactly this name, false when
		/// none does. Backslashes are doubled because WQL string literals use the backslash as an
		/// escape.
		/// </summary>
		public static bool GetPrinterInfo(string sPrinterName)
		{
			oManagementScope = new ManagementScope(ManagementPath.DefaultPath);
			oManagementScope.Connect();
			SelectQuery oSelectQuery = new SelectQuery();
			oSelectQuery.QueryString = @"SELECT * FROM Win32_Printer WHERE Name = '" + sPrinterName.Replace(@"\", @"\\") + "'";
			ManagementObjectSearcher oObjectSearcher = new ManagementObjectSearcher(oManagementScope, oSelectQuery);
			ManagementObjectCollection oObjectCollection = oObjectSearcher.Get();
			foreach (ManagementObject oItem in oObjectCollection)
			{
				string name = "Name : " + oItem["Name"].ToString();
				string portname = "PortName : " + oItem["PortName"].ToString();
				string drivername = "DriverName : " + oItem["DriverName"].ToString();
				string deviceid = "DeviceID : " + oItem["DeviceID"].ToString();
				string shared = "Shared : " + oItem["Shared"].ToString();

				return true;
			}
			return false;
		}
		/// <summary>
		/// Writes the typed name to the selected printer. TCPAdd is set to that printer's address
		/// before WritePrinterName and stays set afterwards, so later broadcast computations start
		/// from the printer's address instead of the local one. On success the grid cell is updated
		/// to match.
		/// </summary>
		void bttApplyPrinteName_Click(object sender, EventArgs e)
		{
			LabelDefault();
			if (txtPrinterName.Text == "")
			{
				toolStripStatusLabel1.BackColor = System.Drawing.Color.Red;
				toolStripStatusLabel1.ForeColor = System.Drawing.Color.Black;
				toolStripStatusLabel1.Text = "Invalid Printer Name";
				return;
			}
			if (NetDataGridView.CurrentRow == null)
			{
				toolStripStatusLabel1.BackColor = System.Drawing.Color.Red;
				toolStripStatusLabel1.Text = "Please select the printer";
				return;
			}
			string TcpAdd = NetDataGridView.CurrentRow.Cells["Ip Address"].FormattedValue.ToString();
			myNetClass.TCPAdd = IPAddress.Parse(TcpAdd);
			bool bRet = myNetClass.WritePrinterName(myNetClass, txtPrinterName.Text);
			if (!bRet)
			{
				toolStripStatusLabel1.BackColor = System.Drawing.Color.Red;
				toolStripStatusLabel1.Text = "Error on writing Printer name, max name length 24 char";
				return;
			}
			else
			{
				toolStripStatusLabel1.Text = "Writing printer name Succesfull";
			}
			NetDataGridView.CurrentRow.Cells["Printer name"].Value = txtPrinterName.Text;
		}
		/// <summary>
		/// Only a Success reply changes the status; any other reply leaves the earlier text in
		/// place.
		/// </summary>
		void pingToolStripMenuItem_Click(object sender, EventArgs e)
		{
			Ping p = new Ping();
			if (txtIPAdd.Text == "")
			{
				toolStripStatusLabel1.Text = "Invalid Ip Address";
				return;
			}
			PingReply pr = p.Send(IPAddress.Parse(txtIPAdd.Text));
			if (pr.Status.ToString() == "Success")
			{
				toolStripStatusLabel1.Text = "Ip Success";
			}
		}
		void bttIPAddApply_Click(object sender, EventArgs e)
		{
			LabelDefault();
			if (txtIPAdd.Text == "")
			{
				toolStripStatusLabel1.BackColor = System.Drawing.Color.Red;
				toolStripStatusLabel1.Text = "Invalid IP Address";
				return;
			}
			if (NetDataGridView.CurrentRow == null)
			{
				toolStripStatusLabel1.BackColor = System.Drawing.Color.Red;
				toolStripStatusLabel1.Text = "No printer selected";
				return;
			}
			string number = txtIPAdd.Text;
			string validation = "^(([0-9]|[1-9][0-9]|1[0-9]{2}|2[0-4][0-9]|25[0-5])\\.){3}([0-9]|[1-9][0-9]|1[0-9\u200C\u200B]{2}|2[0-4][0-9]|25[0-5])$";
			Regex reg = new Regex(validation, RegexOptions.IgnoreCase | RegexOptions.Singleline);
			Match m = reg.Match(number);
			if (!m.Success)
			{
				MessageBox.Show("Insert a valid IP Address");
				return;
			}
			Ping p = new Ping();
			if (txtIPAdd.Text != "0.0.0.0")
            {
				PingReply pr = p.Send(IPAddress.Parse(txtIPAdd.Text));
				if (pr.Status.ToString() == "Success")
				{
					MessageBox.Show("IP Address in use");
					return;
				}
			}
			string MacAddr = NetDataGridView.CurrentRow.Cells["Mac Address"].FormattedValue.ToString();
			IPAddress subnetMask = IPAddress.Parse(cmbSubnetMask.Text);
			// The broadcast comes from myNetClass.TCPAdd and the mask box, as in discovery, and
			// the status shows the text WriteIPAdd returns.
			IPAddress BroadCast = UtilityClass.GetBroadcastAddress(myNetClass.TCPAdd, subnetMask);
			toolStripStatusLabel1.Text = myNetClass.WriteIPAdd(IPAddress.Parse(txtIPAdd.Text), MacAddr, BroadCast);
		}
		/// <summary>
		/// Sends a fixed ASCII text to the address and port in the boxes with a 1000 timeout; a
		/// port that does not parse becomes 0, and txtIPAdd must hold a parsable address or Parse
		/// throws.
		/// </summary>
		void printTestPageToolStripMenuItem_Click(object sender, EventArgs e)
		{
			if (txtPrinterName.Text.Length == 0)
			{
				toolStripStatusLabel1.BackColor = System.Drawing.Color.Red;
				toolStripStatusLabel1.Text = "Invalid Printer Name";
				return;
			}
			int Port = 0;
			Int32.TryParse(TxtTCPPort.Text,out Port);
			byte[] bytes = Encoding.ASCII.GetBytes("Stampa pagina di prova");
			myNetClass.WriteToIpAddress(IPAddress.Parse(txtIPAdd.Text), Port, bytes, 1000);
		}
		/// <summary>
		/// Change flag read by bttConfApply_Click, together with Gw_Change, Sub_Change and
		/// Ip_Change. TextChanged fires for programmatic writes too, so a grid row click or form
		/// load also sets it, and this class never resets it.
		/// </summary>
		bool Port_Change = false;
		void TxtTCPPort_TextChanged(object sender, EventArgs e)
		{
			Port_Change = true;
		}
		/// <summary>
		/// Reads setup record 0 from the selected printer, patches the changed fields in place,
		/// writes it back, then also sends the address from txtIPAdd_1 through WriteIPAdd. Returns
		/// silently when no flag is set. Offsets patched: 24 and 25 for the port's low and high
		/// byte, 10 for the subnet code, 16 to 19 for the gateway octets.
		/// </summary>
		void bttConfApply_Click(object sender, EventArgs e)
		{
			LabelDefault();
			byte[] Qreply = null;
			if ((Port_Change == false) & (Gw_Change == false) & (Sub_Change == false) & (Ip_Change == false))
				return;
			if (NetDataGridView.CurrentRow == null)
			{
				toolStripStatusLabel1.BackColor = System.Drawing.Color.Red;
				toolStripStatusLabel1.Text = "No printer selected";
				return;
			}
			if (txtIPAdd_1.Text == "")
			{
				toolStripStatusLabel1.BackColor = System.Drawing.Color.Red;
				toolStripStatusLabel1.Text = "Invalid IP Address";
				return;
			}
			string number = txtIPAdd_1.Text;
			string validation = "^(([0-9]|[1-9][0-9]|1[0-9]{2}|2[0-4][0-9]|25[0-5])\\.){3}([0-9]|[1-9][0-9]|1[0-9\u200C\u200B]{2}|2[0-4][0-9]|25[0-5])$";
			Regex reg = new Regex(validation, RegexOptions.IgnoreCase | RegexOptions.Singleline);
			Match m = reg.Match(number);
			if (!m.Success)
			{
				MessageBox.Show("Insert a valid IP Address");
				return;
			}
			bool bRet;
			int PortLower;
			int PortUpper;
			string IpRow = NetDataGridView.CurrentRow.Cells["Ip Address"].FormattedValue.ToString();
			IPAddress Ipvar = IPAddress.Parse(IpRow);
			// Qreply is filled through ref by QuerySetupRecord; if the query fails nothing is
			// written to the printer.
			bRet = myNetClass.QuerySetupRecord(Ipvar, ref Qreply, LanPrinterHelper.Query_Record_0);
			if (!bRet)
            {
				toolStripStatusLabel1.BackColor = System.Drawing.Color.Red;
				toolStripStatusLabel1.Text = "Error occurs during configuration";
				return;
			}
				
			if (Port_Change)
			{
				bool PortOk = ValidatePort(TxtTCPPort.Text);
				int NewPort = 0;
				Int32.TryParse(TxtTCPPort.Text, out NewPort);
				// Only ports ValidatePort accepts within 1..32767 pass here, and this bound is what
				// keeps the byte split below exact.
				if (!PortOk || NewPort < 1 || NewPort > 32767)
				{
					toolStripStatusLabel1.BackColor = System.Drawing.Color.Red;
					MessageBox.Show("Insert a valid TCP Port number");
					return;
				}
				// Worked example: port 10001 is 0x2711, so PortLower is 0x11 (17), and 0x2700
				// (9984) divided by 255 gives 39, which is 0x27. In general h·256/255 is h plus
				// h/255, and integer division drops that fraction.
				PortLower = NewPort & 0x00FF;		//Mask off port MSB - Using31:8
				PortUpper = (NewPort & 0xFF00) / 255;	//Mask off port LSB - Using31:8
				Qreply[24] = (byte)PortLower;
				Qreply[25] = (byte)PortUpper;
			}
			if (Sub_Change)
			{
				byte NewSub = (byte)(cmbSubnetMask.SelectedIndex + 1);
				byte OldSub = Qreply[10];
				if (NewSub != OldSub)
					Qreply[10] = NewSub;
			}
			if (Gw_Change)
			{
				string[] gatewayOctets = null;
				gatewayOctets = txtGateway.Text.Split(".".ToCharArray());
				int octetIndex = 0;
				foreach (string octet in gatewayOctets)
				{
					Qreply[16 + octetIndex] = (byte)Convert.ToInt32(octet);
					octetIndex++;
				}
			}
			// The port cell is updated only when the record write succeeds; WriteIPAdd below runs
			// either way.
			bRet = myNetClass.WriteSetupRecord(Ipvar, Qreply);
			if (bRet)
            {
				NetDataGridView.CurrentRow.Cells["TCP Port"].Value = TxtTCPPort.Text;
			}
			string MacAddr = NetDataGridView.CurrentRow.Cells["Mac Address"].FormattedValue.ToString();
			IPAddress subnetMask = IPAddress.Parse(cmbSubnetMask.Text);
			IPAddress BroadCast = UtilityClass.GetBroadcastAddress(myNetClass.TCPAdd, subnetMask);
			toolStripStatusLabel1.Text = myNetClass.WriteIPAdd(IPAddress.Parse(txtIPAdd_1.Text), MacAddr, BroadCast);
			// A failed setup record write, or WriteIPAdd's own failure text, stays on the status bar.
			if (!bRet)
			{
				toolStripStatusLabel1.BackColor = System.Drawing.Color.Red;
				toolStripStatusLabel1.Text = "Error occurs during configuration";
			}
			else if (toolStripStatusLabel1.Text.EndsWith(" written"))
				toolStripStatusLabel1.Text = "Configuration written";
			else
				toolStripStatusLabel1.BackColor = System.Drawing.Color.Red;
		}
		/// <summary>
		/// Set by txtGateway's TextChanged, which MainForm_Load and bttApply_Click also trigger
		/// when they write the gateway text.
		/// </summary>
		bool Gw_Change = false;
		void txtGatevay_textChange(object sender, EventArgs e)
		{
			Gw_Change = true;
		}
		/// <summary>
		/// Set whenever the subnet combo's selected index changes, including when code assigns its
		/// Text.
		/// </summary>
		bool Sub_Change = false;
		void cmbSubnetMask_SelectedIndexChanged(object sender, EventArgs e)
		{
			Sub_Change = true;
		}
		/// <summary>
		/// Disables the action buttons while a discovery runs; Discovery itself stays enabled, and
		/// a second worker start is blocked by the IsBusy check instead.
		/// </summary>
		void DisableButton()
		{
			bttRefresh.Enabled = false;
			bttAddPrinter.Enabled = false;
			bttSaveFile.Enabled = false;
			bttApplyPrinteName.Enabled = false;
			bttConfApply.Enabled = false;
			bttIPAddApply.Enabled = false;
		}
		/// <summary>
		/// Re-enables the actions and, after the first run, replaces Discovery with Refresh, Add
		/// Printer and Save File.
		/// </summary>
		void EnableButton()
		{
			bttDiscovery.Visible = false;
			bttRefresh.Visible = true;
			bttAddPrinter.Visible = true;
			bttSaveFile.Visible = true;
			bttRefresh.Enabled = true;
			bttAddPrinter.Enabled = true;
			bttSaveFile.Enabled = true;
			bttApplyPrinteName.Enabled = true;
			bttConfApply.Enabled = true;
			bttIPAddApply.Enabled = true;
		}
		/// <summary>
		/// Makes the timeout items act as one choice: CheckOnClick has already toggled the clicked
		/// item, and this loop forces it checked and all others unchecked, so clicking the checked
		/// item keeps it checked.
		/// </summary>
		void item_Click(object sender, EventArgs e)
		{
			ToolStripMenuItem item = sender as ToolStripMenuItem;
			foreach (ToolStripMenuItem OBJ in setTimeoutToolStripMenuItem.DropDownItems.Cast<ToolStripMenuItem>())
			{
				if (OBJ == item)
					OBJ.Checked = true;
				else
					OBJ.Checked = false;
			}
		}
		/// <summary>
		/// Starts the Windows on-screen keyboard.
		/// </summary>
		void button1_Click(object sender, System.EventArgs e)
		{
			Process.Start("osk.exe");
		}
		void txtIPAdd_TextChanged(object sender, EventArgs e)
		{

		}
		void label5_Click(object sender, EventArgs e)
		{

		}
		/// <summary>
		/// Opens ForceIP modally; its button is disabled and hidden by the designer settings.
		/// </summary>
		void bttForceIpAdd_Click(object sender, EventArgs e)
		{
			ForceIP fs = new ForceIP();
			fs.ShowDialog();
		}
		bool Ip_Change = false;
		void txtIPAdd_1_TextChanged(object sender, EventArgs e)
		{
			Ip_Change = true;
		}

		/// <summary>
		/// Frees the designer components container when disposing, then lets the base form dispose
		/// its controls.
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
		/// Designer layout and event wiring. The subnet list order matters to bttConfApply_Click,
		/// which derives the record code from SelectedIndex, and the timeout captions must match
		/// the strings in btnGetPrinters_Click's switch.
		/// </summary>
		private void InitializeComponent()
		{
			ComponentResourceManager resources = new ComponentResourceManager(typeof(MainForm));
			DataGridViewCellStyle dataGridViewCellStyle1 = new DataGridViewCellStyle();
			DataGridViewCellStyle dataGridViewCellStyle2 = new DataGridViewCellStyle();
			this.bttDiscovery = new Button();
			this.bttRefresh = new Button();
			this.bttAddPrinter = new Button();
			this.bttSaveFile = new Button();
			this.bttExit = new Button();
			this.statusStrip1 = new StatusStrip();
			this.toolStripStatusLabel1 = new ToolStripStatusLabel();
			this.toolStripProgressBar1 = new ToolStripProgressBar();
			this.menuStrip1 = new MenuStrip();
			this.networkToolStripMenuItem = new ToolStripMenuItem();
			this.actionToolStripMenuItem = new ToolStripMenuItem();
			this.pingToolStripMenuItem = new ToolStripMenuItem();
			this.printTestPageToolStripMenuItem = new ToolStripMenuItem();
			this.setTimeoutToolStripMenuItem = new ToolStripMenuItem();
			this.secToolStripMenuItem = new ToolStripMenuItem();
			this.secToolStripMenuItem1 = new ToolStripMenuItem();
			this.secToolStripMenuItem2 = new ToolStripMenuItem();
			this.secToolStripMenuItem3 = new ToolStripMenuItem();
			this.secToolStripMenuItem4 = new ToolStripMenuItem();
			this.dataGridView1 = new DataGridView();
			this.ColName = new DataGridViewTextBoxColumn();
			this.colType = new DataGridViewTextBoxColumn();
			this.colIpAddress = new DataGridViewTextBoxColumn();
			this.colMacAddress = new DataGridViewTextBoxColumn();
			this.colSubnet = new DataGridViewTextBoxColumn();
			this.ColGateway = new DataGridViewTextBoxColumn();
			this.colDHCP = new DataGridViewTextBoxColumn();
			this.bttApply = new Button();
			this.bttCancel = new Button();
			this.AuthorsDataSet = new DataSet();
			this.groupBox2 = new GroupBox();
			this.pictureBox3 = new PictureBox();
			this.bttIPAddApply = new Button();
			this.txtIPAdd = new TextBox();
			this.label5 = new Label();
			this.groupBox3 = new GroupBox();
			this.pictureBox2 = new PictureBox();
			this.bttApplyPrinteName = new Button();
			this.txtPrinterName = new TextBox();
			this.label6 = new Label();
			this.tabControl1 = new TabControl();
			this.tabIP = new TabPage();
			this.bttConfApply = new Button();
			this.groupBox1 = new GroupBox();
			this.txtIPAdd_1 = new TextBox();
			this.label7 = new Label();
			this.pictureBox1 = new PictureBox();
			this.TxtTCPPort = new TextBox();
			this.txtGateway = new TextBox();
			this.cmbSubnetMask = new ComboBox();
			this.label4 = new Label();
			this.label3 = new Label();
			this.label2 = new Label();
			this.cmbDeviceType = new ComboBox();
			this.label1 = new Label();
			this.backgroundWorker1 = new BackgroundWorker();
			this.button1 = new Button();
			this.bttForceIpAdd = new Button();
			this.statusStrip1.SuspendLayout();
			this.menuStrip1.SuspendLayout();
			((ISupportInitialize)(this.dataGridView1)).BeginInit();
			((ISupportInitialize)(this.AuthorsDataSet)).BeginInit();
			this.groupBox2.SuspendLayout();
			((ISupportInitialize)(this.pictureBox3)).BeginInit();
			this.groupBox3.SuspendLayout();
			((ISupportInitialize)(this.pictureBox2)).BeginInit();
			this.tabControl1.SuspendLayout();
			this.tabIP.SuspendLayout();
			this.groupBox1.SuspendLayout();
			((ISupportInitialize)(this.pictureBox1)).BeginInit();
			this.SuspendLayout();
			// 
			// bttDiscovery
			// 
			this.bttDiscovery.Font = new Font("Microsoft Sans Serif", 12F, FontStyle.Regular, GraphicsUnit.Point, ((byte)(0)));
			this.bttDiscovery.Image = ((Image)(resources.GetObject("bttDiscovery.Image")));
			this.bttDiscovery.ImageAlign = ContentAlignment.TopCenter;
			this.bttDiscovery.Location = new Point(567, 485);
			this.bttDiscovery.Name = "bttDiscovery";
			this.bttDiscovery.Size = new Size(100, 69);
			this.bttDiscovery.TabIndex = 1;
			this.bttDiscovery.Text = "Discovery";
			this.bttDiscovery.TextAlign = ContentAlignment.BottomCenter;
			this.bttDiscovery.UseVisualStyleBackColor = true;
			this.bttDiscovery.Click += new EventHandler(this.btnGetPrinters_Click);
			// 
			// bttRefresh
			// 
			this.bttRefresh.Font = new Font("Microsoft Sans Serif", 12F, FontStyle.Regular, GraphicsUnit.Point, ((byte)(0)));
			this.bttRefresh.Image = ((Image)(resources.GetObject("bttRefresh.Image")));
			this.bttRefresh.ImageAlign = ContentAlignment.TopCenter;
			this.bttRefresh.Location = new Point(12, 485);
			this.bttRefresh.Name = "bttRefresh";
			this.bttRefresh.Size = new Size(100, 69);
			this.bttRefresh.TabIndex = 5;
			this.bttRefresh.Text = "Refresh";
			this.bttRefresh.TextAlign = ContentAlignment.BottomCenter;
			this.bttRefresh.UseVisualStyleBackColor = true;
			this.bttRefresh.Visible = false;
			this.bttRefresh.Click += new EventHandler(this.bttRefresh_Click);
			// 
			// bttAddPrinter
			// 
			this.bttAddPrinter.Font = new Font("Microsoft Sans Serif", 12F, FontStyle.Regular, GraphicsUnit.Point, ((byte)(0)));
			this.bttAddPrinter.Image = ((Image)(resources.GetObject("bttAddPrinter.Image")));
			this.bttAddPrinter.ImageAlign = ContentAlignment.TopCenter;
			this.bttAddPrinter.Location = new Point(151, 485);
			this.bttAddPrinter.Name = "bttAddPrinter";
			this.bttAddPrinter.Size = new Size(100, 69);
			this.bttAddPrinter.TabIndex = 6;
			this.bttAddPrinter.Text = "Add Printer";
			this.bttAddPrinter.TextAlign = ContentAlignment.BottomCenter;
			this.bttAddPrinter.UseVisualStyleBackColor = true;
			this.bttAddPrinter.Visible = false;
			this.bttAddPrinter.Click += new EventHandler(this.bttAddPrinter_Click);
			// 
			// bttSaveFile
			// 
			this.bttSaveFile.Font = new Font("Microsoft Sans Serif", 12F, FontStyle.Regular, GraphicsUnit.Point, ((byte)(0)));
			this.bttSaveFile.Image = ((Image)(resources.GetObject("bttSaveFile.Image")));
			this.bttSaveFile.ImageAlign = ContentAlignment.TopCenter;
			this.bttSaveFile.Location = new Point(298, 485);
			this.bttSaveFile.Name = "bttSaveFile";
			this.bttSaveFile.Size = new Size(100, 69);
			this.bttSaveFile.TabIndex = 7;
			this.bttSaveFile.Text = "Save File";
			this.bttSaveFile.TextAlign = ContentAlignment.BottomCenter;
			this.bttSaveFile.UseVisualStyleBackColor = true;
			this.bttSaveFile.Visible = false;
			this.bttSaveFile.Click += new EventHandler(this.button6_Click);
			// 
			// bttExit
			// 
			this.bttExit.Font = new Font("Microsoft Sans Serif", 12F, FontStyle.Regular, GraphicsUnit.Point, ((byte)(0)));
			this.bttExit.Image = ((Image)(resources.GetObject("bttExit.Image")));
			this.bttExit.ImageAlign = ContentAlignment.TopCenter;
			this.bttExit.Location = new Point(439, 485);
			this.bttExit.Name = "bttExit";
			this.bttExit.Size = new Size(100, 69);
			this.bttExit.TabIndex = 8;
			this.bttExit.Text = "Exit";
			this.bttExit.TextAlign = ContentAlignment.BottomCenter;
			this.bttExit.UseVisualStyleBackColor = true;
			this.bttExit.Click += new EventHandler(this.button7_Click);
			// 
			// statusStrip1
			// 
			this.statusStrip1.Items.AddRange(new ToolStripItem[] {
				this.toolStripStatusLabel1,
				this.toolStripProgressBar1});
			this.statusStrip1.Location = new Point(0, 613);
			this.statusStrip1.Name = "statusStrip1";
			this.statusStrip1.Size = new Size(1199, 26);
			this.statusStrip1.TabIndex = 9;
			this.statusStrip1.Text = "statusStrip1";
			// 
			// toolStripStatusLabel1
			// 
			this.toolStripStatusLabel1.BackColor = Color.SteelBlue;
			this.toolStripStatusLabel1.Font = new Font("Segoe UI", 12F, FontStyle.Regular, GraphicsUnit.Point, ((byte)(0)));
			this.toolStripStatusLabel1.ForeColor = Color.White;
			this.toolStripStatusLabel1.Name = "toolStripStatusLabel1";
			this.toolStripStatusLabel1.Size = new Size(14, 21);
			this.toolStripStatusLabel1.Text = " ";
			// 
			// toolStripProgressBar1
			// 
			this.toolStripProgressBar1.BackColor = Color.CornflowerBlue;
			this.toolStripProgressBar1.ForeColor = Color.White;
			this.toolStripProgressBar1.Name = "toolStripProgressBar1";
			this.toolStripProgressBar1.Size = new Size(100, 20);
			// 
			// menuStrip1
			// 
			this.menuStrip1.Items.AddRange(new ToolStripItem[] {
				this.networkToolStripMenuItem,
				this.actionToolStripMenuItem});
			this.menuStrip1.Location = new Point(0, 0);
			this.menuStrip1.Name = "menuStrip1";
			this.menuStrip1.Size = new Size(1199, 25);
			this.menuStrip1.TabIndex = 10;
			this.menuStrip1.Text = "menuStrip1";
			// 
			// networkToolStripMenuItem
			// 
			this.networkToolStripMenuItem.Name = "networkToolStripMenuItem";
			this.networkToolStripMenuItem.Size = new Size(70, 21);
			this.networkToolStripMenuItem.Text = "Network";
			this.networkToolStripMenuItem.Click += new EventHandler(this.networkToolStripMenuItem_Click);
			// 
			// actionToolStripMenuItem
			// 
			this.actionToolStripMenuItem.DropDownItems.AddRange(new ToolStripItem[] {
				this.pingToolStripMenuItem,
				this.printTestPageToolStripMenuItem,
				this.setTimeoutToolStripMenuItem});
			this.actionToolStripMenuItem.Name = "actionToolStripMenuItem";
			this.actionToolStripMenuItem.Size = new Size(56, 21);
			this.actionToolStripMenuItem.Text = "Action";
			// 
			// pingToolStripMenuItem
			// 
			this.pingToolStripMenuItem.Name = "pingToolStripMenuItem";
			this.pingToolStripMenuItem.Size = new Size(204, 22);
			this.pingToolStripMenuItem.Text = "Ping";
			this.pingToolStripMenuItem.Click += new EventHandler(this.pingToolStripMenuItem_Click);
			// 
			// printTestPageToolStripMenuItem
			// 
			this.printTestPageToolStripMenuItem.Name = "printTestPageToolStripMenuItem";
			this.printTestPageToolStripMenuItem.Size = new Size(204, 22);
			this.printTestPageToolStripMenuItem.Text = "Print Test Page";
			this.printTestPageToolStripMenuItem.ToolTipText = "Only for IBM Emulation";
			this.printTestPageToolStripMenuItem.Click += new EventHandler(this.printTestPageToolStripMenuItem_Click);
			// 
			// setTimeoutToolStripMenuItem
			// 
			this.setTimeoutToolStripMenuItem.DropDownItems.AddRange(new ToolStripItem[] {
				this.secToolStripMenuItem,
				this.secToolStripMenuItem1,
				this.secToolStripMenuItem2,
				this.secToolStripMenuItem3,
				this.secToolStripMenuItem4});
			this.setTimeoutToolStripMenuItem.Name = "setTimeoutToolStripMenuItem";
			this.setTimeoutToolStripMenuItem.Size = new Size(204, 22);
			this.setTimeoutToolStripMenuItem.Text = "Discovery set Timeout";
			// 
			// secToolStripMenuItem
			// 
			this.secToolStripMenuItem.CheckOnClick = true;
			this.secToolStripMenuItem.Name = "secToolStripMenuItem";
			this.secToolStripMenuItem.Size = new Size(114, 22);
			this.secToolStripMenuItem.Text = "1 Sec";
			this.secToolStripMenuItem.Click += new EventHandler(this.item_Click);
			// 
			// secToolStripMenuItem1
			// 
			this.secToolStripMenuItem1.Checked = true;
			this.secToolStripMenuItem1.CheckOnClick = true;
			this.secToolStripMenuItem1.CheckState = CheckState.Checked;
			this.secToolStripMenuItem1.Name = "secToolStripMenuItem1";
			this.secToolStripMenuItem1.Size = new Size(114, 22);
			this.secToolStripMenuItem1.Text = "2 Sec";
			this.secToolStripMenuItem1.Click += new EventHandler(this.item_Click);
			// 
			// secToolStripMenuItem2
			// 
			this.secToolStripMenuItem2.CheckOnClick = true;
			this.secToolStripMenuItem2.Name = "secToolStripMenuItem2";
			this.secToolStripMenuItem2.Size = new Size(114, 22);
			this.secToolStripMenuItem2.Text = "3 Sec";
			this.secToolStripMenuItem2.Click += new EventHandler(this.item_Click);
			// 
			// secToolStripMenuItem3
			// 
			this.secToolStripMenuItem3.CheckOnClick = true;
			this.secToolStripMenuItem3.Name = "secToolStripMenuItem3";
			this.secToolStripMenuItem3.Size = new Size(114, 22);
			this.secToolStripMenuItem3.Text = "5 Sec";
			this.secToolStripMenuItem3.Click += new EventHandler(this.item_Click);
			// 
			// secToolStripMenuItem4
			// 
			this.secToolStripMenuItem4.CheckOnClick = true;
			this.secToolStripMenuItem4.Name = "secToolStripMenuItem4";
			this.secToolStripMenuItem4.Size = new Size(114, 22);
			this.secToolStripMenuItem4.Text = "10 Sec";
			this.secToolStripMenuItem4.Click += new EventHandler(this.item_Click);
			// 
			// dataGridView1
			// 
			this.dataGridView1.AllowUserToAddRows = false;
			this.dataGridView1.AllowUserToDeleteRows = false;
			dataGridViewCellStyle1.BackColor = Color.White;
			dataGridViewCellStyle1.Font = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, ((byte)(0)));
			dataGridViewCellStyle1.ForeColor = Color.Black;
			dataGridViewCellStyle1.SelectionBackColor = Color.SteelBlue;
			dataGridViewCellStyle1.SelectionForeColor = Color.White;
			this.dataGridView1.AlternatingRowsDefaultCellStyle = dataGridViewCellStyle1;
			this.dataGridView1.ColumnHeadersHeight = 30;
			this.dataGridView1.Columns.AddRange(new DataGridViewColumn[] {
				this.ColName,
				this.colType,
				this.colIpAddress,
				this.colMacAddress,
				this.colSubnet,
				this.ColGateway,
				this.colDHCP});
			dataGridViewCellStyle2.Alignment = DataGridViewContentAlignment.MiddleLeft;
			dataGridViewCellStyle2.BackColor = SystemColors.Window;
			dataGridViewCellStyle2.Font = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, ((byte)(0)));
			dataGridViewCellStyle2.ForeColor = SystemColors.ControlText;
			dataGridViewCellStyle2.SelectionBackColor = Color.SteelBlue;
			dataGridViewCellStyle2.SelectionForeColor = SystemColors.HighlightText;
			dataGridViewCellStyle2.WrapMode = DataGridViewTriState.False;
			this.dataGridView1.DefaultCellStyle = dataGridViewCellStyle2;
			this.dataGridView1.Location = new Point(12, 25);
			this.dataGridView1.MultiSelect = false;
			this.dataGridView1.Name = "dataGridView1";
			this.dataGridView1.ReadOnly = true;
			this.dataGridView1.RowHeadersWidth = 25;
			this.dataGridView1.RowTemplate.Height = 25;
			this.dataGridView1.SelectionMode = DataGridViewSelectionMode.FullRowSelect;
			this.dataGridView1.Size = new Size(800, 166);
			this.dataGridView1.TabIndex = 11;
			this.dataGridView1.Visible = false;
			// 
			// ColName
			// 
			this.ColName.HeaderText = "Name";
			this.ColName.Name = "ColName";
			this.ColName.ReadOnly = true;
			this.ColName.Width = 170;
			// 
			// colType
			// 
			this.colType.HeaderText = "Type";
			this.colType.Name = "colType";
			this.colType.ReadOnly = true;
			// 
			// colIpAddress
			// 
			this.colIpAddress.HeaderText = "Ip Address";
			this.colIpAddress.Name = "colIpAddress";
			this.colIpAddress.ReadOnly = true;
			// 
			// colMacAddress
			// 
			this.colMacAddress.HeaderText = "Mac Address";
			this.colMacAddress.Name = "colMacAddress";
			this.colMacAddress.ReadOnly = true;
			// 
			// colSubnet
			// 
			this.colSubnet.HeaderText = "Subnet";
			this.colSubnet.Name = "colSubnet";
			this.colSubnet.ReadOnly = true;
			// 
			// ColGateway
			// 
			this.ColGateway.HeaderText = "Gateway";
			this.ColGateway.Name = "ColGateway";
			this.ColGateway.ReadOnly = true;
			// 
			// colDHCP
			// 
			this.colDHCP.HeaderText = "DHCP";
			this.colDHCP.Name = "colDHCP";
			this.colDHCP.ReadOnly = true;
			// 
			// bttApply
			// 
			this.bttApply.Font = new Font("Microsoft Sans Serif", 12F, FontStyle.Regular, GraphicsUnit.Point, ((byte)(0)));
			this.bttApply.Location = new Point(277, 204);
			this.bttApply.Name = "bttApply";
			this.bttApply.Size = new Size(100, 69);
			this.bttApply.TabIndex = 12;
			this.bttApply.Text = "Apply";
			this.bttApply.UseVisualStyleBackColor = true;
			this.bttApply.Visible = false;
			this.bttApply.Click += new EventHandler(this.bttApply_Click);
			// 
			// bttCancel
			// 
			this.bttCancel.Font = new Font("Microsoft Sans Serif", 12F, FontStyle.Regular, GraphicsUnit.Point, ((byte)(0)));
			this.bttCancel.Location = new Point(418, 203);
			this.bttCancel.Name = "bttCancel";
			this.bttCancel.Size = new Size(100, 69);
			this.bttCancel.TabIndex = 13;
			this.bttCancel.Text = "Cancel";
			this.bttCancel.UseVisualStyleBackColor = true;
			this.bttCancel.Visible = false;
			this.bttCancel.Click += new EventHandler(this.bttCancel_Click);
			// 
			// AuthorsDataSet
			// 
			this.AuthorsDataSet.DataSetName = "AuthorsDataSet";
			// 
			// groupBox2
			// 
			this.groupBox2.BackgroundImageLayout = ImageLayout.Stretch;
			this.groupBox2.Controls.Add(this.pictureBox3);
			this.groupBox2.Controls.Add(this.bttIPAddApply);
			this.groupBox2.Controls.Add(this.txtIPAdd);
			this.groupBox2.Controls.Add(this.label5);
			this.groupBox2.Location = new Point(835, 366);
			this.groupBox2.Name = "groupBox2";
			this.groupBox2.Size = new Size(297, 92);
			this.groupBox2.TabIndex = 15;
			this.groupBox2.TabStop = false;
			this.groupBox2.Text = "Set IP Address only (0.0.0.0 to enable DHCP)";
			// 
			// pictureBox3
			// 
			this.pictureBox3.Image = ((Image)(resources.GetObject("pictureBox3.Image")));
			this.pictureBox3.InitialImage = null;
			this.pictureBox3.Location = new Point(11, 41);
			this.pictureBox3.Name = "pictureBox3";
			this.pictureBox3.Size = new Size(54, 46);
			this.pictureBox3.TabIndex = 4;
			this.pictureBox3.TabStop = false;
			// 
			// bttIPAddApply
			// 
			this.bttIPAddApply.Location = new Point(149, 48);
			this.bttIPAddApply.Name = "bttIPAddApply";
			this.bttIPAddApply.Size = new Size(75, 37);
			this.bttIPAddApply.TabIndex = 2;
			this.bttIPAddApply.Text = "Apply";
			this.bttIPAddApply.UseVisualStyleBackColor = true;
			this.bttIPAddApply.Click += new EventHandler(this.bttIPAddApply_Click);
			// 
			// txtIPAdd
			// 
			this.txtIPAdd.Location = new Point(89, 24);
			this.txtIPAdd.Name = "txtIPAdd";
			this.txtIPAdd.Size = new Size(185, 21);
			this.txtIPAdd.TabIndex = 1;
			this.txtIPAdd.TextChanged += new EventHandler(this.txtIPAdd_TextChanged);
			// 
			// label5
			// 
			this.label5.AutoSize = true;
			this.label5.Location = new Point(7, 27);
			this.label5.Name = "label5";
			this.label5.Size = new Size(65, 12);
			this.label5.TabIndex = 0;
			this.label5.Text = "IP Address";
			this.label5.Click += new EventHandler(this.label5_Click);
			// 
			// groupBox3
			// 
			this.groupBox3.Controls.Add(this.pictureBox2);
			this.groupBox3.Controls.Add(this.bttApplyPrinteName);
			this.groupBox3.Controls.Add(this.txtPrinterName);
			this.groupBox3.Controls.Add(this.label6);
			this.groupBox3.Location = new Point(835, 463);
			this.groupBox3.Name = "groupBox3";
			this.groupBox3.Size = new Size(297, 92);
			this.groupBox3.TabIndex = 16;
			this.groupBox3.TabStop = false;
			this.groupBox3.Text = "Initialize";
			// 
			// pictureBox2
			// 
			this.pictureBox2.Image = ((Image)(resources.GetObject("pictureBox2.Image")));
			this.pictureBox2.InitialImage = null;
			this.pictureBox2.Location = new Point(10, 41);
			this.pictureBox2.Name = "pictureBox2";
			this.pictureBox2.Size = new Size(54, 46);
			this.pictureBox2.TabIndex = 3;
			this.pictureBox2.TabStop = false;
			// 
			// bttApplyPrinteName
			// 
			this.bttApplyPrinteName.Cursor = Cursors.Default;
			this.bttApplyPrinteName.Location = new Point(149, 44);
			this.bttApplyPrinteName.Name = "bttApplyPrinteName";
			this.bttApplyPrinteName.Size = new Size(75, 37);
			this.bttApplyPrinteName.TabIndex = 2;
			this.bttApplyPrinteName.Text = "Apply";
			this.bttApplyPrinteName.UseVisualStyleBackColor = true;
			this.bttApplyPrinteName.Click += new EventHandler(this.bttApplyPrinteName_Click);
			// 
			// txtPrinterName
			// 
			this.txtPrinterName.Location = new Point(89, 20);
			this.txtPrinterName.Name = "txtPrinterName";
			this.txtPrinterName.Size = new Size(185, 21);
			this.txtPrinterName.TabIndex = 1;
			// 
			// label6
			// 
			this.label6.AutoSize = true;
			this.label6.Location = new Point(8, 23);
			this.label6.Name = "label6";
			this.label6.Size = new Size(77, 12);
			this.label6.TabIndex = 0;
			this.label6.Text = "Printer Name";
			// 
			// tabControl1
			// 
			this.tabControl1.Controls.Add(this.tabIP);
			this.tabControl1.Location = new Point(835, 25);
			this.tabControl1.Name = "tabControl1";
			this.tabControl1.SelectedIndex = 0;
			this.tabControl1.Size = new Size(297, 335);
			this.tabControl1.TabIndex = 17;
			// 
			// tabIP
			// 
			this.tabIP.Controls.Add(this.bttConfApply);
			this.tabIP.Controls.Add(this.groupBox1);
			this.tabIP.Font = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, ((byte)(0)));
			this.tabIP.Location = new Point(4, 22);
			this.tabIP.Name = "tabIP";
			this.tabIP.Padding = new Padding(3);
			this.tabIP.Size = new Size(289, 309);
			this.tabIP.TabIndex = 0;
			this.tabIP.Text = "Lan parameter";
			this.tabIP.UseVisualStyleBackColor = true;
			// 
			// bttConfApply
			// 
			this.bttConfApply.Location = new Point(119, 233);
			this.bttConfApply.Name = "bttConfApply";
			this.bttConfApply.Size = new Size(77, 60);
			this.bttConfApply.TabIndex = 9;
			this.bttConfApply.Text = "Apply";
			this.bttConfApply.UseVisualStyleBackColor = true;
			this.bttConfApply.Click += new EventHandler(this.bttConfApply_Click);
			// 
			// groupBox1
			// 
			this.groupBox1.Controls.Add(this.txtIPAdd_1);
			this.groupBox1.Controls.Add(this.label7);
			this.groupBox1.Controls.Add(this.pictureBox1);
			this.groupBox1.Controls.Add(this.TxtTCPPort);
			this.groupBox1.Controls.Add(this.txtGateway);
			this.groupBox1.Controls.Add(this.cmbSubnetMask);
			this.groupBox1.Controls.Add(this.label4);
			this.groupBox1.Controls.Add(this.label3);
			this.groupBox1.Controls.Add(this.label2);
			this.groupBox1.Controls.Add(this.cmbDeviceType);
			this.groupBox1.Controls.Add(this.label1);
			this.groupBox1.Location = new Point(7, 18);
			this.groupBox1.Name = "groupBox1";
			this.groupBox1.Size = new Size(276, 209);
			this.groupBox1.TabIndex = 15;
			this.groupBox1.TabStop = false;
			this.groupBox1.Text = "Configuration";
			// 
			// txtIPAdd_1
			// 
			this.txtIPAdd_1.Location = new Point(89, 170);
			this.txtIPAdd_1.Name = "txtIPAdd_1";
			this.txtIPAdd_1.Size = new Size(162, 20);
			this.txtIPAdd_1.TabIndex = 6;
			this.txtIPAdd_1.TextChanged += new EventHandler(this.txtIPAdd_1_TextChanged);
			// 
			// label7
			// 
			this.label7.AutoSize = true;
			this.label7.Location = new Point(6, 173);
			this.label7.Name = "label7";
			this.label7.Size = new Size(58, 13);
			this.label7.TabIndex = 5;
			this.label7.Text = "IP Address";
			// 
			// pictureBox1
			// 
			this.pictureBox1.BackgroundImage = ((Image)(resources.GetObject("pictureBox1.BackgroundImage")));
			this.pictureBox1.Location = new Point(219, 10);
			this.pictureBox1.Name = "pictureBox1";
			this.pictureBox1.Size = new Size(51, 46);
			this.pictureBox1.TabIndex = 8;
			this.pictureBox1.TabStop = false;
			// 
			// TxtTCPPort
			// 
			this.TxtTCPPort.Location = new Point(89, 139);
			this.TxtTCPPort.Name = "TxtTCPPort";
			this.TxtTCPPort.Size = new Size(100, 20);
			this.TxtTCPPort.TabIndex = 7;
			this.TxtTCPPort.TextChanged += new EventHandler(this.TxtTCPPort_TextChanged);
			// 
			// txtGateway
			// 
			this.txtGateway.Location = new Point(89, 76);
			this.txtGateway.Name = "txtGateway";
			this.txtGateway.Size = new Size(100, 20);
			this.txtGateway.TabIndex = 6;
			this.txtGateway.TextChanged += new EventHandler(this.txtGatevay_textChange);
			// 
			// cmbSubnetMask
			// 
			this.cmbSubnetMask.DropDownStyle = ComboBoxStyle.DropDownList;
			this.cmbSubnetMask.FormattingEnabled = true;
			this.cmbSubnetMask.Items.AddRange(new object[] {
				"255.255.255.254",
				"255.255.255.252",
				"255.255.255.248",
				"255.255.255.240",
				"255.255.255.224",
				"255.255.255.192",
				"255.255.255.128",
				"255.255.255.0",
				"255.255.254.0",
				"255.255.252.0",
				"255.255.248.0",
				"255.255.240.0",
				"255.255.224.0",
				"255.255.192.0",
				"255.255.128.0",
				"255.255.0.0",
				"255.254.0.0",
				"255.252.0.0",
				"255.248.0.0",
				"255.240.0.0",
				"255.224.0.0",
				"255.192.0.0",
				"255.128.0.0",
				"255.0.0.0",
				"254.0.0.0",
				"252.0.0.0",
				"248.0.0.0",
				"240.0.0.0",
				"224.0.0.0",
				"192.0.0.0",
				"128.0.0.0",
				"0.0.0.0"});
			this.cmbSubnetMask.Location = new Point(89, 108);
			this.cmbSubnetMask.Name = "cmbSubnetMask";
			this.cmbSubnetMask.Size = new Size(121, 21);
			this.cmbSubnetMask.TabIndex = 5;
			this.cmbSubnetMask.SelectedIndexChanged += new EventHandler(this.cmbSubnetMask_SelectedIndexChanged);
			// 
			// label4
			// 
			this.label4.AutoSize = true;
			this.label4.Location = new Point(6, 142);
			this.label4.Name = "label4";
			this.label4.Size = new Size(50, 13);
			this.label4.TabIndex = 4;
			this.label4.Text = "TCP Port";
			// 
			// label3
			// 
			this.label3.AutoSize = true;
			this.label3.Location = new Point(6, 111);
			this.label3.Name = "label3";
			this.label3.Size = new Size(69, 13);
			this.label3.TabIndex = 3;
			this.label3.Text = "Subnet mask";
			// 
			// label2
			// 
			this.label2.AutoSize = true;
			this.label2.Location = new Point(6, 78);
			this.label2.Name = "label2";
			this.label2.Size = new Size(49, 13);
			this.label2.TabIndex = 2;
			this.label2.Text = "Gateway";
			// 
			// cmbDeviceType
			// 
			this.cmbDeviceType.DropDownStyle = ComboBoxStyle.DropDownList;
			this.cmbDeviceType.Items.AddRange(new object[] {
				"PR2",
				"MB2 ADF"});
			this.cmbDeviceType.Location = new Point(89, 42);
			this.cmbDeviceType.Name = "cmbDeviceType";
			this.cmbDeviceType.Size = new Size(100, 21);
			this.cmbDeviceType.TabIndex = 1;
			this.cmbDeviceType.SelectedIndexChanged += new EventHandler(this.cmbDeviceType_SelectedIndexChanged);
			// 
			// label1
			// 
			this.label1.AutoSize = true;
			this.label1.Location = new Point(6, 44);
			this.label1.Name = "label1";
			this.label1.Size = new Size(68, 13);
			this.label1.TabIndex = 0;
			this.label1.Text = "Device Type";
			// 
			// button1
			// 
			this.button1.Image = ((Image)(resources.GetObject("button1.Image")));
			this.button1.Location = new Point(712, 483);
			this.button1.Name = "button1";
			this.button1.Size = new Size(100, 69);
			this.button1.TabIndex = 18;
			this.button1.TextAlign = ContentAlignment.BottomCenter;
			this.button1.UseVisualStyleBackColor = true;
			this.button1.Click += new EventHandler(this.button1_Click);
			// 
			// bttForceIpAdd
			// 
			this.bttForceIpAdd.Enabled = false;
			this.bttForceIpAdd.Font = new Font("Microsoft Sans Serif", 12F, FontStyle.Regular, GraphicsUnit.Point, ((byte)(0)));
			this.bttForceIpAdd.Location = new Point(12, 406);
			this.bttForceIpAdd.Name = "bttForceIpAdd";
			this.bttForceIpAdd.Size = new Size(100, 69);
			this.bttForceIpAdd.TabIndex = 19;
			this.bttForceIpAdd.Text = "Force IP Address";
			this.bttForceIpAdd.UseVisualStyleBackColor = true;
			this.bttForceIpAdd.Visible = false;
			this.bttForceIpAdd.Click += new EventHandler(this.bttForceIpAdd_Click);
			// 
			// MainForm
			// 
			this.AutoScaleDimensions = new SizeF(6F, 12F);
			this.AutoScaleMode = AutoScaleMode.Font;
			this.ClientSize = new Size(1199, 639);
			this.Controls.Add(this.bttForceIpAdd);
			this.Controls.Add(this.button1);
			this.Controls.Add(this.tabControl1);
			this.Controls.Add(this.groupBox3);
			this.Controls.Add(this.groupBox2);
			this.Controls.Add(this.bttCancel);
			this.Controls.Add(this.bttApply);
			this.Controls.Add(this.dataGridView1);
			this.Controls.Add(this.statusStrip1);
			this.Controls.Add(this.menuStrip1);
			this.Controls.Add(this.bttExit);
			this.Controls.Add(this.bttSaveFile);
			this.Controls.Add(this.bttAddPrinter);
			this.Controls.Add(this.bttRefresh);
			this.Controls.Add(this.bttDiscovery);
			this.Icon = ((Icon)(resources.GetObject("$this.Icon")));
			this.MainMenuStrip = this.menuStrip1;
			this.Name = "MainForm";
			this.Text = "Network Discovery Printer";
			this.Load += new EventHandler(this.MainForm_Load);
			this.statusStrip1.ResumeLayout(false);
			this.statusStrip1.PerformLayout();
			this.menuStrip1.ResumeLayout(false);
			this.menuStrip1.PerformLayout();
			((ISupportInitialize)(this.dataGridView1)).EndInit();
			((ISupportInitialize)(this.AuthorsDataSet)).EndInit();
			this.groupBox2.ResumeLayout(false);
			this.groupBox2.PerformLayout();
			((ISupportInitialize)(this.pictureBox3)).EndInit();
			this.groupBox3.ResumeLayout(false);
			this.groupBox3.PerformLayout();
			((ISupportInitialize)(this.pictureBox2)).EndInit();
			this.tabControl1.ResumeLayout(false);
			this.tabIP.ResumeLayout(false);
			this.groupBox1.ResumeLayout(false);
			this.groupBox1.PerformLayout();
			((ISupportInitialize)(this.pictureBox1)).EndInit();
			this.ResumeLayout(false);
			this.PerformLayout();
		}
	}
}
