/*
 * Drives each sample form of the PR2W32_NETWrapper program by calling its event handlers through
 * reflection. Every test shares one opened printer instance and a temporary folder, and it checks
 * the results in three places: the form's text boxes, the lines the library writes to the journal
 * file named by PR2W32_LOG, and the image files saved under that folder. File, folder and message
 * dialogs open modally inside a handler, so Answer must be armed before the click that opens them.
 * It then fills the dialog in and closes it from a timer tick. Field, Click, Any, gPort and the
 * Stub_ calls come from the static import of TestADFTests.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Imaging;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using Midetia.Banking.WrapperPr2;
using PR2W32_NETWrapper;
using Xunit;
using static CSTests.TestADFTests;

namespace CSTests
{
    /// <summary>
    /// PR2W32NETWrapper: each sample form's jobs through its own handlers on the stand-ins, with the
    /// printer opened as the start does.
    /// </summary>
    public class PR2W32NETWrapperTests : IDisposable
    {
        /// <summary>
        /// Each test's constructor deletes and recreates this folder, so no file or journal from an
        /// earlier run can satisfy an assertion.
        /// </summary>
        private readonly string folder = Path.Combine(Path.GetTempPath(), "PR2W32NETWrapperTests");
        private readonly string pictures;
        /// <summary>
        /// The working directory is saved here before the constructor changes it, and Dispose puts
        /// it back.
        /// </summary>
        private readonly string journal, directory = Environment.CurrentDirectory;
        /// <summary>
        /// The constructor opens this instance and Dispose closes it. Every sample form under test
        /// is built on it.
        /// </summary>
        private readonly Pr2_Class pr2 = new Pr2_Class();

        public PR2W32NETWrapperTests()
        {
            if (Directory.Exists(folder)) Directory.Delete(folder, true);
            Directory.CreateDirectory(folder);
            // My Pictures of the tests is a folder of their own.
            pictures = Path.Combine(folder, "Pictures");
            Directory.CreateDirectory(pictures);
            // The forms save their ScanPicture files under this folder, which is where the scan
            // tests look for them.
            Environment.SetEnvironmentVariable("XDG_PICTURES_DIR", pictures);
            Environment.SetEnvironmentVariable("WIN32_DRIVE", folder);   // C:\ of the samples
            journal = Path.Combine(folder, "pr2w32.log");
            // The journal is a plain text file with one line per library call, such as
            // "ScanRead_Plus(... wn=2 ...)". The tests match on a line's prefix and its key=value
            // parts.
            Environment.SetEnvironmentVariable("PR2W32_LOG", journal);
            Environment.CurrentDirectory = AppDomain.CurrentDomain.BaseDirectory;   // Modelli is here
            // Stub_Reset runs before the port is opened and again after it is closed, so each test
            // starts and ends from the same reset state.
            Stub_Reset();
            // The constructor asserts that OpenPort returns 0, so a port that fails to open fails
            // the test before its body runs.
            Assert.Equal(0, pr2.OpenPort("USB", true));
        }

        public void Dispose()
        {
            // ToList takes a copy first, because closing a form removes it from
            // Application.OpenForms while the loop is still enumerating.
            foreach (Form f in Application.OpenForms.Cast<Form>().ToList()) f.Close();
            pr2.Close();
            Stub_Reset();
            Environment.SetEnvironmentVariable("PR2W32_LOG", null);
            // Only UpToA4UsesOneWindowOrTwo sets PR2W32_DOC_MM, but Dispose clears it every time
            // so later tests get the default document size.
            Environment.SetEnvironmentVariable("PR2W32_DOC_MM", null);
            Environment.SetEnvironmentVariable("XDG_PICTURES_DIR", null);
            Environment.SetEnvironmentVariable("WIN32_DRIVE", null);
            Environment.CurrentDirectory = directory;
        }

        /// <summary>
        /// When nothing has been logged yet, this returns an empty array, so DoesNotContain passes
        /// and Contains fails with an ordinary assertion message.
        /// </summary>
        private string[] Journal() => File.Exists(journal) ? File.ReadAllLines(journal) : new string[0];
        private static string Text(object form, string box) => ((Control)Field(form, box)).Text;
        /// <summary>
        /// This sets Checked through reflection, so it works the same for a RadioButton or a
        /// CheckBox. The tests that need a handler's work call that handler themselves with Click.
        /// </summary>
        private static void Check(object form, string button)
        {
            object b = Field(form, button);
            b.GetType().GetProperty("Checked").SetValue(b, true);
        }

        /// <summary>
        /// Collects every descendant control depth first, with each parent placed before its own
        /// children.
        /// </summary>
        private static List<Control> All(Control o)
        {
            List<Control> l = new List<Control>();
            foreach (Control c in o.Controls) { l.Add(c); l.AddRange(All(c)); }
            return l;
        }

        // Answers the next file, folder or message dialog as a user would: the path typed in (with the
        // filter picked), then Open, Save or OK.
        internal static void Answer(string path, int filter = 0)
        {
            // The timer runs on the UI thread's message loop, so it keeps ticking while a modal
            // dialog's loop is running.
            Timer t = new Timer { Interval = 200 };
            int seen = 0;
            t.Tick += delegate
            {
                // The file view makes its thumbnails on a thread of its own: give it a second.
                if (Application.OpenForms.Cast<Form>().Any(o => o.GetType().Name == "DialogForm") && ++seen < 6) return;
                foreach (Form o in Application.OpenForms.Cast<Form>().ToList())
                {
                    // A message box is only closed. The timer stops, and the rest of the loop
                    // still looks at any other open forms.
                    if (o.GetType().Name == "MessageBoxForm") { t.Stop(); o.Close(); continue; }
                    if (o.GetType().Name != "DialogForm") continue;
                    t.Stop();
                    // The dialog form keeps the dialog object that opened it in a non-public field
                    // named owner. For a folder browser, the path is set straight on that object.
                    object owner = o.GetType().GetField("owner", Any).GetValue(o);
                    if (owner is FolderBrowserDialog) ((FolderBrowserDialog)owner).SelectedPath = path;
                    // The type must match exactly, so controls that derive from ComboBox are
                    // skipped. An editable combo gets the path; a drop-down list is the file-type
                    // filter, and a 1-based filter picks index filter-1, while 0 leaves it
                    // unchanged.
                    foreach (ComboBox cb in All(o).Where(c => c.GetType() == typeof(ComboBox)))
                        if (cb.DropDownStyle == ComboBoxStyle.DropDown) cb.Text = path;
                        else if (filter > 0) cb.SelectedIndex = filter - 1;
                    foreach (Control c in All(o))
                        if (c is Button && (c.Text == "Open" || c.Text == "Save" || c.Text == "OK")) ((Button)c).PerformClick();
                }
            };
            t.Start();
        }

        // A document whose left half of the lower quarter is black: its code line reads 9s then 0s.
        private string Document(string name, int w = 240, int h = 120)
        {
            // The image is written as a 24-bit BMP under the test folder, and its full path is
            // returned for Answer.
            string path = Path.Combine(folder, name);
            using (Bitmap b = new Bitmap(w, h, PixelFormat.Format24bppRgb))
            {
                using (Graphics g = Graphics.FromImage(b))
                {
                    g.Clear(Color.White);
                    // With 240x120, the black rectangle starts at y=90 and covers x from 0 to 119.
                    // Its height of h runs past the bottom edge and is clipped to the bitmap, so
                    // only the left half of the lower quarter is filled.
                    g.FillRectangle(Brushes.Black, 0, h * 3 / 4, w / 2, h);
                }
                b.Save(path, ImageFormat.Bmp);
            }
            return path;
        }

        /// <summary>
        /// Checks whether any image viewer window is still open; the tests close viewers themselves
        /// between checks.
        /// </summary>
        private static bool ViewerOpen() => Application.OpenForms.OfType<PictureScanForm>().Any();

        [Fact]
        public void StartOpensOneSampleAtATime()
        {
            List<string> open = null;
            EventHandler idle = null;
            // The start form's message loop calls this handler. The first call opens ScanSample;
            // the second call comes while ScanSample's dialog loop is running.
            idle = (s, e) =>
            {
                // The start form is found by its exact type, Form, so sample forms, which derive
                // from Form, are not picked up.
                Form start = Application.OpenForms.Cast<Form>().First(f => f.GetType() == typeof(Form));
                Button[] buttons = All(start).OfType<Button>().ToArray();
                if (open == null)
                {
                    // open is set before the click because PerformClick blocks until ScanSample
                    // closes. The Idle call that fires during that wait then takes the second
                    // branch.
                    open = new List<string>();
                    buttons[0].PerformClick();      // ScanSample: a dialog returns when it is closed
                    // This runs only after ScanSample has been closed in the second branch.
                    // Closing the start form then ends Main.
                    start.Close();
                    return;
                }
                // The handler removes itself first so it cannot run again inside the loop of any
                // dialog opened by the next click.
                Application.Idle -= idle;
                buttons[1].PerformClick();          // ScanOcrSample, while ScanSample is open
                open = Application.OpenForms.Cast<Form>().Select(f => f.GetType().Name).ToList();
                Application.OpenForms.OfType<ScanSample>().First().Close();
            };
            Application.Idle += idle;

            // Main is static and non-public. Invoking it runs the real start form and its message
            // loop on the test thread, and the Idle handler above drives everything from there.
            typeof(ScanSample).Assembly.GetType("PR2W32_NETWrapper.Program").GetMethod("Main", BindingFlags.Static | BindingFlags.NonPublic).Invoke(null, null);

            // Only the start form and ScanSample were open after the second click, so
            // ScanOcrSample did not open while ScanSample was showing.
            Assert.Equal(new[] { "Form", "ScanSample" }, open);
        }

        [Theory]
        [InlineData("BttScanFullpaper_CheckedChanged", "ScanReadFull_Plus(")]
        [InlineData("BttScanWindows_CheckedChanged", "ScanRead_Plus(")]
        public void ScanSampleScansEachFormatToFilesAndViewsBothSides(string format, string read)
        {
            ScanSample form = new ScanSample(pr2);
            // The format handler runs before the scan, so BttScan_Click takes that format's read
            // call, as named in the second parameter.
            Click(form, format);

            Click(form, "BttScan_Click");

            Assert.Equal("Scanning operation success", Text(form, "TxtPrinterReplay"));
            Assert.Contains(Journal(), l => l.StartsWith(read) && l.Contains("out=1"));
            Assert.True(File.Exists(Path.Combine(pictures, "ScanPictureF.bmp")) && File.Exists(Path.Combine(pictures, "ScanPictureR.bmp")));
            Click(form, "bttViewImgF_Click");
            Assert.True(ViewerOpen());
            // Front viewers are closed first, so the next ViewerOpen can only be true because of
            // the rear button.
            Application.OpenForms.OfType<PictureScanForm>().ToList().ForEach(f => f.Close());
            Click(form, "bttViewImgR_Click");
            Assert.True(ViewerOpen());
        }

        [Fact]
        public void ScanSampleSettingsReachTheScanner()
        {
            ScanSample form = new ScanSample(pr2);
            // Each handler is called directly, then Check sets the radio buttons and check box the
            // scan reads. The journal assertions below show which settings reached ScanSet_Plus
            // and ScanReadFull_Plus.
            foreach (string h in new[] { "Btt300Dpi_CheckedChanged", "BttScanFront_CheckedChanged", "radioButton3_CheckedChanged", "radioButton1_CheckedChanged" })
                Click(form, h);
            Check(form, "BttScanFront");
            Check(form, "chkAutomatic");

            Click(form, "BttScan_Click");

            string[] log = Journal();
            Assert.Contains(log, l => l.StartsWith("ScanSet_Plus(") && l.Contains("EjectType=2") && l.Contains("AcquisitionType=4") && l.Contains("ResolutionType=3") && l.Contains("ColorOrder=2"));
            Assert.Contains(log, l => l.StartsWith("ScanReadFull_Plus(") && l.Contains("mode=0") && l.Contains("bppF=24"));
            Assert.True(((Button)Field(form, "bttViewImgF")).Enabled);
            // After a front-only scan, only the front view button is enabled.
            Assert.False(((Button)Field(form, "bttViewImgR")).Enabled);
            Click(form, "button1_Click");
            // button1 ejects the document, which the journal shows as a final PrtOutput line.
            Assert.StartsWith("PrtOutput(", Journal().Last());
            Click(form, "BttExit_Click");
            Assert.True(form.IsDisposed);
        }

        [Fact]
        public void ScanSampleRefusesAWindowThatIsNotANumber()
        {
            ScanSample form = new ScanSample(pr2);
            Click(form, "BttScanWindows_CheckedChanged");
            ((Control)Field(form, "TxtEndY")).Text = "7 cm";

            // "7 cm" is not a number, so the scan is refused before any ScanRead_Plus call is
            // journaled.
            Click(form, "BttScan_Click");

            Assert.Equal("WRONG DIMENSION, (Scanning area values must be numbers)", Text(form, "TxtPrinterReplay"));
            Assert.DoesNotContain(Journal(), l => l.StartsWith("ScanRead_Plus("));
        }

        [Fact]
        public void ScanSampleScansToMemoryAndViewsTheImage()
        {
            ScanSample form = new ScanSample(pr2);

            Click(form, "bttScanMem_Click");

            Assert.Equal("Scanning operation success", Text(form, "TxtPrinterReplay"));
            // A scan to memory leaves the front image in gPort as a non-null pointer with a
            // positive length. No file appears until the front image is viewed.
            Assert.True(gPort.ScanToMem && gPort.pImageF != IntPtr.Zero && gPort.llImageF > 0);
            Click(form, "bttViewImgF_Click");
            Assert.True(File.Exists(Path.Combine(pictures, "ScanPictureF.tiff")));
            Assert.True(ViewerOpen());
        }

        [Theory]
        [InlineData(null, 1)]              // 180 mm from 10 mm: within A4, one window
        [InlineData("200,100,20", 2)]      // 200 mm from 20 mm: past 210 mm, two windows
        public void UpToA4UsesOneWindowOrTwo(string docMm, int windows)
        {
            // This is read when the form scans. null keeps the default document size.
            Environment.SetEnvironmentVariable("PR2W32_DOC_MM", docMm);
            ScanSample form = new ScanSample(pr2);
            Click(form, "BttUptoA4_CheckedChanged");

            Click(form, "BttScan_Click");

            Assert.Equal("Scanning operation success", Text(form, "TxtPrinterReplay"));
            string[] reads = Journal().Where(l => l.StartsWith("ScanRead_Plus(")).ToArray();
            Assert.Equal(windows, reads.Length);
            // Every read line of the scan carries the total number of windows, so with two windows
            // both lines contain wn=2.
            Assert.All(reads, l => Assert.Contains("wn=" + windows, l));
        }

        [Fact]
        public void ScanOcrSampleScansThenReadsTheFrontCodeLine()
        {
            ScanOcrSample form = new ScanOcrSample(pr2);
            Check(form, "BttScanFullpaper");
            // Answer is armed before the click because the model dialog is modal. The name of the
            // chosen file, without its extension, becomes the OCR type.
            Answer(Path.Combine(Environment.CurrentDirectory, "Modelli", "CMC7_FULL.tif"));
            Click(form, "BttModelPath_Click");
            Assert.Equal("CMC7_FULL", Text(form, "txtOcrType"));

            Click(form, "BttScan_Click");

            Assert.Equal("Scanning operation success", Text(form, "TxtPrinterReplay"));
            Assert.Contains(Journal(), l => l.StartsWith("ScanReadFull_Plus("));
            // The reply is a code line of exactly 24 digits, read from the front image of this
            // scan.
            Assert.Matches(@"^\d{24}$", Text(form, "txtCodeLine"));
            Click(form, "bttViewImgR_Click");
            Assert.True(ViewerOpen());

            // A window that is not a number is refused, and the last scan's code line goes.
            Click(form, "BttScanWindows_CheckedChanged");
            ((Control)Field(form, "TxtStartX")).Text = "";
            Click(form, "BttScan_Click");
            Assert.Equal("WRONG DIMENSION, (Scanning area values must be numbers)", Text(form, "TxtPrinterReplay"));
            // The refused scan also clears the code line left by the successful scan above.
            Assert.Equal("", Text(form, "txtCodeLine"));
        }

        [Fact]
        public void ScanOcrSampleFirstScanIsTheTickedUpToA4()
        {
            ScanOcrSample form = new ScanOcrSample(pr2);

            Click(form, "BttScan_Click");

            Assert.Equal("Scanning operation success", Text(form, "TxtPrinterReplay"));
            // With no option changed, the form's default scan first reads the document width and
            // then scans a window, rather than the full paper.
            Assert.Contains(Journal(), l => l.StartsWith("PrtReadWidth("));
            Assert.Contains(Journal(), l => l.StartsWith("ScanRead_Plus("));
        }

        [Fact]
        public void FileOcrSampleOpensAndReadsAFile()
        {
            FileOcrSample form = new FileOcrSample(pr2);
            Answer(Document("cheque.bmp"));
            Click(form, "bttOpenFile_Click");
            // The scan button is enabled only after a file has been loaded.
            Assert.True(((Button)Field(form, "BttScan")).Enabled);

            Answer(null);     // closes the confidence message
            Click(form, "BttScan_Click");

            // The image from Document reads as twelve 9s then twelve 0s, one digit per character.
            Assert.Equal("999999999999000000000000", Text(form, "txtCodeLine"));
        }

        [Theory]
        [InlineData(1, "a.jpg", "\xFF\xD8")]
        [InlineData(2, "a.bmp", "BM")]
        [InlineData(3, "a.pdf", "%PDF")]
        [InlineData(4, "a.tif", "II*")]
        [InlineData(8, "a.png", "\x89PNG")]
        public void FileOcrSampleSavesEachOfferedFormat(int filter, string name, string magic)
        {
            FileOcrSample form = new FileOcrSample(pr2);
            Answer(Document("in.bmp"));
            Click(form, "bttOpenFile_Click");
            string path = Path.Combine(folder, name);

            // filter is the 1-based position of the file type in the save dialog's list. The
            // assertion then compares the file's first bytes, cast one by one to chars, with the
            // expected header.
            Answer(path, filter);
            Click(form, "bttSaveFile_Click");

            Assert.Equal("Success", Text(form, "TxtPrinterReplay"));
            byte[] head = File.ReadAllBytes(path).Take(magic.Length).ToArray();
            Assert.Equal(magic, new string(head.Select(b => (char)b).ToArray()));
        }

        [Fact]
        public void FileOcrSampleRescalesRotatesAndSetsDpi()
        {
            FileOcrSample form = new FileOcrSample(pr2);
            Answer(Document("in.bmp", 240, 120));
            Click(form, "bttOpenFile_Click");
            Check(form, "rdbRescale50");
            Check(form, "rdbRot90");
            // A 240x120 image rescaled to 50% is 120x60, and turned by 90 degrees it is 60x120,
            // which is the size asserted below.
            Answer(Path.Combine(folder, "half.bmp"), 2);
            Click(form, "bttSaveFile_Click");
            Check(form, "rdb254DPI");
            Check(form, "rdbRotNone");
            Answer(Path.Combine(folder, "dpi.png"), 8);
            Click(form, "bttSaveFile_Click");
            // The ninth filter with a .jp2 name is refused. The reply checked at the end comes
            // from this last save.
            Answer(Path.Combine(folder, "a.jp2"), 9);
            Click(form, "bttSaveFile_Click");

            using (Bitmap half = new Bitmap(Path.Combine(folder, "half.bmp")))
                Assert.Equal(new Size(60, 120), half.Size);
            using (Bitmap dpi = new Bitmap(Path.Combine(folder, "dpi.png")))
                Assert.Equal(254, Math.Round(dpi.HorizontalResolution));
            Assert.Equal("Invalid file type", Text(form, "TxtPrinterReplay"));
        }

        [Fact]
        public void FolderOcrSampleListsOneRowPerFile()
        {
            FolderOcrSample form = new FolderOcrSample(pr2);
            Document("a.bmp");
            Document("b.bmp", 100, 40);
            File.WriteAllText(Path.Combine(folder, "c.bmp"), "not an image");
            // Answer gives the folder browser this path, so the form lists the files in the test
            // folder.
            Answer(folder);
            Click(form, "bttOpenFile_Click");

            Click(form, "BttScan_Click");

            DataGridView grid = (DataGridView)Field(form, "dataGridView1");
            // Rows are sorted by file name and value, so the assertion does not depend on the
            // order in which the form adds them.
            string[] rows = Enumerable.Range(0, grid.RowCount).Select(i => Path.GetFileName((string)grid[0, i].Value) + " " + grid[1, i].Value).OrderBy(r => r).ToArray();
            // c.bmp holds text and no image, so its row shows the error name instead of a code
            // line.
            Assert.Equal(new[] { "a.bmp 999999999999000000000000", "b.bmp 999999999999000000000000", "c.bmp Error: OL_ERROR_NO_IMAGE_LOADED" }, rows);
            Click(form, "BttExit_Click");
        }

        [Fact]
        public void OcrErrorNamesFollowTheLibraryCodes()
        {
            FolderOcrSample form = new FolderOcrSample(pr2);
            MethodInfo name = typeof(FolderOcrSample).GetMethod("GiveMeErrorString", Any);
            // Codes 0 to 14 are asked for; 1 to 13 have names, and both ends of the range fall
            // back to "Not defined".
            string[] names = Enumerable.Range(0, 15).Select(i => (string)name.Invoke(form, new object[] { i })).ToArray();
            Assert.Equal(new[] { "Not defined", "OL_ImageProc_FAIL", "OL_ERROR_OCR_NOT_FOUND", "OL_ERROR_OCR_LOAD", "OL_ERROR_OCR_INITIALIZE",
                "OL_ERROR_OCR_LICENSE", "OL_ERROR_LOW_MEMORY", "OL_ERROR_MODELS_PATH", "OL_ERROR_MODEL_NOT_FOUND", "OL_ERROR_INV_PARAMETER",
                "OL_ERROR_NOT_INITIALIZED", "OL_WARNING_OCR_BAD_CODE", "OL_ERROR_NO_IMAGE_LOADED", "OL_ERROR_OCR_EMPTY", "Not defined" }, names);
        }

        [Fact]
        public void MicrOcrReadsValidatesScansRearAndReadsIt()
        {
            MicrOcr form = new MicrOcr(pr2);
            Check(form, "RdBttE13B");
            // The radio button is checked first, then its handler runs, so the journaled MicrSet
            // carries fo=1.
            Click(form, "RdBttE13B_CheckedChanged");
            Check(form, "chkValidate");

            Click(form, "BttScan_Click");

            Assert.StartsWith("Dati Micr : ", Text(form, "txtMicrReplay"));
            string[] log = Journal();
            Assert.Contains(log, l => l.StartsWith("MicrSet(") && l.Contains("fo=1"));
            Assert.Contains(log, l => l.StartsWith("PrtWrite(") && l.Contains("\"INVALIDATE\""));
            Assert.Equal("Scanning operation success", Text(form, "txtPrinterReplay"));
            // The rear image is saved under the Pictures folder, and its code line fills
            // txtOcrReply.
            Assert.True(File.Exists(Path.Combine(pictures, "MicrScanRearR.bmp")));
            Assert.Matches(@"^\d{24}$", Text(form, "txtOcrReply"));
        }

        [Fact]
        public void MicrValidationReadsPrintsAndScans()
        {
            MicrValidation form = new MicrValidation(pr2);
            Check(form, "chkValidate");
            Check(form, "chkAcquisition");

            Click(form, "BttScan_Click");

            Assert.StartsWith("Dati Micr : ", Text(form, "txtMicrReplay"));
            Assert.Equal("Scanning operation success", Text(form, "txtPrinterReplay"));
            Assert.Contains(Journal(), l => l.StartsWith("PrtWrite(") && l.Contains("\"INVALIDATE\""));
            Assert.Contains(Journal(), l => l.StartsWith("ScanReadFull_Plus(") && l.Contains("mode=0"));
            // The file name ends in bmpF.bmp and is saved at the root of the test folder, not
            // under Pictures.
            Assert.True(File.Exists(Path.Combine(folder, "MicrValid.bmpF.bmp")));
            // With MicrRead and ScanReadFull_Plus made to fail, the second scan reports both
            // failures in their own text boxes.
            Stub_SetFail("MicrRead", 714);
            Stub_SetFail("ScanReadFull_Plus", 713);
            Click(form, "BttScan_Click");
            Assert.Equal("Micr read Fallita", Text(form, "txtMicrReplay"));
            Assert.Equal("Scanning operation error", Text(form, "txtPrinterReplay"));
            Click(form, "bttEject_Click");
            // The eject button's call is the last line in the journal.
            Assert.StartsWith("PrtOutput(", Journal().Last());
        }
    }
}
