using System;
using System.Collections.Generic;

namespace TabbedMDIChildForms {
    // Impostazioni della scansione condivise tra la finestra principale, FormScanSetting e Twain.
    public static class Globale {
        public static string DesiredFolderName = "";
        public static string DesiredFileName = "";
        public static int FileType = 2;                       // TwFF: 0 TIFF, 2 BMP, 4 JPEG
        public static bool TransCount = true;                 // true: piu' immagini per acquisizione
        public static bool SingleImage = false;
        public static bool MicrEnable = false;
        public static List<string> MicrData = new List<string>();   // una riga MICR per pagina
        public static int SelectPaperFormatLarghezza = 21;    // cm
        public static int SelectPaperFormatLunghezza = 30;    // cm
        public static bool ADF_process = false;
        public static int DebugFileEnable = 0;                // 1: Scan2FileDBG.txt
    }
}
