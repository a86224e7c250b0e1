using System;

namespace TwainLib {
    public static class Sca2File_Global {
        // false: l'applicazione dichiara il protocollo TWAIN 1.9; true: 2.0 con la riga MICR.
        public static bool g_bTWAIN20 = false;
    }
}
