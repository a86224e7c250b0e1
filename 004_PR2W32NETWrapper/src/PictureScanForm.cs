using System.Drawing;
using System.IO;
using System.Windows.Forms;

namespace PR2W32_NETWrapper
{
    /// <summary>
    /// Shows one scanned image file, scrollable when larger than the window.
    /// </summary>
    public class PictureScanForm : Form
    {
        private PictureBox picture;

        public PictureScanForm(string path)
        {
            picture = new PictureBox();
            picture.SizeMode = PictureBoxSizeMode.AutoSize;
            // The file is read through a stream and copied, so it is not kept locked while shown.
            using (FileStream fs = new FileStream(path, FileMode.Open, FileAccess.Read))
            using (Image img = Image.FromStream(fs))
                picture.Image = new Bitmap(img);
            AutoScroll = true;
            ClientSize = new Size(640, 480);
            Controls.Add(picture);
            Text = path;
        }
    }
}
