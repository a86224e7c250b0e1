Partial Class frmStart
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        frmStartLoaded = False
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(Disposing)
    End Sub
    Public WithEvents ChkSlowMotion As System.Windows.Forms.CheckBox
    Public WithEvents ChkTransparent As System.Windows.Forms.CheckBox
    Public WithEvents _optFMovement_1 As System.Windows.Forms.RadioButton
    Public WithEvents _optFMovement_0 As System.Windows.Forms.RadioButton
    Public WithEvents frmFMovement As System.Windows.Forms.GroupBox
    Public WithEvents frmFBrightness As System.Windows.Forms.GroupBox
    Public WithEvents frmFThreshold As System.Windows.Forms.GroupBox
    Public WithEvents _optFCIS_0 As System.Windows.Forms.RadioButton
    Public WithEvents _optFCIS_1 As System.Windows.Forms.RadioButton
    Public WithEvents _optFCIS_2 As System.Windows.Forms.RadioButton
    Public WithEvents _optFCIS_3 As System.Windows.Forms.RadioButton
    Public WithEvents frmFCIS As System.Windows.Forms.GroupBox
    Public WithEvents _optFColor_0 As System.Windows.Forms.RadioButton
    Public WithEvents _optFColor_1 As System.Windows.Forms.RadioButton
    Public WithEvents _optFColor_2 As System.Windows.Forms.RadioButton
    Public WithEvents _optFColor_3 As System.Windows.Forms.RadioButton
    Public WithEvents frmFColor As System.Windows.Forms.GroupBox
    Public WithEvents _optRMovement_0 As System.Windows.Forms.RadioButton
    Public WithEvents _optRMovement_1 As System.Windows.Forms.RadioButton
    Public WithEvents frmRMovement As System.Windows.Forms.GroupBox
    Public WithEvents _optRColor_3 As System.Windows.Forms.RadioButton
    Public WithEvents _optRColor_2 As System.Windows.Forms.RadioButton
    Public WithEvents _optRColor_1 As System.Windows.Forms.RadioButton
    Public WithEvents _optRColor_0 As System.Windows.Forms.RadioButton
    Public WithEvents frmRColor As System.Windows.Forms.GroupBox
    Public WithEvents _optRCIS_3 As System.Windows.Forms.RadioButton
    Public WithEvents _optRCIS_2 As System.Windows.Forms.RadioButton
    Public WithEvents _optRCIS_1 As System.Windows.Forms.RadioButton
    Public WithEvents _optRCIS_0 As System.Windows.Forms.RadioButton
    Public WithEvents frmRCIS As System.Windows.Forms.GroupBox
    Public WithEvents frmRThreshold As System.Windows.Forms.GroupBox
    Public WithEvents frmRBrightness As System.Windows.Forms.GroupBox
    Public WithEvents cmbResolution As System.Windows.Forms.ComboBox
    Public WithEvents frmResolution As System.Windows.Forms.GroupBox
    Public WithEvents _optScanMode_0 As System.Windows.Forms.RadioButton
    Public WithEvents _optScanMode_1 As System.Windows.Forms.RadioButton
    Public WithEvents _optScanMode_2 As System.Windows.Forms.RadioButton
    Public WithEvents frmScanMode As System.Windows.Forms.GroupBox
    Public WithEvents cmdApply As System.Windows.Forms.Button
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Public WithEvents _optScanAreaMode_3 As System.Windows.Forms.RadioButton
    Public WithEvents _optScanAreaMode_2 As System.Windows.Forms.RadioButton
    Public WithEvents _optScanAreaMode_1 As System.Windows.Forms.RadioButton
    Public WithEvents _optScanAreaMode_0 As System.Windows.Forms.RadioButton
    Public WithEvents lblH As System.Windows.Forms.Label
    Public WithEvents lblW As System.Windows.Forms.Label
    Public WithEvents lblT As System.Windows.Forms.Label
    Public WithEvents lblL As System.Windows.Forms.Label
    Public WithEvents frmScanArea As System.Windows.Forms.GroupBox
    Public WithEvents _optMICRPos_0 As System.Windows.Forms.RadioButton
    Public WithEvents _optMICRPos_1 As System.Windows.Forms.RadioButton
    Public WithEvents _optMICRPos_2 As System.Windows.Forms.RadioButton
    Public WithEvents frmMICRPos As System.Windows.Forms.GroupBox
    Public WithEvents _optMICRType_0 As System.Windows.Forms.RadioButton
    Public WithEvents _optMICRType_1 As System.Windows.Forms.RadioButton
    Public WithEvents frmMICRType As System.Windows.Forms.GroupBox
    Public WithEvents _picSettings_1 As System.Windows.Forms.Panel
    Public WithEvents Magnetic_Write As System.Windows.Forms.Button
    Public WithEvents Magn_Numbers As System.Windows.Forms.TextBox
    Public WithEvents frmMagWrite As System.Windows.Forms.GroupBox
    Public WithEvents Magnetic_Read As System.Windows.Forms.Button
    Public WithEvents frmMagRead As System.Windows.Forms.GroupBox
    Public WithEvents cmdRun As System.Windows.Forms.Button
    Public WithEvents Txt_Passbook_string As System.Windows.Forms.TextBox
    Public WithEvents frmPassbookStr As System.Windows.Forms.GroupBox
    Public WithEvents _optPassbookHorVert_2 As System.Windows.Forms.RadioButton
    Public WithEvents _picPassbook_0 As System.Windows.Forms.PictureBox
    Public WithEvents _picPassbook_1 As System.Windows.Forms.PictureBox
    Public WithEvents frmLineNumber As System.Windows.Forms.GroupBox
    Public WithEvents chkNoMagStripe As System.Windows.Forms.CheckBox
    Public WithEvents _optPassbookHorVert_1 As System.Windows.Forms.RadioButton
    Public WithEvents _optPassbookHorVert_0 As System.Windows.Forms.RadioButton
    Public WithEvents frmPassbookW As System.Windows.Forms.GroupBox
    Public WithEvents frmLineH As System.Windows.Forms.GroupBox
    Public WithEvents frmTop As System.Windows.Forms.GroupBox
    Public WithEvents frmPassbookSetup As System.Windows.Forms.GroupBox
    Public WithEvents frmPassbookRun As System.Windows.Forms.GroupBox
    Public WithEvents _picLayer_3 As System.Windows.Forms.Panel
    Public WithEvents picPR2Stretched As System.Windows.Forms.PictureBox
    Public WithEvents _picLayer_1 As System.Windows.Forms.Panel
End Class
