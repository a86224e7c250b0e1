/*
 * Drives a document scanner through Pr2_Class from a Windows Forms window. Each scan button clears
 * old JPEG files from the scan folder, opens the USB port, sets the gScanProperty fields and
 * bAutoEject for its kind of document, then calls Scansione and closes the port. Scansione feeds
 * documents in a loop, saves each one as JPEG through ScanPlus or ScanPlusWindow and ejects it,
 * then merges the folder's JPEGs into one timestamped PDF. The hidden chk_ADF check box acts as
 * the mode flag. Only BttScanADF_Click sets it true, and while it is set Scansione enables the
 * feeder and keeps scanning until GetDocStatus reports no document.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Windows.Forms;
using Midetia.Banking.WrapperPr2;
using System.Diagnostics;
using System.IO;
using System.Threading;
using PR2W32_NETWrapper;

namespace Test_ADF
{
    public partial class Demo_MPS : Form
    {
        /// <summary>
        /// The constructor creates one device wrapper that every handler shares; each scan reopens
        /// the port through OpenPrinter and closes it when the scan is done.
        /// </summary>
        private Pr2_Class Pr2obj;

        PictureBox _selectedPicture;
        private int PictureIndex;
        private int Panel_offset = 40;

        private string ScanFolder;

        private short speed;

        private short PortType;
        private short LimitedScan;
        private short AutoEject;
        /// <summary>
        /// Passed to ScanPlus and ScanPlusWindow: it is true for single-page and ADF scans and
        /// false for badges and laminated documents.
        /// </summary>
        private bool bAutoEject;

        /// <summary>
        /// Cleared at the start of Scansione and tested together with the remaining count when
        /// deciding whether to stop.
        /// </summary>
        private bool bStopTest;

        private string ComPort;

        /// <summary>
        /// The real output folder, built once in Demo_MPS_Load as the temp path plus OL_MB2_scan;
        /// editing TxtScanFolder later changes only the folder that bttApriCartella opens, not
        /// where scans are written.
        /// </summary>
        string txtScanFolderTmp;
   

        public Demo_MPS()
        {
            Pr2obj = new Pr2_Class();
            InitializeComponent();

        }

        /// <summary>
        /// Single-sheet scan: both sides at 8 bits per pixel and 200 DPI with automatic eject, run
        /// with chk_ADF unchecked as the other handlers leave it, so Scansione stops after one
        /// document.
        /// </summary>
        private void bttScan_Documenti_Click(object sender, EventArgs e)
        {
           
            int ret = 0; //printer return value
            // Removing earlier JPEGs keeps previous scans out of the folder later passed to
            // PR_Jpeg2Pdf; if the folder does not exist yet, GetFiles throws and the empty catch
            // lets the handler go on.
            try //cancello tutti i file della cartella di destinazione dichiarata
                {
                    string[] FList = Directory.GetFiles(txtScanFolderTmp, "*.jpg");
                    foreach (string fname in FList)
                    {
                        File.Delete(fname);
                    }
            }
            catch
            {//in caso di errore non faccio nulla perchè il programma potrebbe tentare di cancellare 
            //  un file aperto xk lo sta usando
            }
            ret = OpenPrinter();
            // Any non-zero result stops before any scan setting is touched.
            if (ret != 0)
            {
                toolStripStatusLabel1.Text = "Errore comunicazione con la Stampante";
                return;
            }
            // Scansione reads these values on every ScanPlus call, so they must be set before it
            // runs.
            gScanProperty.Scan_Mode = PR2_ScanMode.SCAN_FRONT_REAR;
            gScanProperty.Scan_Img_Type = PR2_ImageBPP.BITS_PER_PIXEL_8;
            gScanProperty.DPI = PR2_ScanDPI.SC_RESOLUTION_200;
            gScanProperty.Acquisition_Type = PR2_AcquisitionType.SC_REAR_FORWARD_FRONT_FORWARD; //acquisisco fronte/retro
            bAutoEject = true;
            Scansione();
            // Closes the port that OpenPrinter opened, once Scansione returns.
            Pr2obj.Close();
     
        }

        /// <summary>
        /// Returns false for each status that means a document is in the paper path (present, in
        /// the slot sensor, long, short, in the connector, thick) and true for every other value,
        /// including codes it does not list.
        /// </summary>
        private bool ADF_Empty(uint DocStatus)
        {
            if ((DocStatus == (uint)PR2_DocStatus.DOCUMENT_PRESENT) ||
                (DocStatus == (uint)PR2_DocStatus.DOCUMENT_IN_SLOT_SENSOR) ||
                (DocStatus == (uint)PR2_DocStatus.DOCUMENT_LONG) ||
                (DocStatus == (uint)PR2_DocStatus.DOCUMENT_SHORT) ||
                (DocStatus == (uint)PR2_DocStatus.DOCUMENT_IN_CONNECTOR) ||
                (DocStatus == (uint)PR2_DocStatus.DOCUMENT_THICK))
                return false;
            else
                return true;

        }
        /// <summary>
        /// Turns the feeder off only when ADF mode was active; it does not close the port, which
        /// the calling handler does.
        /// </summary>
        private void ExitStrategy(bool ADFenabled)
        {
            if (ADFenabled)
                Pr2obj.ADF_SetStatus((int)PR2_State.DISABLED); //disable ADF device
         }

        private void Demo_MPS_Load(object sender, EventArgs e)
        {
            // Metodo per recuperare la cartella temporanea (o permanente) dell'utente corrente
            IDictionary enviromentVariables = Environment.GetEnvironmentVariables(EnvironmentVariableTarget.User);
            string tempPath = string.Empty;
            // User-scope TEMP takes priority over TMP, and Path.GetTempPath is used when neither
            // is defined at user level.
            if (enviromentVariables.Contains("TEMP"))
                tempPath = enviromentVariables["TEMP"].ToString();
            else if (enviromentVariables.Contains("TMP"))
                tempPath = enviromentVariables["TMP"].ToString();
            else
                tempPath = Path.GetTempPath(); // Restituisce il percorso della cartella temporanea dell'utente corrente

            TxtScanFolder.Text = tempPath;
            txtScanFolderTmp = TxtScanFolder.Text + "\\OL_MB2_scan";

        }
        /// <summary>
        /// Runs one scan session. It sets the ignore-jam attribute, creates the output folder and,
        /// in ADF mode, enables the feeder if it is off. It then loops measure, scan, eject until a
        /// stop rule is met, and finally converts the folder's JPEGs to a PDF. Error returns show
        /// the device code in the status label.
        /// </summary>
        private void Scansione()
        {
            Int16 ret;
            bool tutti = false;
            float left_margin_mm;
            float doc_width_mm;
            UInt32 DocStatus = 0;

            bStopTest = false;
            toolStripStatusLabel1.Text = "";
            this.Refresh();
            // il metodo ReadDocWidth puo' richiedere molto tempo
            this.Cursor = Cursors.WaitCursor;

            // Starts at -1, which the test below replaces with Int16.MaxValue, so the session ends
            // on document status rather than on a count unless 32767 documents pass through.
            short scantimes = -1;

            // verifico se e' un numero finito di foglietti
            if (scantimes == -1)
            {
                tutti = true;
                scantimes = System.Int16.MaxValue;
            }
            //carico gli attributi i quali diranno alla stampante che deve 
            //ignorate gli inceppamenti

            ret = Pr2obj.SetSpecialDoc(PR2_DocType.IGNORE_JAM, 0, PR2_Action.SETATTRIBUTE);
            if (ret != (short)PR2_ReturnValues.PR2_SUCCESS)
            {
                toolStripStatusLabel1.Text = "SetSpecialDoc error " + ret.ToString();
                Pr2obj.Close();
                return;
            }


            DirectoryInfo DirInfo = new DirectoryInfo(txtScanFolderTmp);
            // Created here because Demo_MPS_Load only builds the path, and ScanPlus writes its
            // JPEGs into this folder.
            if (DirInfo.Exists == false) 
            {
                DirInfo.Create();
            } 

            uint ADF_status;
            if (chk_ADF.Checked == true)
            {
                ADF_status = 0;
                ret = Pr2obj.ADF_GetStatus(ref ADF_status);
                if (ret != (short)PR2_ReturnValues.PR2_SUCCESS)
                {
                    toolStripStatusLabel1.Text = "ADF_GetStatus error " + ret.ToString();
                    Pr2obj.Close();
                    return;
                }
                // The feeder is enabled only when ADF_Empty confirms the paper path is clear;
                // otherwise the user is told to remove the documents and click again.
                if (ADF_status == ((short)PR2_State.DISABLED))
                {
                    ret = Pr2obj.GetDocStatus(ref DocStatus);
                    if (ADF_Empty(DocStatus) == false)
                    {
                        MessageBox.Show("To enable the ADF remove the documents and retry the operation", "Warning", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                        return;
                    }
                    ret = Pr2obj.ADF_SetStatus((short)PR2_State.ENABLED);
                    if (ret != (short)PR2_ReturnValues.PR2_SUCCESS)
                    {
                        toolStripStatusLabel1.Text = "ADF_SetStatus error " + ret.ToString();
                        Pr2obj.Close();
                        return;
                    }
                }
            }

            uint ScanWidth = 0;
            uint ScanLeftDist = 0;
            float margine_dx_offset_mm = 0F;
            float margine_sx_offset_mm = 0F;

            float offset_y_mm = 0;
            float dimy = 0;
            float X_window_pdf;
            float yDimy_mm;
            float offset_x_mm;
            float width_mm;

            bool fine_scansione = false;

            while (!fine_scansione)
            {

                // Each pass gets a timestamp prefix to the second, used as the base destination
                // name for that document's images.
                DateTime myDate = DateTime.Now;
                string currDate = myDate.ToString("yyyy-MM-dd_HH-mm-ss_");
                string dest_file = txtScanFolderTmp + "\\" + currDate;
               
                //calcolo la larghezza del documento
                ret = Pr2obj.ReadDocWidth(ref ScanWidth);
                if (ret != (short)PR2_ReturnValues.PR2_SUCCESS)
                {
                    toolStripStatusLabel1.Text = "ReadDocWidth error " + ret.ToString();
                    ExitStrategy(chk_ADF.Checked);
                    return;
                }
                // The width comes in 1/240 inch units: for example 1984 gives 1984 × 25.4 / 240 ≈
                // 209.97 mm.
                doc_width_mm = (float)(ScanWidth * 25.4 / 240.0);

                //calcolo inoltre la distanza dal bordo sinistro
                ret = Pr2obj.ReadDocLeftDistance(ref ScanLeftDist);
                if (ret != (short)PR2_ReturnValues.PR2_SUCCESS)
                {
                    toolStripStatusLabel1.Text = "ReadDocLeftDistance error" + ret.ToString();
                    ExitStrategy(chk_ADF.Checked);
                    return;
                }
                // Same 1/240 inch to millimetre conversion, applied to the distance from the left
                // edge.
                left_margin_mm = (float)(ScanLeftDist * 25.4 / 240.0);

                PR2_OutputFormatType Format;

                Format = PR2_OutputFormatType.SCAN_OUTPUT_FORMAT_FILE_JPEG;
                
                // setto il fattore di qualita'
                Pr2obj.SetJpegQuality(75);

                // A document whose right edge goes past 210 mm (A4 width) is scanned with a
                // window. Example: width 200 and left margin 20 give diffA4 10, sensitive width
                // 190, X_window_pdf 19.0, offset_x_mm 1.0 and width_mm 20.0, with a height of 30.
                if ((doc_width_mm + left_margin_mm) > 210.0F)
                {
                    float diffA4 = doc_width_mm + left_margin_mm - 210.0F; //sforamento oltre formato a4 in mm
                    float doc_width_sens_a4_mm = doc_width_mm - diffA4; //larghezza documento sensibile nel formato a4

                    margine_dx_offset_mm = 0F;
                    margine_sx_offset_mm = 0F;
                    //**********  settaggio top/left margin in mm e window x e dimy in 1/10di mm  ************

                    X_window_pdf = doc_width_sens_a4_mm / 10.0F;
                    yDimy_mm = 30.0F;
                    offset_x_mm = diffA4 / 10.0F;
                    offset_y_mm = 0.0F;
                    width_mm = doc_width_mm / 10.0F;
                    dimy = 30.0F;


                    ret = Pr2obj.ScanPlusWindow(dest_file, gScanProperty.Scan_Mode, gScanProperty.Scan_Img_Type,
                          gScanProperty.DPI, gScanProperty.Acquisition_Type, bAutoEject,
                          margine_sx_offset_mm, offset_y_mm,
                          X_window_pdf, yDimy_mm,
                          offset_x_mm, offset_y_mm, //offset x e y window
                          width_mm, dimy,//width,height
                          Format);
                }
                else
                {
                    dimy = 30.0F;

                    // Within 210 mm the full width is passed, again divided by 10 (200 mm becomes
                    // 20.0), with zero margins and a fixed height of 30.
                    ret = Pr2obj.ScanPlus(dest_file, gScanProperty.Scan_Mode, gScanProperty.Scan_Img_Type,
                                gScanProperty.DPI, gScanProperty.Acquisition_Type, bAutoEject,
                                margine_sx_offset_mm, offset_y_mm, doc_width_mm / 10.0F, dimy, Format);
                }

                // Code 713 is handled exactly like success, so the document is ejected and the
                // loop carries on.
                switch (ret)
                {
                    case (short)PR2_ReturnValues.PR2_SUCCESS:
                    case 713: // altro fronte atteso
                        // The eject device follows the mode: ADF_MPS when the feeder is in use,
                        // OSP otherwise.
                        if (chk_ADF.Checked == true)
                        {
                            ret = Pr2obj.Eject(PR2_EjectDev.ADF_MPS);
                        }
                        else
                        {
                            ret = Pr2obj.Eject(PR2_EjectDev.OSP);
                        }
                        if (ret != (Int16)PR2_ReturnValues.PR2_SUCCESS)
                        {
                            toolStripStatusLabel1.Text = "Eject error" + ret.ToString();
                            ExitStrategy(chk_ADF.Checked);
                            return;
                        }
                        scantimes--;
                        if (chk_ADF.Checked == true)
                        {
                            ret = Pr2obj.GetDocStatus(ref DocStatus);
                            // Inside the switch, break leaves only the switch; setting
                            // fine_scansione is what ends the while loop, so a GetDocStatus
                            // failure still goes on to the PDF conversion.
                            if (ret != (short)PR2_ReturnValues.PR2_SUCCESS)
                            {
                                toolStripStatusLabel1.Text = "GetDocStatus error " + ret.ToString();
                                fine_scansione = true;
                                break;
                            }
                            if (chk_ADF.Checked == true && ADF_Empty(DocStatus) == true)
                            {
                                fine_scansione = true;
                                break;
                            }

                        }
                        else
                        {
                            // Without the feeder exactly one document is scanned per click.
                            fine_scansione = true;
                            break;
                        }
                        if (scantimes <= 0 && bStopTest == false)
                            fine_scansione = true;

                        break;
                    default:
                        // Any other scan code ejects the document, turns the feeder off in ADF
                        // mode and returns without building a PDF.
                        toolStripStatusLabel1.Text = "Scan error " + ret.ToString();
                        //Eject del documento
                        if (chk_ADF.Checked == true)
                        {
                            ret = Pr2obj.Eject(PR2_EjectDev.ADF_MPS);
                        }
                        else
                        {
                            ret = Pr2obj.Eject(PR2_EjectDev.OSP);
                        }
                        ExitStrategy(chk_ADF.Checked);
                        return;
                }
            }//while

            System.DateTime myDate3 = System.DateTime.Now;
            // The PDF name uses a two-digit year, unlike the four-digit year in the per-page JPEG
            // prefix.
            string currDate3 = myDate3.ToString("yy-MM-dd_HH-mm-ss");
            string nomefile = currDate3 + ".pdf";
            string scan2pdf = txtScanFolderTmp + "\\" + nomefile;
            Thread.Sleep(500);
            int ret_code;
            // Merges the JPEGs in txtScanFolderTmp into scan2pdf in the same folder; 0 means
            // success and any other value is shown as the conversion error.
            ret_code = Pr2obj.PR_Jpeg2Pdf(txtScanFolderTmp, scan2pdf, 2); //metto =2 per comprimere i file pdf e jpeg
            
            if (ret_code == 0) //tutto ok scansione conclusa
            {
                toolStripStatusLabel1.Text = "Scansione documento completata";
            }
            else
                toolStripStatusLabel1.Text = "Errore durante conversione: " + ret_code.ToString();

            this.Cursor = Cursors.Default;
            return;
        
        }

        /// <summary>
        /// Opens the USB port on every call. Either 0 or PR_ALR_OPEN counts as connected, restores
        /// the default cursor and returns 0. Any other code sets the status label and returns 1.
        /// </summary>
        private int OpenPrinter()
        {
            int ret;
            this.Cursor = Cursors.WaitCursor;
            //prima di fare una operazione verifica la connessione stampante
            //OpenPort va fatto ogni volta xk puo variare la connessione
            ret = Pr2obj.OpenPort("USB", true);
            switch (ret) //possibili valori: 0 = connessione ok, 601 = connessione gia aperta
            {
                case 0:
                case (int)PR2_ErrorCode.PR_ALR_OPEN:this.Cursor = Cursors.Default;
                    return 0;
                     
               default:
                    toolStripStatusLabel1.Text = "OpenPort Error";
                    return 1;
            }
        }

        /// <summary>
        /// Badge scan: 24 bits per pixel at 300 DPI without automatic eject, with chk_ADF forced
        /// off so Scansione handles a single card.
        /// </summary>
        private void bttScan_Badge_Click(object sender, EventArgs e)
        {
            int ret = 0; //printer return value
            try //cancello tutti i file della cartella di destinazione dichiarata
                {
                    string[] FList = Directory.GetFiles(txtScanFolderTmp, "*.jpg");
                    foreach (string fname in FList)
                    {
                        File.Delete(fname);
                    }
            }
            catch
            {//in caso di errore non faccio nulla perchè il programma potrebbe tentare di cancellare 
            //  un file aperto xk lo sta usando
            }
            ret = OpenPrinter();
            if (ret != 0)
            {
                toolStripStatusLabel1.Text = "Errore comunicazione con la Stampante";
                return;
            }
            chk_ADF.Checked = false;
            gScanProperty.Scan_Mode = PR2_ScanMode.SCAN_FRONT_REAR;
            gScanProperty.Scan_Img_Type = PR2_ImageBPP.BITS_PER_PIXEL_24;
            gScanProperty.DPI = PR2_ScanDPI.SC_RESOLUTION_300;
            gScanProperty.Acquisition_Type = PR2_AcquisitionType.SC_REAR_FORWARD_FRONT_FORWARD;
            bAutoEject = false;
            Scansione();
            Pr2obj.Close();
        }

        /// <summary>
        /// Laminated document scan: like the badge scan but at 200 DPI, and it sets the
        /// TRANSPARENT_BORDER attribute before Scansione adds IGNORE_JAM.
        /// </summary>
        private void bttScan_specialDoc_Click(object sender, EventArgs e)
        {
            int ret = 0; //printer return value
            try //cancello tutti i file della cartella di destinazione dichiarata
                {
                    string[] FList = Directory.GetFiles(txtScanFolderTmp, "*.jpg");
                    foreach (string fname in FList)
                    {
                        File.Delete(fname);
                    }
            }
            catch
            {//in caso di errore non faccio nulla perchè il programma potrebbe tentare di cancellare 
            //  un file aperto xk lo sta usando
            }
            ret = OpenPrinter();
            if (ret != 0)
            {
                toolStripStatusLabel1.Text = "Errore comunicazione con la Stampante";
                return;
            }
            chk_ADF.Checked = false;
            gScanProperty.Scan_Mode = PR2_ScanMode.SCAN_FRONT_REAR;
            gScanProperty.Scan_Img_Type = PR2_ImageBPP.BITS_PER_PIXEL_24;
            gScanProperty.DPI = PR2_ScanDPI.SC_RESOLUTION_200;
            gScanProperty.Acquisition_Type = PR2_AcquisitionType.SC_REAR_FORWARD_FRONT_FORWARD;
            bAutoEject = false;
            ret = Pr2obj.SetSpecialDoc(PR2_DocType.TRANSPARENT_BORDER, 0, PR2_Action.SETATTRIBUTE);
            Scansione();
            Pr2obj.Close();
        }

        /// <summary>
        /// Starts Explorer from WINDIR on TxtScanFolder's current text plus OL_MB2_scan, quoted so
        /// a path containing spaces stays one argument.
        /// </summary>
        private void bttApriCartella_Click(object sender, EventArgs e)
        {
            string winDir = Environment.GetEnvironmentVariable("WINDIR");
            System.Diagnostics.Process process = new System.Diagnostics.Process();
            process.StartInfo.FileName = winDir + "\\explorer.exe";
            process.StartInfo.Arguments = "\"" + TxtScanFolder.Text + "\\OL_MB2_scan\"";
            process.Start();
        }

        /// <summary>
        /// Multi-page feeder scan using the single-page settings. chk_ADF is set before any work
        /// and cleared both on the OpenPrinter failure path and after Scansione, so the other
        /// buttons start in non-ADF mode.
        /// </summary>
        private void BttScanADF_Click(object sender, EventArgs e)
        {
            int ret = 0; //printer return value
            chk_ADF.Checked = true;
            try //cancello tutti i file della cartella di destinazione dichiarata
            {
                string[] FList = Directory.GetFiles(txtScanFolderTmp, "*.jpg");
                foreach (string fname in FList)
                {
                    File.Delete(fname);
                }
            }
            catch
            {//in caso di errore non faccio nulla perchè il programma potrebbe tentare di cancellare 
                //  un file aperto xk lo sta usando
            }
            ret = OpenPrinter();
            if (ret != 0)
            {
                toolStripStatusLabel1.Text = "Errore comunicazione con la Stampante";
                chk_ADF.Checked = false;
                return;
            }
            gScanProperty.Scan_Mode = PR2_ScanMode.SCAN_FRONT_REAR;
            gScanProperty.Scan_Img_Type = PR2_ImageBPP.BITS_PER_PIXEL_8;
            gScanProperty.DPI = PR2_ScanDPI.SC_RESOLUTION_200;
            gScanProperty.Acquisition_Type = PR2_AcquisitionType.SC_REAR_FORWARD_FRONT_FORWARD; //acquisisco fronte/retro
            bAutoEject = true;
            Scansione();
            chk_ADF.Checked = false;
            Pr2obj.Close();
        }


    }
}
