using System;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Net;
using System.Reflection;
using System.Threading;
using System.Windows.Forms;
using LanPrinterSim;
using NetPrinterClass;
using NetworkDiscoveryPrinter;
using Xunit;

namespace CSTests
{
    /// <summary>
    /// The discovery window against two stand-in printers on loopback addresses.
    /// </summary>
    public class NetworkDiscoveryTests : IDisposable
    {
        /// <summary>
        /// Handlers and controls are private, so reflection needs NonPublic as well as Instance.
        /// </summary>
        private const BindingFlags Any = BindingFlags.Instance | BindingFlags.NonPublic | BindingFlags.Public;
        private readonly PrinterNet net = new PrinterNet();
        private readonly SimPrinter a, b;
        private readonly MainForm form = new MainForm();

        public NetworkDiscoveryTests()
        {
            // Add numbers printers in order, so a gets the MAC ending 01 and the ID PR2-LAN-0001,
            // and b gets the MAC ending 02 and PR2-LAN-0002.
            a = net.Add("127.0.0.2", 9100);
            b = net.Add("127.0.0.3", 10001);
            // Start opens sockets only for the printers already in the list, so it must come after
            // both Adds.
            net.Start();
            form.Show();
            // With only loopback there is no adapter for Load to pick: the user picks the mask.
            Get<ComboBox>("cmbSubnetMask").Text = "255.0.0.0";
            // The discovery wait set here is what DiscoveryListsEveryPrinterOnBothPaths times at
            // 900 to 1900 ms.
            Call("item_Click", Get<ToolStripMenuItem>("secToolStripMenuItem"), EventArgs.Empty);   // 1 Sec
        }

        public void Dispose()
        {
            form.Dispose();
            // Closing the simulator's sockets frees the loopback addresses and TCP ports, so the
            // next test's PrinterNet can bind them again.
            net.Dispose();
        }

        /// <summary>
        /// A misspelt field name makes GetField return null, and the GetValue call then throws
        /// NullReferenceException instead of returning a control.
        /// </summary>
        private T Get<T>(string name) => (T)typeof(MainForm).GetField(name, Any).GetValue(form);
        private void Call(string name, params object[] args) => typeof(MainForm).GetMethod(name, Any).Invoke(form, args);
        /// <summary>
        /// The form itself is passed as the sender.
        /// </summary>
        private void Click(string handler) => Call(handler, form, EventArgs.Empty);
        private string Status => Get<ToolStripStatusLabel>("toolStripStatusLabel1").Text;
        private DataGridView Grid => Get<DataGridView>("NetDataGridView");

        /// <summary>
        /// The handler runs on the test thread, and the timing test expects it to return only after
        /// the one-second search.
        /// </summary>
        private void Discover() => Call("btnGetPrinters_Click", null, EventArgs.Empty);

        // Refresh runs the search on the BackgroundWorker; its completion comes through the message loop.
        private void Refresh()
        {
            SynchronizationContext test = SynchronizationContext.Current;
            // BackgroundWorker captures SynchronizationContext.Current when it starts, so
            // installing a WinForms context here sends its completion to this thread's message
            // loop; the test's own context is put back afterwards.
            SynchronizationContext.SetSynchronizationContext(new WindowsFormsSynchronizationContext());
            Call("bttRefresh_Click", null, EventArgs.Empty);
            Stopwatch sw = Stopwatch.StartNew();
            using (Form loop = new Form { ShowInTaskbar = false, Size = new System.Drawing.Size(1, 1) })
            using (System.Windows.Forms.Timer timer = new System.Windows.Forms.Timer { Interval = 50 })
            {
                timer.Tick += delegate
                {
                    // The 10 s limit closes the loop even if the worker never finishes, so a hung
                    // search fails the assertions instead of hanging the run.
                    if (!Get<System.ComponentModel.BackgroundWorker>("m_oWorker").IsBusy || sw.ElapsedMilliseconds > 10000)
                        loop.Close();
                };
                timer.Start();
                // ShowDialog blocks while pumping messages, so the worker's completion handler has
                // run before Refresh returns.
                loop.ShowDialog();          // a modal loop, which leaves the other windows open
            }
            SynchronizationContext.SetSynchronizationContext(test);
        }

