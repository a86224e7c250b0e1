/*
 * Drives the Scan2File main window and its settings dialog through reflection. Settings fills the
 * dialog and confirms it, which stores the choices in the static Globale class. StartScan then
 * enables the TWAIN source, and Pump passes one window message to the main window's message
 * filter, which lets the page be taken. Because Globale is static, each test sets every value it
 * relies on through Settings before scanning. The main window is shown in the constructor so that
 * its Load runs, and it is closed in Dispose.
 */
using System;
using System.Drawing;
using System.Drawing.Imaging;
using System.IO;
using System.Reflection;
using System.Windows.Forms;
using TabbedMDIChildForms;
using TwainLib;
using Xunit;

namespace CSTests
{
    /// <summary>
    /// Scan2File: the settings dialog and the main window's acquisitions through the TWAIN
    /// stand-in source.
    /// </summary>
    public class Scan2FileTests : IDisposable
    {
        private const BindingFlags Any = BindingFlags.Instance | BindingFlags.NonPublic | BindingFlags.Public;
        /// <summary>
        /// The process id in the name keeps test runs in separate processes from sharing a folder.
        /// </summary>
        private readonly string folder = Path.Combine(Path.GetTempPath(), "Scan2FileTests" + System.Diagnostics.Process.GetCurrentProcess().Id);
        private readonly FormMain main = new FormMain();

        public Scan2FileTests()
        {
            if (Directory.Exists(folder)) Directory.Delete(folder, true);
            Directory.CreateDirectory(folder);
            main.Show();                     // Load opens the source manager
        }

        public void Dispose()
        {
            main.Close();
            Directory.Delete(folder, true);
        }

        private static object Field(object o, string name) => o.GetType().GetField(name, Any).GetValue(o);
        private static object Call(object o, string name, params object[] args) =>
            o.GetType().GetMethod(name, Any).Invoke(o, args);

        // The settings dialog as the user fills it in, closed with OK.
        private static void Settings(bool toFile, string micr, string format, string folder)
        {
            FormScanSetting f = new FormScanSetting(toFile);
            // Load is called by hand because the dialog is never shown, and the dialog's controls
            // are only filled from saved settings there.
            Call(f, "FormScanSetting_Load", f, EventArgs.Empty);
            ((ComboBox) Field(f, "cmbMicrSel")).SelectedIndex = micr == "E13B" ? 0 : micr == "CMC7" ? 1 : 2;
            ((RadioButton) Field(f, "rdb" + format)).Checked = true;
            ((TextBox) Field(f, "txtFoldername")).Text = folder;
            ((TextBox) Field(f, "txtFileName")).Text = "Doc";
            Call(f, "BttOk_Click", f, EventArgs.Empty);
            // A DialogResult of OK shows that BttOk_Click accepted the values and stored them.
            Assert.Equal(DialogResult.OK, f.DialogResult);
        }

        // A window message while the source is enabled: the source answers that a page is ready.
        private bool Pump()
        {
            Message m = Message.Create(main.Handle, 0x0200, IntPtr.Zero, IntPtr.Zero);
            // PreFilterMessage is called directly with the message, and its return value reports
            // whether the window handled it.
            return (bool) Call(main, "PreFilterMessage", m);
        }

        [Fact]
        public void SettingsDialogStoresChoicesInGlobaleAndPr2TwIni()
        {
            Settings(true, "CMC7", "JPEG", folder);
            Assert.Equal(folder, Globale.DesiredFolderName);
            Assert.Equal("Doc", Globale.DesiredFileName);
            Assert.Equal((int) TwFF.JFIF, Globale.FileType);
            Assert.True(Globale.MicrEnable);
            Assert.True(Globale.TransCount);          // scan to file always takes multiple images

            // A new dialog reads the MICR font back from Pr2Tw.ini and the format from Globale.
            FormScanSetting again = new FormScanSetting(false);
            Call(again, "FormScanSetting_Load", again, EventArgs.Empty);
            Assert.Equal("CMC7", ((ComboBox) Field(again, "cmbMicrSel")).Text);
            Assert.True(((RadioButton) Field(again, "rdbJPEG")).Checked);
            // A dialog opened with false, for scan to screen, hides the group that holds the
            // folder and file name.
            Assert.False(((GroupBox) Field(again, "groupBox2")).Visible);

            Settings(false, "", "BMP", folder);
            Assert.False(Globale.MicrEnable);
        }

