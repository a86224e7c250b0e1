/*
 * Tests the Test_ADF program and its scanner wrapper by driving forms through reflection and
 * checking three things: the status text, the files written, and the call journal that pr2w32.dll
 * writes to the file named in PR2W32_LOG. The constructor gives each test an empty temp folder,
 * points the journal there and resets the Stub_ state. A test may then arm a failure or a feeder
 * sheet count, invoke a handler directly, and read the journal lines back. Tests share
 * process-wide state: environment variables, the current directory, the static gPort and the DLL's
 * stub settings. Each test that changes one of these restores it in finally or through Dispose.
 */
using System;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Runtime.InteropServices;
using System.Text.RegularExpressions;
using System.Windows.Forms;
using Midetia.Banking.WrapperPr2;
using Test_ADF;
using Xunit;

namespace CSTests
{
    /// <summary>
    /// Test_ADF: Demo_MPS's scan jobs and ADFTest1 on the device stand-in, then the wrapper's rules.
    /// </summary>
    public class TestADFTests : IDisposable
    {
        /// <summary>
        /// Includes non-public members so the helpers can reach the forms' private controls and
        /// event handlers.
        /// </summary>
        internal const BindingFlags Any = BindingFlags.Instance | BindingFlags.NonPublic | BindingFlags.Public;
        [DllImport("pr2w32.dll")] internal static extern int Stub_SetFail(string func, int rc);
        [DllImport("pr2w32.dll")] internal static extern int Stub_Reset();
        [DllImport("pr2w32.dll")] internal static extern int Stub_SetADFSheets(int n);

        private readonly string folder = Path.Combine(Path.GetTempPath(), "TestADFTests");
        private readonly string journal;

        public TestADFTests()
        {
            // xUnit builds a new instance for each test, so this recursive delete runs before
            // every test and no files from an earlier test remain.
            if (Directory.Exists(folder)) Directory.Delete(folder, true);
            Directory.CreateDirectory(folder);
            journal = Path.Combine(folder, "pr2w32.log");
            // Set before Stub_Reset and before any form opens, so that every journal line of the
            // test lands in this folder.
            Environment.SetEnvironmentVariable("PR2W32_LOG", journal);
            Stub_Reset();
        }

        public void Dispose()
        {
            // Clears any failure or sheet count armed by the test so that the next test starts
            // from the reset state.
            Stub_Reset();
            Environment.SetEnvironmentVariable("PR2W32_LOG", null);
        }

        internal static object Field(object o, string name) => o.GetType().GetField(name, Any).GetValue(o);
        /// <summary>
        /// Calls the handler with the form itself as sender and EventArgs.Empty, the same arguments
        /// a button click passes, without needing a visible window.
        /// </summary>
        internal static void Click(object o, string handler) => o.GetType().GetMethod(handler, Any).Invoke(o, new object[] { o, EventArgs.Empty });
        /// <summary>
        /// Returns an empty array when nothing has been logged yet, so assertions that a call is
        /// absent still work.
        /// </summary>
        private string[] Journal() => File.Exists(journal) ? File.ReadAllLines(journal) : new string[0];

        private Demo_MPS NewDemo(string scanFolder)
        {
            Demo_MPS demo = new Demo_MPS();
            Click(demo, "Demo_MPS_Load");
            // Set after Demo_MPS_Load runs, so any value Load put in this field is replaced by the
            // test folder.
            demo.GetType().GetField("txtScanFolderTmp", Any).SetValue(demo, scanFolder);
            return demo;
        }

        private static string Status(Demo_MPS demo) => ((ToolStripStatusLabel)Field(demo, "toolStripStatusLabel1")).Text;

        [Fact]
        public void StartOpensTheFormThatDemoDataNames()
        {
            string cwd = Environment.CurrentDirectory;
            try
            {
                Environment.CurrentDirectory = folder;
                foreach (var (setting, expected) in new[] { ("ADFTest1", "ADFTest1"), ("", "Demo_MPS") })
                {
                    // A relative path, which is why the current directory is switched first; an
                    // empty IniForm is expected to fall back to Demo_MPS.
                    File.WriteAllText("demo_data.xml", "<configuration><IniForm>" + setting + "</IniForm></configuration>");
                    string shown = null;
                    EventHandler idle = null;
                    // The handler removes itself before doing anything else, so it runs once.
                    // Closing the first open form ends the message loop inside Main, which lets
                    // Invoke return and the assertion run.
                    idle = (s, e) => { Application.Idle -= idle; Form f = Application.OpenForms[0]; shown = f.GetType().Name; f.Close(); };
                    Application.Idle += idle;
                    typeof(Demo_MPS).Assembly.GetType("Test_ADF.Program").GetMethod("Main", BindingFlags.Static | BindingFlags.NonPublic).Invoke(null, null);
                    Assert.Equal(expected, shown);
                }
            }
            finally
            {
                // Restored because the current directory is process-wide and other tests build
                // their paths without relying on it.
                Environment.CurrentDirectory = cwd;
            }
        }