        /// <summary>
        /// Rows are found by MAC, formatted as BitConverter gives it (for b, 02-50-52-00-00-02),
        /// because the MAC stays fixed while addresses change; Single throws if no row or more than
        /// one row matches.
        /// </summary>
        private DataGridViewRow Row(SimPrinter p) =>
            Grid.Rows.Cast<DataGridViewRow>().Single(r => (string)r.Cells["Mac Address"].Value == BitConverter.ToString(p.Mac));

        private void Select(SimPrinter p)
        {
            DataGridViewRow row = Row(p);
            // The current cell is moved first, so that the grid's current row matches the row
            // passed to the handler.
            Grid.CurrentCell = row.Cells[1];
            Call("NetDataGridView_CellClick", Grid, new DataGridViewCellEventArgs(1, row.Index));
        }

        // Runs a handler that shows a message box, closes the box and returns its text. The
        // emulation and file dialogs on the way are answered with OK and the file given.
        private static string MessageOf(Action act, string file = null)
        {
            string text = null;
            // The timer ticks on the UI thread; the message box's own modal loop pumps messages,
            // so ticks keep firing while act is blocked inside the handler.
            System.Windows.Forms.Timer timer = new System.Windows.Forms.Timer { Interval = 100 };
            timer.Tick += delegate
            {
                // The message box's form type is not public, so it is found by its type name and
                // its text read from a private field.
                foreach (Form f in Application.OpenForms.Cast<Form>().Where(f => f.GetType().Name == "MessageBoxForm").ToList())
                {
                    text = (string)f.GetType().GetField("msgbox_text", Any).GetValue(f);
                    f.Close();
                }
                foreach (Form f in Application.OpenForms.Cast<Form>().Where(f => f is SelectEmul || f.GetType().Name == "DialogForm").ToList())
                {
                    // Only editable combo boxes (DropDown style) receive the file name; when file
                    // is null their text is set to null.
                    foreach (ComboBox name in Controls(f).OfType<ComboBox>().Where(c => c.DropDownStyle == ComboBoxStyle.DropDown))
                        name.Text = file;
                    // AcceptButton stands for the dialog's OK button.
                    f.AcceptButton.PerformClick();
                }
            };
            timer.Start();
            try { act(); }
            finally { timer.Dispose(); }
            // Holds the text of the last box closed, or null when no box appeared.
            return text;
        }

        /// <summary>
        /// Yields every descendant control in depth-first order, so a combo box nested inside
        /// panels is still found.
        /// </summary>
        private static System.Collections.Generic.IEnumerable<Control> Controls(Control c) =>
            c.Controls.Cast<Control>().SelectMany(k => new[] { k }.Concat(Controls(k)));

        [Fact]
        public void AddPrinterMakesThePortAndInstallsThePrinter()
        {
            // A fresh random store folder means no printer from an earlier run exists yet, so the
            // first Add can succeed.
            string store = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName()), path = Environment.GetEnvironmentVariable("PATH");
            string bin = Path.GetDirectoryName(typeof(MainForm).Assembly.Location);
            Environment.SetEnvironmentVariable("WMI_STORE", store);
            Environment.SetEnvironmentVariable("PATH", Path.Combine(bin, "..", "..", "stubs", "WinPrinting") + ":" + path);
            try
            {
                Discover();
                Select(b);
                Assert.Equal("Printer added", MessageOf(() => Click("bttAddPrinter_Click"), Path.Combine(bin, "PR2.inf")));
                Assert.Equal("Printer Already exist, please remove it.", MessageOf(() => Click("bttAddPrinter_Click"), Path.Combine(bin, "PR2.inf")));
            }
            finally
            {
                Environment.SetEnvironmentVariable("WMI_STORE", null);
                Environment.SetEnvironmentVariable("PATH", path);
            }
            // The store files are read only after the environment is restored, because they lie in
            // the folder captured in store.
            Assert.Contains("PortNumber=10001", File.ReadAllLines(Path.Combine(store, "Win32_TCPIPPrinterPort", "IP_127.0.0.3")));
            Assert.Equal(new[] { "Name=Midetia PR2 Lan", "DeviceID=Midetia PR2 Lan", "PortName=IP_127.0.0.3", "DriverName=Midetia PR2", "Shared=False" },
                File.ReadAllLines(Path.Combine(store, "Win32_Printer", "Midetia PR2 Lan")));
        }

