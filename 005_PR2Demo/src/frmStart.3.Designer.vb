Partial Class frmStart
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	Public WithEvents optMICRType As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
	Public WithEvents optPNS As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
	Public WithEvents optPassbookHorVert As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
	Public WithEvents optProcMode As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
	Public WithEvents optRCIS As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
	Public WithEvents optRColor As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
	Public WithEvents optRMovement As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
	Public WithEvents optScanAreaMode As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
	Public WithEvents optScanMode As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
	Public WithEvents picAcqImg As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
	Public WithEvents picIcon As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
	Public WithEvents picLayer As Microsoft.VisualBasic.Compatibility.VB6.PanelArray
	Public WithEvents picPassbook As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
	Public WithEvents picSettings As Microsoft.VisualBasic.Compatibility.VB6.PanelArray
#End Region 
End Class
