/*
 * Runs a scan-and-read form for a Pr2 or Pr2 Plus document printer. Radio-button handlers write
 * the chosen format, side, colour depth, resolution and feed direction into the shared
 * gScanProperty settings, and the Scan Process handler reads them back. Each scan sets or clears
 * three special-document flags, then calls one of three scan routines on the Pr2_Class object
 * given to the constructor, picked by Format_Type (1 window, 2 full paper, 3 up to A4). When the
 * scan succeeds and covered the front side, the front image is passed to the OL_ImageProc_Class
 * OCR library and the recognised code line is shown. Images live at the base path in TxtNameFile
 * with F.bmp or R.bmp added, which the view buttons also open.
 */
using System;
using System.Text;
using System.Windows.Forms;
using IMAGEPROCAPI = TabbedMDIChildForms.OL_ImageProc_Class;

namespace PR2W32_NETWrapper
{
    public partial class ScanOcrSample : Form
    {
        /// <summary>
        /// Printer wrapper supplied by the caller; every scan, special-document and eject call goes
        /// through it.
        /// </summary>
        Midetia.Banking.WrapperPr2.Pr2_Class Pr2obj;
        
        public ScanOcrSample(Midetia.Banking.WrapperPr2.Pr2_Class PR2API)
        {
            Pr2obj = PR2API;
            InitializeComponent();
            // Sets gScanProperty to match the controls checked at start (Up to A4, Front/Rear, 256
            // grey levels, 200 DPI, Forward), because the CheckedChanged handlers write these
            // settings only when a button changes.
            gScanProperty.Format_Type = 3;
            gScanProperty.Scan_Mode = Midetia.Banking.WrapperPr2.PR2_ScanMode.SCAN_FRONT_REAR;
            gScanProperty.Scan_Img_Type = Midetia.Banking.WrapperPr2.PR2_ImageBPP.BITS_PER_PIXEL_8;
            gScanProperty.DPI = Midetia.Banking.WrapperPr2.PR2_ScanDPI.SC_RESOLUTION_200;
            gScanProperty.Acquisition_Type = Midetia.Banking.WrapperPr2.PR2_AcquisitionType.SC_REAR_FORWARD_FRONT_FORWARD;

            // Default window area in centimetres; it is used only after Window is chosen, which
            // enables these boxes.
            TxtStartX.Text = "0";
            TxtStartY.Text = "0";
            TxtEndX.Text = "18";
            TxtEndY.Text = "7";
            bttViewImgF.Enabled = false;
            bttViewImgR.Enabled = false;
            // On the plain Pr2 only 200 DPI can be picked, since the 300 and 600 buttons are
            // disabled here.
            if (Midetia.Banking.WrapperPr2.gPort.PrType == "Pr2")
            {
                Btt300Dpi.Enabled = false;
                Btt600Dpi.Enabled = false;
            }
            // Base path for saved images; the scan routines receive it as typed, while the view
            // and OCR steps add F.bmp or R.bmp to it.
            TxtNameFile.Text = Environment.GetFolderPath(Environment.SpecialFolder.MyPictures) + @"\ScanPicture";
        }

        private void radioButton4_CheckedChanged(object sender, EventArgs e)
        {
            gScanProperty.DPI = Midetia.Banking.WrapperPr2.PR2_ScanDPI.SC_RESOLUTION_600;
        }

