/*
 * Displays one scanned image above a strip at the bottom that shows the MICR text passed to the
 * constructor. The image is zoomed to fit the form.
 */
using System;
using System.Drawing;
using System.Windows.Forms;

namespace TabbedMDIChildForms {
    // Finestra figlia con un'immagine acquisita e la sua riga MICR.
    public class FormScan : System.Windows.Forms.Form
    {
        private PictureBox picImage;
        private Label lblMicr;

        #region Windows Form Designer generated code
        private void InitializeComponent()
        {
            this.picImage = new System.Windows.Forms.PictureBox();
            this.lblMicr = new System.Windows.Forms.Label();
            this.SuspendLayout();
            // 
            // picImage
            // 
            this.picImage.Dock = System.Windows.Forms.DockStyle.Fill;
            this.picImage.Name = "picImage";
            this.picImage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom;
            // 
            // lblMicr
            // 
            this.lblMicr.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.lblMicr.Font = new System.Drawing.Font("Courier New", 10F);
            this.lblMicr.Name = "lblMicr";
            this.lblMicr.Size = new System.Drawing.Size(520, 22);
            // 
            // FormScan
            // 
            this.ClientSize = new System.Drawing.Size(520, 400);
            this.Controls.Add(this.picImage);
            this.Controls.Add(this.lblMicr);
            this.Name = "FormScan";
            this.ResumeLayout(false);
        }
        #endregion

        public FormScan(Image image, string micr)
        {
            // InitializeComponent creates both controls, so it must run before the image and the
            // text are assigned.
            InitializeComponent();
            picImage.Image = image;
            lblMicr.Text = micr;
        }
    }
}
