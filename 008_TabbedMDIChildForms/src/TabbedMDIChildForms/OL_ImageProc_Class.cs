/*
 * Declares entry points into the native OLImageProc.dll and the Windows GetPrivateProfileString
 * call, plus public static fields that every caller shares. Each string argument is marshalled as
 * a null-terminated ANSI string. Values the library hands back come either through ref int
 * parameters, which it writes into the caller's variables, or through StringBuilder buffers the
 * caller sizes first. Most calls return an int status that can be compared with
 * OLERRORS.OL_NO_ERROR (zero); OL_Process_Image returns a short instead.
 */
using System;
using System.Text;

namespace TabbedMDIChildForms
{
   public class OL_ImageProc_Class
   {
      /// <summary>
      /// Static, so one value is seen by every form in the process; it starts at 0.
      /// </summary>
      public static int Rotation = 0;
      /// <summary>
      /// Declared as uint, so it cannot hold a negative value, and it needs an explicit cast before
      /// being passed to the int parameters of OL_Rescale.
      /// </summary>
      public static uint Rescale = 0;
      /// <summary>
      /// Has no initializer, so like any static int it starts at 0 until set.
      /// </summary>
      public static int JPGcompression;

      /// <summary>
      /// The key is marshalled as an ANSI string; the int result is a status code.
      /// </summary>
      [System.Runtime.InteropServices.DllImport("OLImageProc.dll", EntryPoint = "OL_Init", CharSet = System.Runtime.InteropServices.CharSet.Ansi)]
      public static extern int OL_Init([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPStr)] string key);