        /// <summary>
        /// Runs one scan-and-OCR cycle. The view buttons are disabled first and re-enabled only by
        /// a successful scan, so their state after the switch tells the OCR step whether this run
        /// produced a front image.
        /// </summary>
        private void BttScan_Click(object sender, EventArgs e)
        {
            short result = 0;
            StringBuilder ocrText = new StringBuilder(256);
            
            TxtPrinterReplay.Text = "Please Wait";
            // Update repaints the status box now, because the printer calls below run on the UI
            // thread and nothing else is painted until the handler returns.
            TxtPrinterReplay.Update();
            
            bttViewImgF.Enabled = false;
            bttViewImgR.Enabled = false;

            float StartX, StartY, EndX, EndY;
            float StartX1, StartY1, EndX1, EndY1,porzione1,porzione2,porzione;
            float secondStartX, secondStartY, misui, secondEndX, secondEndY;

            // Each flag is either set or cleared on every scan, so a box unticked since the last
            // scan is cleared on the printer rather than left as before.
            if (checkTransparent.Checked) result = Pr2obj.SetSpecialDoc(Midetia.Banking.WrapperPr2.PR2_DocType.TRANSPARENT_BORDER, 0, Midetia.Banking.WrapperPr2.PR2_Action.SETATTRIBUTE);
            else result = Pr2obj.SetSpecialDoc(Midetia.Banking.WrapperPr2.PR2_DocType.TRANSPARENT_BORDER, 0, Midetia.Banking.WrapperPr2.PR2_Action.CLEARATTRIBUTE);

            if (checkSlow.Checked) result = Pr2obj.SetSpecialDoc(Midetia.Banking.WrapperPr2.PR2_DocType.SLOW_MOTION, 0, Midetia.Banking.WrapperPr2.PR2_Action.SETATTRIBUTE);
            else result = Pr2obj.SetSpecialDoc(Midetia.Banking.WrapperPr2.PR2_DocType.SLOW_MOTION, 0, Midetia.Banking.WrapperPr2.PR2_Action.CLEARATTRIBUTE);
           
            if (checkJam.Checked) result = Pr2obj.SetSpecialDoc(Midetia.Banking.WrapperPr2.PR2_DocType.IGNORE_JAM, 0, Midetia.Banking.WrapperPr2.PR2_Action.SETATTRIBUTE);
            else result = Pr2obj.SetSpecialDoc(Midetia.Banking.WrapperPr2.PR2_DocType.IGNORE_JAM, 0, Midetia.Banking.WrapperPr2.PR2_Action.CLEARATTRIBUTE);

            switch (gScanProperty.Format_Type)
            {
                 
                case 2: // FullPaper
                    // Only a Pr2 Plus runs the full-paper scan; on a Pr2 the status says it is not
                    // implemented, and for any other PrType value the status stays at Please Wait.
                    if (Midetia.Banking.WrapperPr2.gPort.PrType == "Pr2 Plus")
                    {
                     result = Pr2obj.ScanFull(TxtNameFile.Text,
                          gScanProperty.Scan_Mode,
                          gScanProperty.Scan_Img_Type,
                          gScanProperty.DPI,
                          gScanProperty.Acquisition_Type,
                          chkAutomatic.Checked);

                        if (result == 0)
                        {
                            TxtPrinterReplay.Text = "Scanning operation success";
                            // The view buttons enabled follow the chosen side: Front enables only
                            // the front viewer, Rear only the rear one, so a rear-only scan makes
                            // the OCR step below return early.
                            if (BttScanFront.Checked) bttViewImgF.Enabled = true;
                            else if (BttScanRear.Checked) bttViewImgR.Enabled = true;
                            else if (BttScanFrontRear.Checked)
                            {
                                bttViewImgF.Enabled = true;
                                bttViewImgR.Enabled = true;
                            }
                        }
                        else TxtPrinterReplay.Text = "Scanning operation error";
                    }
                    if (Midetia.Banking.WrapperPr2.gPort.PrType == "Pr2")
                    {
                        TxtPrinterReplay.Text = "Funtion not implemented for old Pr2 Printer";
                    }
                    break;

                case 1: // Window

                    TxtPrinterReplay.Text = "Scan windows --- Work in progress";
                    // float.TryParse uses the current culture. Non-numeric or empty text is
                    // rejected here, before any call to the printer.
                    if (!float.TryParse(TxtStartY.Text, out StartY) || !float.TryParse(TxtStartX.Text, out StartX)
                        || !float.TryParse(TxtEndY.Text, out EndY) || !float.TryParse(TxtEndX.Text, out EndX))
                    {
                        TxtPrinterReplay.Text = "WRONG DIMENSION, (Scanning area values must be numbers)";
                        break;
                    }

                    // Both edges must be strictly ordered: StartX 0 with EndX 18 passes, while
                    // StartX 5 with EndX 5 is rejected. X is checked before Y, so only the first
                    // bad axis is reported.
                    if (StartX >= EndX)
                    {
                        TxtPrinterReplay.Text = "WRONG DIMENSION, (StartX or EndX have wrong measure)";
                        break;
                    } 
                    else if (StartY >= EndY)
                    {
                        TxtPrinterReplay.Text = "WRONG DIMENSION, (StartY or EndY have wrong measure)";
                        break;
                    }

                     // The four coordinates go to ScanPlus in the centimetre units shown on the
                     // Scanning Area box, with BMP output.
                     result = Pr2obj.ScanPlus(TxtNameFile.Text,
                        gScanProperty.Scan_Mode,
                        gScanProperty.Scan_Img_Type,
                        gScanProperty.DPI,
                        gScanProperty.Acquisition_Type,
                        chkAutomatic.Checked,
                        StartX, StartY,
                        EndX, EndY, Midetia.Banking.WrapperPr2.PR2_OutputFormatType.SCAN_OUTPUT_FORMAT_FILE_BMP);

                    if (result == 0)
                    {
                        TxtPrinterReplay.Text = "Scanning operation success";
                        if (BttScanFront.Checked) bttViewImgF.Enabled = true;
                        else if (BttScanRear.Checked) bttViewImgR.Enabled = true;
                        else if (BttScanFrontRear.Checked)
                        {
                            bttViewImgF.Enabled = true;
                            bttViewImgR.Enabled = true;
                        }
                    }
                    else TxtPrinterReplay.Text = "Scanning operation error";
                    break;

                case 3:
                    if (Midetia.Banking.WrapperPr2.gPort.PrType == "Pr2")
                    {
                        TxtPrinterReplay.Text = "Funtion not implemented for old Pr2 Printer";
                        break;
                    }

                    TxtPrinterReplay.Text = "Scan A4 --- Work in progress";
                    uint width = 0, distance = 0;
                    // The A4 path measures the inserted document first; if either reading fails,
                    // the case stops with its own message and no scan is made.
                    result = Pr2obj.ReadDocWidth(ref width);
                    if (result != 0)
                    {
                        TxtPrinterReplay.Text = "ReadDocWidth error!";
                        break;
                    }
                    result = Pr2obj.ReadDocLeftDistance(ref distance);
                    if (result != 0)
                    {
                        TxtPrinterReplay.Text = "ReadDocLeftDistance error!";
                        break;
                    }

                    // EndY1 fixes the window height at 30 for both branches below; StartX1 and
                    // StartY1 stay at 0.
                    StartX1 = 0;
                    StartY1 = 0;
                    EndY1 = 30;

                    // Both readings are multiplied by 25.4 and divided by 240; the 210 test below
                    // uses these results, and dividing by 10 later gives the coordinates passed to
                    // the scan calls. Example: width 1800 gives porzione1 190.5, and distance 300
                    // gives porzione2 31.75.
                    porzione1 = (float)((width * 25.4) / 240);
                    porzione2 = (float)((distance * 25.4) / 240);

                    // When width plus left distance exceeds 210, the overflow misui is cut from
                    // the end of the first window and the second window starts at misui. With the
                    // numbers above: sum 222.25, misui 12.25, porzione 178.25, so the first window
                    // spans 0 to 17.825 and the second 1.225 to 19.05, both 30 high.
                    if ((porzione1 + porzione2) > 210.0)
                    {
                        misui = (porzione1 + porzione2) - 210;
                        porzione = porzione1 - misui;
                        StartX1 = 0;
                        StartY1 = 0;
                        EndX1 = porzione / 10;
                        EndY1 = 30;

                        secondStartX = misui / 10;
                        secondStartY = 0;
                        secondEndX = porzione1 / 10;
                        secondEndY = 30;

                     result = Pr2obj.ScanPlusWindow(TxtNameFile.Text,
                            gScanProperty.Scan_Mode,
                            gScanProperty.Scan_Img_Type,
                            gScanProperty.DPI,
                            gScanProperty.Acquisition_Type,
                            chkAutomatic.Checked,
                            StartX1, StartY1,
                            EndX1, EndY1,
                            secondStartX, secondStartY,
                            secondEndX, secondEndY, Midetia.Banking.WrapperPr2.PR2_OutputFormatType.SCAN_OUTPUT_FORMAT_FILE_BMP);
                    }
                    else
                    {
                        // Otherwise one window covers the measured width: width 1500 gives
                        // porzione1 158.75, so the scan spans 0 to 15.875 across and 0 to 30 down;
                        // here the left distance only feeds the 210 test.
                        result = Pr2obj.ScanPlus(TxtNameFile.Text,
                        gScanProperty.Scan_Mode,
                        gScanProperty.Scan_Img_Type,
                        gScanProperty.DPI,
                        gScanProperty.Acquisition_Type,
                        chkAutomatic.Checked,
                        StartX1, StartY1,
                        porzione1 / 10, EndY1, Midetia.Banking.WrapperPr2.PR2_OutputFormatType.SCAN_OUTPUT_FORMAT_FILE_BMP);
                    }
                    if (result == 0)
                    {
                        TxtPrinterReplay.Text = "Scanning operation success";
                        if (BttScanFront.Checked) bttViewImgF.Enabled = true;
                        else if (BttScanRear.Checked) bttViewImgR.Enabled = true;
                        else if (BttScanFrontRear.Checked)
                        {
                            bttViewImgF.Enabled = true;
                            bttViewImgR.Enabled = true;
                        }
                    }
                    else TxtPrinterReplay.Text = "Scanning operation error";
                    break;
            }
            //--------------------------------------------------
            //               OCR
            //--------------------------------------------------
            // The OCR part runs only when this scan succeeded and produced a front image.
            if (!bttViewImgF.Enabled)
            {
                txtCodeLine.Text = "";
                return;
            }
            string Pathmodelli=null;
            // It then reads the front file under the current base name.
            int err = IMAGEPROCAPI.OL_Init(Pathmodelli);
           
            // The models folder is set only when OL_Init returns 0; it is Modelli under the
            // process's current directory, which can differ from the executable's folder. A
            // failure replaces the success message with MODELS_ERROR, but OCR still runs.
            if (err == 0)
            {
                string dir = System.Environment.CurrentDirectory + @"\Modelli";
                err = IMAGEPROCAPI.OL_Set_Models_Path(dir);

                if (err != 0)
                {
                    TxtPrinterReplay.Text = "MODELS_ERROR";
                }
            }

            // The OCR type is the name shown in txtOcrType, OCRB_NEW until the Ocr type button
            // picks another file.
            err = IMAGEPROCAPI.OL_Set_OCR_Type(txtOcrType.Text);

            string sFilename;
            // The file name is built the same way as in bttViewImgF_Click, so OCR reads the image
            // the front viewer would show.
            sFilename = TxtNameFile.Text+"F.bmp";
            err = IMAGEPROCAPI.OL_Put_File(sFilename);

            int rotation = 0;
            // The recognised string is written into ocrText, created with capacity 256; rotation
            // is passed by reference for the library to fill.
            err = IMAGEPROCAPI.OL_Get_OCR_String(ocrText, ref rotation);

            if (err != 0)
                ocrText.Append("");
            
            txtCodeLine.Text = ocrText.ToString();

            //--------------------------------------------------

        }