        [Fact]
        public void DiscoveryListsEveryPrinterOnBothPaths()
        {
            Stopwatch sw = Stopwatch.StartNew();
            Discover();
            // One second of discovery wait plus some headroom for overhead.
            Assert.InRange(sw.ElapsedMilliseconds, 900, 1900);            // the 1 Sec timeout
            // IsNewRow excludes the grid's blank row for new entries.
            Assert.Equal(2, Grid.Rows.Cast<DataGridViewRow>().Count(r => !r.IsNewRow));
            DataGridViewRow row = Row(a);
            Assert.Equal("127.0.0.2", row.Cells["Ip Address"].Value);
            // The TCP Port cell holds an int, so it is compared with 9100 rather than "9100"; no
            // name has been written yet, so the simulator reports the printer as not initialized.
            Assert.Equal(9100, row.Cells["TCP Port"].Value);
            Assert.Equal("NOT INITIALIZED", row.Cells["Status"].Value);
            Assert.Equal("PR2-LAN-0001", row.Cells["Printer ID"].Value);
            Assert.True(Get<Button>("bttRefresh").Visible);
            Assert.Equal("Task Completed...", Status);

            Refresh();
            Assert.Equal("Task Completed...", Status);
            Assert.Equal(2, Grid.Rows.Cast<DataGridViewRow>().Count(r => !r.IsNewRow));
            Assert.Equal("127.0.0.3", Row(b).Cells["Ip Address"].Value);
            // The refresh must not add the grid to the form a second time.
            Assert.Single(form.Controls.Cast<Control>().Where(c => c == Grid));

            string file = Path.Combine(Path.GetTempPath(), "NetworkDiscoveryTests.xml");
            form.SaveToFile(file);
            Assert.Contains("<Ip_Address>127.0.0.3</Ip_Address>", File.ReadAllText(file));
        }

        [Fact]
        public void OneClickOnAnotherPrinterFillsTheBoxesFromIt()
        {
            Discover();
            Select(a);
            // Real mouse down and up on b's cell go through the grid's own click handling, unlike
            // Select, so the test sees what a single user click does while a is still selected.
            System.Drawing.Rectangle cell = Grid.GetCellDisplayRectangle(1, Row(b).Index, false);
            MouseEventArgs click = new MouseEventArgs(MouseButtons.Left, 1, cell.X + 5, cell.Y + 5, 0);
            typeof(DataGridView).GetMethod("OnMouseDown", Any).Invoke(Grid, new object[] { click });
            typeof(DataGridView).GetMethod("OnMouseUp", Any).Invoke(Grid, new object[] { click });
            Assert.Equal("127.0.0.3", Get<TextBox>("txtIPAdd").Text);
            Assert.Equal("10001", Get<TextBox>("TxtTCPPort").Text);
        }

        [Fact]
        public void LanSetupChangesAreReadBackByANewDiscovery()
        {
            Discover();
            Select(b);
            Get<TextBox>("TxtTCPPort").Text = "9200";
            Get<ComboBox>("cmbSubnetMask").Text = "255.255.0.0";
            Get<TextBox>("txtGateway").Text = "127.0.0.254";
            Get<TextBox>("txtIPAdd_1").Text = "127.0.0.7";
            Click("bttConfApply_Click");
            Assert.Equal("Configuration written", Status);

            Refresh();
            Assert.Equal("127.0.0.7", Row(b).Cells["Ip Address"].Value);
            Assert.Equal(9200, Row(b).Cells["TCP Port"].Value);
            byte[] record = null;
            // The mask and the gateway are not shown in the grid, so the setup record is read
            // straight from the printer at its new address.
            Assert.True(new LanPrinterHelper().QuerySetupRecord(IPAddress.Parse("127.0.0.7"), ref record, LanPrinterHelper.Query_Record_0));
            Assert.Equal(16, record[10]);
            Assert.Equal(new byte[] { 127, 0, 0, 254 }, record.Skip(16).Take(4));
        }