      /// <summary>
      /// Both arguments go through the current ANSI code page, so path characters outside it cannot
      /// reach the library unchanged.
      /// </summary>
      [System.Runtime.InteropServices.DllImport("OLImageProc.dll", EntryPoint = "OL_InitEx", CharSet = System.Runtime.InteropServices.CharSet.Ansi)]
      public static extern int OL_InitEx([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPStr)] string key, [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPStr)] string libpath);

      [System.Runtime.InteropServices.DllImport("OLImageProc.dll", EntryPoint = "OL_Free", CharSet = System.Runtime.InteropServices.CharSet.Ansi)]
      public static extern int OL_Free();

      [System.Runtime.InteropServices.DllImport("OLImageProc.dll", EntryPoint = "OL_Put_File", CharSet = System.Runtime.InteropServices.CharSet.Ansi)]
      public static extern int OL_Put_File([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPStr)] string bmpfile);

      /// <summary>
      /// The caller owns the memory behind pBmp and must keep it valid for the whole call, for
      /// example by pinning it or by allocating it with Marshal.AllocHGlobal.
      /// </summary>
      [System.Runtime.InteropServices.DllImport("OLImageProc.dll", EntryPoint = "OL_Put_BMP", CharSet = System.Runtime.InteropServices.CharSet.Ansi)]
      public static extern int OL_Put_BMP(IntPtr pBmp, int lenghtBmp);

      /// <summary>
      /// Unlike OL_Put_BMP, no length is passed, so the library receives only the pointer.
      /// </summary>
      [System.Runtime.InteropServices.DllImport("OLImageProc.dll", EntryPoint = "OL_Put_DIB", CharSet = System.Runtime.InteropServices.CharSet.Ansi)]
      public static extern int OL_Put_DIB(IntPtr pBmp);

      /// <summary>
      /// pFile and FileSize are passed by reference, so the native side can write both values back
      /// into the caller's variables.
      /// </summary>
      [System.Runtime.InteropServices.DllImport("OLImageProc.dll", EntryPoint = "OL_SaveMemory", CharSet = System.Runtime.InteropServices.CharSet.Ansi)]
      public static extern int OL_SaveMemory(int CompType, int Append, ref int pFile, ref int FileSize);

      [System.Runtime.InteropServices.DllImport("OLImageProc.dll", EntryPoint = "OL_FreeMemory", CharSet = System.Runtime.InteropServices.CharSet.Ansi)]
      public static extern int OL_FreeMemory(ref int pFile);

      [System.Runtime.InteropServices.DllImport("OLImageProc.dll", EntryPoint = "OL_Set_Models_Path", CharSet = System.Runtime.InteropServices.CharSet.Ansi)]
      public static extern int OL_Set_Models_Path([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPStr)] string modelpath);

      [System.Runtime.InteropServices.DllImport("OLImageProc.dll", EntryPoint = "OL_Set_OCR_Type", CharSet = System.Runtime.InteropServices.CharSet.Ansi)]
      public static extern int OL_Set_OCR_Type([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPStr)] string ocrtype);

      [System.Runtime.InteropServices.DllImport("OLImageProc.dll", EntryPoint = "OL_Set_Active_OCR_Type", CharSet = System.Runtime.InteropServices.CharSet.Ansi)]
      public static extern int OL_Set_Active_OCR_Type([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPStr)] string ocrtype);

      /// <summary>
      /// The marshaller copies text back into OCRstring only up to its capacity, so the capacity
      /// must be set before the call; Rotation is written back through the reference.
      /// </summary>
      [System.Runtime.InteropServices.DllImport("OLImageProc.dll", EntryPoint = "OL_Get_OCR_String", CharSet = System.Runtime.InteropServices.CharSet.Ansi)]
      public static extern int OL_Get_OCR_String([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPStr)] StringBuilder OCRstring, ref int Rotation);

      /// <summary>
      /// Returns a short, not the int used by the other status calls.
      /// </summary>
      [System.Runtime.InteropServices.DllImport("OLImageProc.dll", EntryPoint = "OL_Process_Image", CharSet = System.Runtime.InteropServices.CharSet.Ansi)]
      public static extern short OL_Process_Image([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPStr)] string TypeProc);

      /// <summary>
      /// Both StringBuilders need capacity set beforehand; CodeLineCount is written back through the
      /// reference.
      /// </summary>
      [System.Runtime.InteropServices.DllImport("OLImageProc.dll", EntryPoint = "OL_Get_ExOCR", CharSet = System.Runtime.InteropServices.CharSet.Ansi)]
      public static extern int OL_Get_ExOCR([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPStr)] StringBuilder OCRstring,
                 [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPStr)] StringBuilder ExOCRstring, ref int CodeLineCount);

      [System.Runtime.InteropServices.DllImport("OLImageProc.dll", EntryPoint = "OL_Set_Conv_Type", CharSet = System.Runtime.InteropServices.CharSet.Ansi)]
      public static extern int OL_Set_Conv_Type(int ImageFormat, int JPEGQual);

      [System.Runtime.InteropServices.DllImport("OLImageProc.dll", EntryPoint = "OL_Rescale", CharSet = System.Runtime.InteropServices.CharSet.Ansi)]
      public static extern int OL_Rescale(int ScaleX, int scaleY, int ScaleToGray);

      [System.Runtime.InteropServices.DllImport("OLImageProc.dll", EntryPoint = "OL_SetDPI", CharSet = System.Runtime.InteropServices.CharSet.Ansi)]
      public static extern int OL_SetDPI(int DPIX, int DPIY);

      [System.Runtime.InteropServices.DllImport("OLImageProc.dll", EntryPoint = "OL_Rotation", CharSet = System.Runtime.InteropServices.CharSet.Ansi)]
      public static extern int OL_Rotation(int RotDegree);

      [System.Runtime.InteropServices.DllImport("OLImageProc.dll", EntryPoint = "OL_Save_File", CharSet = System.Runtime.InteropServices.CharSet.Ansi)]
      public static extern int OL_Save_File([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPStr)] string filename);

      /// <summary>
      /// Win32 reads key from section of the INI file at filepath into retVal, uses def when the
      /// key is absent, and returns the number of characters copied; size should not exceed
      /// retVal's capacity.
      /// </summary>
      [System.Runtime.InteropServices.DllImport("Kernel32", EntryPoint = "GetPrivateProfileString", CharSet = System.Runtime.InteropServices.CharSet.Ansi)]
      public static extern int GetPrivateProfileString(string section, string key, string def, StringBuilder retVal, int size, string filepath);
   }

   /// <summary>
   /// Result codes of the image library.
   /// </summary>
   public class OLERRORS
   {
      /// <summary>
      /// Zero means success; compare an int result with this value, or widen a short result to int
      /// first.
      /// </summary>
      public const int OL_NO_ERROR = 0;
   }
}