        [Theory]
        [InlineData("bttScan_Documenti_Click", 8, 2, 2)]     // Pagina Singola: 8 bpp, 200 dpi, auto eject
        [InlineData("bttScan_Badge_Click", 24, 3, 1)]        // Badge: 24 bpp, 300 dpi
        [InlineData("bttScan_specialDoc_Click", 24, 2, 1)]   // Documenti Plastificati
        [InlineData("BttScanADF_Click", 8, 2, 2)]            // Multi Pagina, through the feeder
        public void ScanJobMakesPdfOfItsJpegs(string handler, int bpp, int resolution, int eject)
        {
            // The jpeg placed here beforehand must be gone after the job, which shows that a scan
            // clears earlier images from the folder.
            string scans = Path.Combine(folder, "OL_MB2_scan");
            Directory.CreateDirectory(scans);
            File.WriteAllText(Path.Combine(scans, "old.jpg"), "left over");
            Demo_MPS demo = NewDemo(scans);
            Stub_SetADFSheets(3);

            Click(demo, handler);

            Assert.Equal("Scansione documento completata", Status(demo));
            string[] jpegs = Directory.GetFiles(scans, "*.jpg");
            Assert.DoesNotContain(jpegs, f => f.EndsWith("old.jpg"));
            Assert.NotEmpty(jpegs);
            string pdf = Assert.Single(Directory.GetFiles(scans, "*.pdf"));
            // ISO-8859-1 maps every byte to exactly one char, so the binary JPEG streams inside
            // the PDF cannot break the read or the regex.
            string text = File.ReadAllText(pdf, System.Text.Encoding.GetEncoding("ISO-8859-1"));
            Assert.StartsWith("%PDF", text);
            // The negative lookahead stops the match on /Pages, the page-tree node, so only page
            // objects are counted; each jpeg must give exactly one page.
            Assert.Equal(jpegs.Length, Regex.Matches(text, @"/Type\s*/Page(?!s)").Count);
            string[] log = Journal();
            Assert.Contains(log, l => l.StartsWith("ScanSet_Plus(") && l.Contains("EjectType=" + eject) && l.Contains("ResolutionType=" + resolution));
            Assert.Contains(log, l => l.StartsWith("ScanRead_Plus(") && l.Contains("out=3") && l.Contains("bppF=" + bpp));
            Assert.Contains(log, l => l.StartsWith("ScanSetJpegQuality_Plus(") && l.Contains("quality=75"));
            // att=3 is expected for every job, while the special-document job also needs the extra
            // att=1, set=1 call.
            Assert.Contains(log, l => l.StartsWith("PrtSetSpecialDoc(") && l.Contains("att=3"));
            if (handler == "bttScan_specialDoc_Click")
                Assert.Contains(log, l => l.StartsWith("PrtSetSpecialDoc(") && l.Contains("att=1") && l.Contains("set=1"));
            if (handler == "BttScanADF_Click")
            {
                Assert.Contains(log, l => l.StartsWith("PrtADF(") && l.Contains("mode=1"));
                // With three sheets armed, the feeder job reads three times. Front and rear give 3
                // × 2 = 6 jpegs, so the PDF must hold 6 page objects.
                Assert.Equal(3, log.Count(l => l.StartsWith("ScanRead_Plus(")));
                Assert.Equal(3 * 2, jpegs.Length);   // every sheet of the feeder, front and rear, one page each
                Assert.False(((CheckBox)Field(demo, "chk_ADF")).Checked);
            }
            // The last journal line must be the close, so no device call may follow it once the
            // job ends.
            Assert.StartsWith("DrvClose(", log.Last());
        }

        [Theory]
        [InlineData("bttScan_Documenti_Click", "PrtReadWidth", 713, "ReadDocWidth error 713")]
        [InlineData("bttScan_Documenti_Click", "PrtReadLeftDistance", 713, "ReadDocLeftDistance error713")]
        [InlineData("bttScan_Documenti_Click", "ScanRead_Plus", 711, "Scan error 711")]
        [InlineData("bttScan_Badge_Click", "DrvOpen", 711, "Errore comunicazione con la Stampante")]
        [InlineData("BttScanADF_Click", "DrvOpen", 608, "Errore comunicazione con la Stampante")]
        public void DeviceErrorEndsInItsMessageWithoutPdf(string handler, string func, int rc, string message)
        {
            string scans = Path.Combine(folder, "OL_MB2_scan");
            Demo_MPS demo = NewDemo(scans);
            Stub_SetFail(func, rc);

            Click(demo, handler);

            Assert.Equal(message, Status(demo));
            // The scan folder may never have been created when the error comes early, so a missing
            // folder counts as having no PDF.
            Assert.Empty(Directory.Exists(scans) ? Directory.GetFiles(scans, "*.pdf") : new string[0]);
            if (func == "DrvOpen")
            {
                // When the open fails, no scan may be attempted and the ADF checkbox must end up
                // unchecked.
                Assert.DoesNotContain(Journal(), l => l.StartsWith("ScanRead_Plus("));
                Assert.False(((CheckBox)Field(demo, "chk_ADF")).Checked);
            }
        }