        /// <summary>
        /// Window is the only format that enables the coordinate boxes; Full Paper and Up to A4
        /// disable them again, and any values typed stay in the boxes.
        /// </summary>
        private void BttScanWindows_CheckedChanged(object sender, EventArgs e)
        {
            gScanProperty.Format_Type = 1;
            TxtStartX.Enabled = true;
            TxtStartY.Enabled = true;
            TxtEndX.Enabled = true;
            TxtEndY.Enabled = true;

        }

        private void BttScanFullpaper_CheckedChanged(object sender, EventArgs e)
        {
            gScanProperty.Format_Type = 2;
            TxtStartX.Enabled = false;
            TxtStartY.Enabled = false;
            TxtEndX.Enabled = false;
            TxtEndY.Enabled = false;
        }

        /// <summary>
        /// Scan_Mode decides which sides are scanned and, after a successful scan, which view
        /// buttons are enabled.
        /// </summary>
        private void BttScanFront_CheckedChanged(object sender, EventArgs e)
        {
            gScanProperty.Scan_Mode = Midetia.Banking.WrapperPr2.PR2_ScanMode.SCAN_FRONT;
        }

        private void BttScanRear_CheckedChanged(object sender, EventArgs e)
        {
            gScanProperty.Scan_Mode = Midetia.Banking.WrapperPr2.PR2_ScanMode.SCAN_REAR;
        }