        [Fact]
        public void ScanToScreenShowsTheImageWithItsMicrLineInAChildTab()
        {
            Settings(false, "E13B", "BMP", folder);
            Globale.SelectPaperFormatLarghezza = 10;   // A6 (105x148 mm)
            Globale.SelectPaperFormatLunghezza = 14;
            Assert.Equal(0, Call(main, "StartScan", false));
            Assert.True(Pump());

            Form child = Assert.Single(main.MdiChildren);
            Image image = ((PictureBox) Field(child, "picImage")).Image;
            // The expected size is computed by integer division: 10*50*100/254 = 196 and
            // 14*50*100/254 = 275.
            Assert.Equal(new Size(10 * 50 * 100 / 254, 14 * 50 * 100 / 254), image.Size);
            Assert.Equal(Color.FromArgb(255, 255, 255), ((Bitmap) image).GetPixel(image.Width / 2, image.Height / 2));
            string micr = ((Label) Field(child, "lblMicr")).Text;
            Assert.StartsWith("T021000089T", micr);
            // Globale.MicrData holds exactly the line shown on the child form.
            Assert.Equal(new[] { micr }, Globale.MicrData.ToArray());
            Assert.Equal(1, ((TabControl) Field(main, "tabForms")).TabCount);
        }

        [Theory]
        [InlineData("BMP", ".bmp", "Bmp")]
        [InlineData("JPEG", ".jpg", "Jpeg")]
        [InlineData("TIFF", ".tiff", "Tiff")]
        public void ScanToFileSavesTheImageInTheChosenFormat(string format, string ext, string rawFormat)
        {
            Settings(true, "CMC7", format, folder);
            Globale.SelectPaperFormatLarghezza = 21;
            Globale.SelectPaperFormatLunghezza = 30;
            Assert.Equal(0, Call(main, "StartScan", true));
            Assert.True(Pump());

            // Exactly one file is saved: the file name chosen in Settings, then a suffix ending in
            // _0 and the chosen extension.
            string file = Assert.Single(Directory.GetFiles(folder));
            Assert.StartsWith("Doc", Path.GetFileName(file));
            Assert.EndsWith("_0" + ext, file);
            using (Image image = Image.FromFile(file))
            {
                Assert.Equal(typeof(ImageFormat).GetProperty(rawFormat).GetValue(null), image.RawFormat);
                // 21*50*100/254 = 413 and 30*50*100/254 = 590 by integer division.
                Assert.Equal(new Size(413, 590), image.Size);
            }
            Assert.StartsWith("S3", Assert.Single(Globale.MicrData));
            // The status bar's first item shows the saved MICR line.
            Assert.Contains(Globale.MicrData[0], ((StatusStrip) Field(main, "statusStrip1")).Items[0].Text);
        }

        [Fact]
        public void MissingSourceFailsUntilASourceIsSelected()
        {
            Settings(false, "", "BMP", folder);
            // The source identity is reached through the window's tw field, and its ProductName is
            // changed before the scan.
            TwIdentity srcds = (TwIdentity) Field(Field(main, "tw"), "srcds");
            srcds.ProductName = "Disconnected";
            Assert.Equal(-1, Call(main, "StartScan", false));
            // A failed start returns -1 and puts the code into the status bar text.
            Assert.Equal("Scanner not available (-1)", ((StatusStrip) Field(main, "statusStrip1")).Items[0].Text);

            // Choosing a source from the menu makes the next StartScan return 0 and deliver a
            // page.
            Call(main, "mnuSelectSource_Click", main, EventArgs.Empty);
            Assert.Equal(0, Call(main, "StartScan", false));
            Assert.True(Pump());
            Assert.Single(main.MdiChildren);
        }
    }
}