        [Fact]
        public void MultiPaginaOnAnEmptyFeederShowsTheScanErrorWithoutPage()
        {
            string scans = Path.Combine(folder, "OL_MB2_scan");
            Demo_MPS demo = NewDemo(scans);
            Stub_SetADFSheets(0);

            Click(demo, "BttScanADF_Click");

            Assert.Equal("Scan error 815", Status(demo));
            // GetFiles throws DirectoryNotFoundException on a missing folder, so this also
            // requires the job to have created the folder even though nothing was scanned.
            Assert.Empty(Directory.GetFiles(scans));
        }

        [Fact]
        public void OpenFolderStartsExplorerOnTheScanFolder()
        {
            string explorer = Path.Combine(folder, "explorer.exe"), seen = Path.Combine(folder, "seen.txt");
            // A shell script named explorer.exe that writes its first argument to seen.txt. chmod
            // makes it executable on a Unix-like host, and WINDIR is pointed at this folder so the
            // handler's explorer launch runs the script.
            File.WriteAllText(explorer, "#!/bin/sh\necho \"$1\" > '" + seen + "'\n");
            Process.Start("chmod", "+x " + explorer).WaitForExit();
            Environment.SetEnvironmentVariable("WINDIR", folder);
            Demo_MPS demo = NewDemo(folder);
            ((TextBox)Field(demo, "TxtScanFolder")).Text = "/data";
            try
            {
                Click(demo, "bttApriCartella_Click");
                // Waits up to 50 × 100 ms = 5 s for the script to create the file, then 200 ms
                // more so that its write has finished before reading.
                for (int i = 0; i < 50 && !File.Exists(seen); i++) System.Threading.Thread.Sleep(100);
                System.Threading.Thread.Sleep(200);
                // The folder typed by the user joined with a backslash and OL_MB2_scan.
                Assert.Equal("/data\\OL_MB2_scan", File.ReadAllText(seen).Trim());
            }
            finally { Environment.SetEnvironmentVariable("WINDIR", null); }
        }

        [Fact]
        public void AdfTestScreenSwitchesFeederAndScansEachSheet()
        {
            ADFTest1 screen = new ADFTest1();
            // Showing the form runs its load, which must already have opened the port according to
            // the replay text.
            screen.Show();
            try
            {
                TextBox replay = (TextBox)Field(screen, "TxtPrinterReplay");
                Assert.Equal("OpenPort: PR_OK", replay.Text);
                ((TextBox)Field(screen, "TxtScanFolder")).Text = "";
                PR2W32NETWrapperTests.Answer(null);        // closes the warning
                Click(screen, "bttScan_Click");
                // With an empty scan folder the scan is refused before any Scan call reaches the
                // device.
                Assert.DoesNotContain(Journal(), l => l.StartsWith("Scan"));
                ((TextBox)Field(screen, "TxtScanFolder")).Text = folder;
                ((CheckBox)Field(screen, "chkADF")).Checked = true;
                Click(screen, "chkADF_Click");
                Assert.Equal("ADF_SetStatus: PR_OK", replay.Text);
                ((RadioButton)Field(screen, "radFlap2")).Checked = true;
                Click(screen, "bttFlap_Click");
                Click(screen, "bttStatus_Click");
                Assert.StartsWith("ADF enabled", replay.Text);

                Click(screen, "bttScan_Click");

                Assert.Matches(@"^\d+ sheet\(s\) scanned$", replay.Text);
                // Names follow Sheet, the sheet number and F or R for the front and rear image,
                // starting at sheet 1.
                Assert.True(File.Exists(Path.Combine(folder, "Sheet1F.bmp")) && File.Exists(Path.Combine(folder, "Sheet1R.bmp")));
                string[] log = Journal();
                Assert.Contains(log, l => l.StartsWith("PrtSetSorter(") && l.Contains("pos=1"));
                Assert.Contains(log, l => l.StartsWith("PrtOutput(") && l.Contains("out=8"));
            }
            finally { screen.Close(); }
            // Checked after Close, so closing the screen is what must close the driver.
            Assert.StartsWith("DrvClose(", Journal().Last());
        }