        private void BttScanFrontRear_CheckedChanged(object sender, EventArgs e)
        {
            gScanProperty.Scan_Mode = Midetia.Banking.WrapperPr2.PR2_ScanMode.SCAN_FRONT_REAR;
        }

        /// <summary>
        /// Each image-type handler stores one bits-per-pixel value: B/W 1, 16 grey 4, 256 grey 8,
        /// and Color 24 through radioButton3_CheckedChanged.
        /// </summary>
        private void BttScanBW_CheckedChanged(object sender, EventArgs e)
        {
            gScanProperty.Scan_Img_Type = Midetia.Banking.WrapperPr2.PR2_ImageBPP.BITS_PER_PIXEL_1;
        }

        private void BttScan16Grey_CheckedChanged(object sender, EventArgs e)
        {
            gScanProperty.Scan_Img_Type = Midetia.Banking.WrapperPr2.PR2_ImageBPP.BITS_PER_PIXEL_4;
        }

        private void Btt256Grey_CheckedChanged(object sender, EventArgs e)
        {
            gScanProperty.Scan_Img_Type = Midetia.Banking.WrapperPr2.PR2_ImageBPP.BITS_PER_PIXEL_8;
        }

        private void BttExit_Click(object sender, EventArgs e)
        {
           // Frees the OCR library before closing; the form has no control box, so the title bar
           // offers no close button and this button is the one shown for leaving.
           IMAGEPROCAPI.OL_Free();
            Close();
        }