        [Fact]
        public void SetIpAloneTakesDhcpAndRefusesAnAddressInUse()
        {
            Get<TextBox>("txtIPAdd").Text = "0.0.0.0";
            Click("bttIPAddApply_Click");
            // Before any discovery there is no row to act on.
            Assert.Equal("No printer selected", Status);

            Discover();
            Select(a);
            Get<TextBox>("txtIPAdd").Text = "127.0.0.9";
            Assert.Equal("IP Address in use", MessageOf(() => Click("bttIPAddApply_Click")));

            Get<TextBox>("txtIPAdd").Text = "0.0.0.0";
            Click("bttIPAddApply_Click");
            Assert.Equal("IP Address 0.0.0.0 written", Status);
            Discover();
            Assert.Equal("127.0.1.1", Row(a).Cells["Ip Address"].Value);

            // ForceIP finds the printer by the MAC typed in and is driven without being shown.
            ForceIP force = new ForceIP();
            ((TextBox)typeof(ForceIP).GetField("txtMac", Any).GetValue(force)).Text = BitConverter.ToString(a.Mac);
            ((TextBox)typeof(ForceIP).GetField("txtIP", Any).GetValue(force)).Text = "127.0.0.11";
            typeof(ForceIP).GetMethod("bttApply_Click", Any).Invoke(force, new object[] { force, EventArgs.Empty });
            Assert.Equal("IP Address 127.0.0.11 written", ((Label)typeof(ForceIP).GetField("lblResult", Any).GetValue(force)).Text);
            Discover();
            Assert.Equal("127.0.0.11", Row(a).Cells["Ip Address"].Value);
        }

        [Fact]
        public void PrinterNameIsWrittenUpTo24Characters()
        {
            Discover();
            Select(b);
            // The name is 15 characters, under the limit of 24; writing it also marks the printer
            // as initialized in the simulator.
            Get<TextBox>("txtPrinterName").Text = "Branch 7 teller";
            Click("bttApplyPrinteName_Click");
            Assert.Equal("Writing printer name Succesfull", Status);
            Discover();
            Assert.Equal("Branch 7 teller", Row(b).Cells["Printer Name"].Value);
            Assert.Equal("INITIALIZED", Row(b).Cells["Status"].Value);

            Get<TextBox>("txtPrinterName").Text = new string('x', 25);
            Click("bttApplyPrinteName_Click");
            Assert.Equal("Error on writing Printer name, max name length 24 char", Status);
            // The 25-character name must not reach the printer, so b keeps the earlier name.
            Assert.Equal("Branch 7 teller", b.Name);
        }

        [Fact]
        public void TestPageAndPingReachThePrinter()
        {
            Discover();
            Select(a);
            Get<TextBox>("txtPrinterName").Text = "Counter";
            Click("printTestPageToolStripMenuItem_Click");
            // The page arrives on the simulator's TCP thread, so the test polls for up to 3 s
            // before comparing.
            Stopwatch sw = Stopwatch.StartNew();
            while (a.Pages.Count == 0 && sw.ElapsedMilliseconds < 3000)
                Thread.Sleep(20);
            Assert.Equal(new[] { "Stampa pagina di prova" }, a.Pages);

            Click("pingToolStripMenuItem_Click");
            Assert.Equal("Ip Success", Status);
        }

        [Fact]
        public void LanSetupRefusesBadValuesAndReportsAnUnansweredWrite()
        {
            Discover();
            Select(b);
            Get<TextBox>("TxtTCPPort").Text = "9999";
            Assert.Equal("Insert a valid TCP Port number", MessageOf(() => Click("bttConfApply_Click")));
            // The printer's port is unchanged, so nothing reached it after the refusal.
            Assert.Equal(10001, b.Port);

            Get<TextBox>("TxtTCPPort").Text = "10001";
            Get<TextBox>("txtIPAdd_1").Text = "127.0.0.256";
            Assert.Equal("Insert a valid IP Address", MessageOf(() => Click("bttConfApply_Click")));
            Assert.Equal(IPAddress.Parse("127.0.0.3"), b.Ip);

            // The printer no longer answers to the MAC in the list: the address write goes unanswered.
            string mac = BitConverter.ToString(b.Mac);
            Get<TextBox>("txtIPAdd_1").Text = "127.0.0.3";
            // The simulator matches the address broadcast by Mac, so with b.Mac replaced no
            // printer matches the MAC from the list and no reply comes back.
            b.Mac = new byte[6];
            Click("bttConfApply_Click");
            Assert.Equal("No answer from printer " + mac, Status);
        }
    }
}