        [Fact]
        public void ErrorStringNamesEveryCodeAndUnknownOnes()
        {
            Pr2_Class pr2 = new Pr2_Class();
            foreach (PR2_ErrorCode code in Enum.GetValues(typeof(PR2_ErrorCode)))
                Assert.Equal(code.ToString(), pr2.GetErrorString((short)code));
            Assert.Equal("UNKNOWN_ERROR", pr2.GetErrorString(1234));
        }

        [Fact]
        public void OpenPortTakesItsFlagsFromTheDevice()
        {
            Pr2_Class pr2 = new Pr2_Class();
            // These two variables shape the device that the open reports; the finally block clears
            // them so later opens see the default device again.
            Environment.SetEnvironmentVariable("PR2W32_TYPE", "4");
            Environment.SetEnvironmentVariable("PR2W32_OPTIONS", "0x40");
            try
            {
                Assert.Equal(0, pr2.OpenPort("USB", false));
                // gPort is static, so these values are whatever the most recent OpenPort stored.
                Assert.Equal("USB01", gPort.Global);
                Assert.Equal("Pr2", gPort.PrType);
                Assert.True(gPort.HasScanner && pr2.IsOpened);
                Assert.False(gPort.HasMagneticH);
                Assert.Contains(Journal(), l => l.StartsWith("DrvOpenSilent("));
                Assert.True(pr2.Close());
            }
            finally
            {
                Environment.SetEnvironmentVariable("PR2W32_TYPE", null);
                Environment.SetEnvironmentVariable("PR2W32_OPTIONS", null);
            }
            // Without the variables, the device reports the Plus model with feeder, MICR and
            // magnetic head.
            Assert.Equal(0, pr2.OpenPort("USB", true));
            Assert.Equal("Pr2 Plus", gPort.PrType);
            Assert.True(gPort.HasADF && gPort.HasMicr && gPort.HasMagneticH);
            Assert.Equal(652, pr2.OpenPort("LPT1", default(SERIAL_BAUD), default(SERIAL_BITS), default(SERIAL_PARITY), default(SERIAL_STOP), true));
            pr2.Close();
        }

        [Theory]
        [InlineData(PR2_OutputFormatType.SCAN_OUTPUT_FORMAT_FILE_JPEG, PR2_ScanDPI.SC_RESOLUTION_200, "F.jpg", "0,0-1653,2338")]
        [InlineData(PR2_OutputFormatType.SCAN_OUTPUT_FORMAT_FILE_PDF, PR2_ScanDPI.SC_RESOLUTION_300, "F.pdf", "0,0-2480,3507")]
        public void ScanPlusMapsFormatAndDpiToNamesAndDots(PR2_OutputFormatType format, PR2_ScanDPI dpi, string suffix, string window)
        {
            Pr2_Class pr2 = new Pr2_Class();
            Assert.Equal(0, pr2.OpenPort("USB", true));
            string name = Path.Combine(folder, "doc");

            Assert.Equal(0, pr2.ScanPlus(name, PR2_ScanMode.SCAN_FRONT, PR2_ImageBPP.BITS_PER_PIXEL_8, dpi,
                PR2_AcquisitionType.SC_REAR_FORWARD_FRONT_FORWARD, true, 0, 0, 21.0f, 40.0f, format));

            // The file name is the given base, then F for the front side, then the extension that
            // the output format chooses.
            Assert.True(File.Exists(name + suffix));
            string read = Journal().Last(l => l.StartsWith("ScanRead_Plus("));
            Assert.Contains("win=" + window, read);
            // The format enum is passed to the device unchanged, as its integer value.
            Assert.Contains("out=" + (int)format, read);
            pr2.Close();
        }

        [Fact]
        public void AdfStatusPollingEndsOnTheStatusOrAfterTenTries()
        {
            Pr2_Class pr2 = new Pr2_Class();
            Assert.Equal(0, pr2.OpenPort("USB", true));
            Stopwatch watch = Stopwatch.StartNew();
            Assert.Equal(0, pr2.ADF_SetStatus(1));
            // A status the feeder does report is confirmed well under a second.
            Assert.True(watch.ElapsedMilliseconds < 900);
            uint status = 9;
            Assert.Equal(0, pr2.ADF_GetStatus(ref status));
            Assert.Equal(1u, status);

            watch.Restart();
            Assert.Equal(0, pr2.ADF_SetStatus(2));     // a status the feeder never reports
            // The elapsed range bounds how long the wrapper keeps polling before it gives up and
            // still returns 0.
            Assert.InRange(watch.ElapsedMilliseconds, 9500, 12000);
            // Counts every poll since this test's constructor, not only those of the second call.
            Assert.Equal(12, Journal().Count(l => l.StartsWith("PrtGetADFStatus(")));
            pr2.Close();
        }
    }
}