        private void BttScanBWrr_CheckedChanged(object sender, EventArgs e)
        {
            gScanProperty.Scan_Img_Type = Midetia.Banking.WrapperPr2.PR2_ImageBPP.BITS_PER_PIXEL_1;
        }

        private void BttScan16Greyrr_CheckedChanged(object sender, EventArgs e)
        {
            gScanProperty.Scan_Img_Type = Midetia.Banking.WrapperPr2.PR2_ImageBPP.BITS_PER_PIXEL_4;
        }

        private void BttScan256Greyrr_CheckedChanged(object sender, EventArgs e)
        {
            gScanProperty.Scan_Img_Type = Midetia.Banking.WrapperPr2.PR2_ImageBPP.BITS_PER_PIXEL_8;
        }

        /// <summary>
        /// Resolution handlers; the 300 and 600 buttons are disabled in the constructor on a plain
        /// Pr2.
        /// </summary>
        private void Btt200Dpi_CheckedChanged(object sender, EventArgs e)
        {
            gScanProperty.DPI = Midetia.Banking.WrapperPr2.PR2_ScanDPI.SC_RESOLUTION_200;
        }

        private void Btt300Dpi_CheckedChanged(object sender, EventArgs e)
        {
            gScanProperty.DPI = Midetia.Banking.WrapperPr2.PR2_ScanDPI.SC_RESOLUTION_300;
        }

