' Declares the start form's designer controls and saves the barline checkbox setting to the
' program's INI file each time it changes.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic

Partial Friend Class frmStart
	Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
	''' <summary>
	''' The icon picture boxes and their captions are separate fields with suffixes 1 to 5, not a
	''' control array.
	''' </summary>
	Public WithEvents _picIcon_5 As System.Windows.Forms.PictureBox
	Public WithEvents _lblIcon_4 As System.Windows.Forms.Label
	Public WithEvents _picIcon_4 As System.Windows.Forms.PictureBox
	Public WithEvents _lblIcon_3 As System.Windows.Forms.Label
	Public WithEvents _picIcon_3 As System.Windows.Forms.PictureBox
	Public WithEvents _lblIcon_2 As System.Windows.Forms.Label
	Public WithEvents _picIcon_2 As System.Windows.Forms.PictureBox
	Public WithEvents _lblIcon_1 As System.Windows.Forms.Label
	Public WithEvents _picIcon_1 As System.Windows.Forms.PictureBox
	Public WithEvents _lblIcon_5 As System.Windows.Forms.Label
	Public WithEvents _optProcMode_3 As System.Windows.Forms.RadioButton
	Public WithEvents ChkOCRShowAll As System.Windows.Forms.CheckBox
	Public WithEvents ChkDeskew As System.Windows.Forms.CheckBox
#End Region 

    Private Sub chkBarline_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkBarline.CheckStateChanged
        ' The state is written to section DOC_PRINT, key BARLINE, as the CheckState number
        ' (Checked gives "1"). The file is named after the assembly and placed in MyPath.
        WritePrivateProfileString("DOC_PRINT", "BARLINE", CStr(chkBarline.CheckState), MyPath & My.Application.Info.AssemblyName & ".INI")
    End Sub
End Class
