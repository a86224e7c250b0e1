Partial Class frmStart
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    Public WithEvents _Parity_0 As System.Windows.Forms.RadioButton
    Public WithEvents _Parity_1 As System.Windows.Forms.RadioButton
    Public WithEvents _Parity_2 As System.Windows.Forms.RadioButton
    Public WithEvents frmParity As System.Windows.Forms.GroupBox
    Public WithEvents _BaudRate_7 As System.Windows.Forms.RadioButton
    Public WithEvents _BaudRate_6 As System.Windows.Forms.RadioButton
    Public WithEvents _BaudRate_5 As System.Windows.Forms.RadioButton
    Public WithEvents _BaudRate_0 As System.Windows.Forms.RadioButton
    Public WithEvents _BaudRate_1 As System.Windows.Forms.RadioButton
    Public WithEvents _BaudRate_2 As System.Windows.Forms.RadioButton
    Public WithEvents _BaudRate_3 As System.Windows.Forms.RadioButton
    Public WithEvents _BaudRate_4 As System.Windows.Forms.RadioButton
    Public WithEvents frmBaudRate As System.Windows.Forms.GroupBox
    Public WithEvents frmCOMSettings As System.Windows.Forms.GroupBox
    Public WithEvents cmdOK3 As System.Windows.Forms.Button
    Public WithEvents cmdCancel3 As System.Windows.Forms.Button
    Public WithEvents cmdApply As System.Windows.Forms.Button
    Public WithEvents _Port_3 As System.Windows.Forms.RadioButton
    Public WithEvents _Port_2 As System.Windows.Forms.RadioButton
    Public WithEvents _Port_1 As System.Windows.Forms.RadioButton
    Public WithEvents _Port_0 As System.Windows.Forms.RadioButton
    Public WithEvents _Port_8 As System.Windows.Forms.RadioButton
    Public WithEvents _Port_9 As System.Windows.Forms.RadioButton
    Public WithEvents _Port_10 As System.Windows.Forms.RadioButton
    Public WithEvents _Port_4 As System.Windows.Forms.RadioButton
    Public WithEvents _Port_5 As System.Windows.Forms.RadioButton
    Public WithEvents _Port_6 As System.Windows.Forms.RadioButton
    Public WithEvents _Port_7 As System.Windows.Forms.RadioButton
    Public WithEvents _Port_11 As System.Windows.Forms.RadioButton
    Public WithEvents _Port_12 As System.Windows.Forms.RadioButton
    Public WithEvents _Port_13 As System.Windows.Forms.RadioButton
    Public WithEvents frmPort As System.Windows.Forms.GroupBox
    Public WithEvents _lblHelp_1 As System.Windows.Forms.Label
    Public WithEvents picLayer3 As System.Windows.Forms.Panel
    Public WithEvents tmrHideDisabledWnd As System.Windows.Forms.Timer
    Public WithEvents tmrDevDetection As System.Windows.Forms.Timer
    Public WithEvents lblDevState As System.Windows.Forms.Label
    Public WithEvents BaudRate As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
    Public WithEvents DataBit As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
    Public WithEvents Parity As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
    Public WithEvents Port As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
    Public WithEvents StopBit As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
    Public WithEvents lblHelp As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents lblIcon As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents picIcon As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
    Public WithEvents picLogo As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
#End Region
End Class