        private void bttViewImgF_Click(object sender, EventArgs e)
        {
            // Opens a separate non-modal window on the front image; the button is enabled only
            // after a successful scan that covered the front.
            Form newfrm = new PictureScanForm(TxtNameFile.Text + "F.bmp");
            newfrm.Show();
        }

        private void bttViewImgR_Click(object sender, EventArgs e)
        {
            Form newfrm = new PictureScanForm(TxtNameFile.Text + "R.bmp");
            newfrm.Show();
        }

        private void Pr2ScanSample_Load(object sender, EventArgs e)
        {

        }


        private void Btt203Dpi_CheckedChanged(object sender, EventArgs e)
        {
            gScanProperty.DPI = Midetia.Banking.WrapperPr2.PR2_ScanDPI.SC_RESOLUTION_203;
        }

        private void radioButton2_CheckedChanged(object sender, EventArgs e)
        {
            // Forward and Reverse set the feed direction for both sides together; Forward is also
            // the default set in the constructor.
            gScanProperty.Acquisition_Type = Midetia.Banking.WrapperPr2.PR2_AcquisitionType.SC_REAR_FORWARD_FRONT_FORWARD;
        }

        private void radioButton1_CheckedChanged(object sender, EventArgs e)
        {
            gScanProperty.Acquisition_Type = Midetia.Banking.WrapperPr2.PR2_AcquisitionType.SC_REAR_REVERSE_FRONT_REVERSE;
        }

        private void button1_Click(object sender, EventArgs e)
        {
            // Asks the printer to eject the document; the status box is left with its last text.
            Pr2obj.Eject();
        }

        private void radioButton3_CheckedChanged(object sender, EventArgs e)
        {
            gScanProperty.Scan_Img_Type = Midetia.Banking.WrapperPr2.PR2_ImageBPP.BITS_PER_PIXEL_24;
        }

        private void BttUptoA4_CheckedChanged(object sender, EventArgs e)
        {
            // Up to A4 is the format checked at start, matching the Format_Type 3 set in the
            // constructor.
            gScanProperty.Format_Type = 3;
            TxtStartX.Enabled = false;
            TxtStartY.Enabled = false;
            TxtEndX.Enabled = false;
            TxtEndY.Enabled = false;
        }

        /// <summary>
        /// Lets the user pick a .tif file and keeps only its name up to the first dot as the OCR
        /// type. Example: a selection ending in \OCRB_NEW.tif gives OCRB_NEW, and one ending in
        /// \X.v2.tif gives X.
        /// </summary>
        private void BttModelPath_Click(object sender, EventArgs e)
        {
            OpenFileDialog openFileDialog1 = new OpenFileDialog();
            // The dialog opens in the executable's folder, which need not be the Modelli folder
            // under the current directory that the OCR step uses.
            openFileDialog1.InitialDirectory = System.IO.Path.GetDirectoryName(Application.ExecutablePath);
            openFileDialog1.Filter = "tif files (*.tif)|*.tif";
            openFileDialog1.FilterIndex = 1;
            openFileDialog1.RestoreDirectory = true;

            if (openFileDialog1.ShowDialog() == DialogResult.OK)
            {
                string modelPath = openFileDialog1.FileName;
                // Splitting on both separators and taking the last part drops the directory
                // whichever slash the path uses.
                string[] pathParts=modelPath.Split('\\', '/');

                int n = pathParts.Length;
                string lastPart =pathParts[n-1];
                string[] nameParts = lastPart.Split('.');

                txtOcrType.Text = nameParts[0];
            }
        }
    }
}
