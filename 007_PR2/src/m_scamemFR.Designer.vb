Imports VB = Microsoft.VisualBasic
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class m_scamemFR
#Region "Codice generato da Progettazione Windows Form "
	Inherits System.Windows.Forms.Form

	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		InitializeComponent()
	End Sub

	'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub

	'Richiesto da Progettazione Windows Form
	Private components As System.ComponentModel.IContainer

	Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents memh2R As System.Windows.Forms.TextBox
    Public WithEvents limg2R As System.Windows.Forms.TextBox
    Public WithEvents memh3R As System.Windows.Forms.TextBox
    Public WithEvents memh4R As System.Windows.Forms.TextBox
    Public WithEvents limg3R As System.Windows.Forms.TextBox
    Public WithEvents limg4R As System.Windows.Forms.TextBox
    Public WithEvents memh5R As System.Windows.Forms.TextBox
    Public WithEvents memh6R As System.Windows.Forms.TextBox
    Public WithEvents limg5R As System.Windows.Forms.TextBox
    Public WithEvents limg6R As System.Windows.Forms.TextBox
    Public WithEvents memh7R As System.Windows.Forms.TextBox
    Public WithEvents limg7R As System.Windows.Forms.TextBox
    Public WithEvents memh8R As System.Windows.Forms.TextBox
    Public WithEvents limg8R As System.Windows.Forms.TextBox
    Public WithEvents memh9R As System.Windows.Forms.TextBox
    Public WithEvents limg9R As System.Windows.Forms.TextBox
    Public WithEvents memh1R As System.Windows.Forms.TextBox
    Public WithEvents limg1R As System.Windows.Forms.TextBox
    Public WithEvents scR As System.Windows.Forms.TextBox
    Public WithEvents soR As System.Windows.Forms.TextBox
    Public WithEvents luR As System.Windows.Forms.TextBox
    Public WithEvents CheckR As System.Windows.Forms.CheckBox
    Public WithEvents Label28 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents tot As System.Windows.Forms.TextBox
    Public WithEvents limg9F As System.Windows.Forms.TextBox
    Public WithEvents memh9F As System.Windows.Forms.TextBox
    Public WithEvents limg8F As System.Windows.Forms.TextBox
    Public WithEvents memh8F As System.Windows.Forms.TextBox
    Public WithEvents limg7F As System.Windows.Forms.TextBox
    Public WithEvents memh7F As System.Windows.Forms.TextBox
    Public WithEvents limg6F As System.Windows.Forms.TextBox
    Public WithEvents limg5F As System.Windows.Forms.TextBox
    Public WithEvents memh6F As System.Windows.Forms.TextBox
    Public WithEvents memh5F As System.Windows.Forms.TextBox
    Public WithEvents limg4F As System.Windows.Forms.TextBox
    Public WithEvents limg3F As System.Windows.Forms.TextBox
    Public WithEvents memh4F As System.Windows.Forms.TextBox
    Public WithEvents memh3F As System.Windows.Forms.TextBox
    Public WithEvents limg2F As System.Windows.Forms.TextBox
    Public WithEvents memh2F As System.Windows.Forms.TextBox
    Public WithEvents limg1F As System.Windows.Forms.TextBox
    Public WithEvents view As System.Windows.Forms.Button
    Public WithEvents fl As System.Windows.Forms.TextBox
    Public WithEvents nw As System.Windows.Forms.TextBox
    Public WithEvents memh1F As System.Windows.Forms.TextBox
    Public WithEvents ey As System.Windows.Forms.TextBox
    Public WithEvents ex As System.Windows.Forms.TextBox
    Public WithEvents sy As System.Windows.Forms.TextBox
    Public WithEvents sx As System.Windows.Forms.TextBox
    Public WithEvents soF As System.Windows.Forms.TextBox
    Public WithEvents luF As System.Windows.Forms.TextBox
    Public WithEvents scF As System.Windows.Forms.TextBox
    Public WithEvents rc1 As System.Windows.Forms.TextBox
    Public WithEvents canale As System.Windows.Forms.TextBox
    Public WithEvents OK As System.Windows.Forms.Button
    Public WithEvents Cancel As System.Windows.Forms.Button
    Public WithEvents CheckF As System.Windows.Forms.CheckBox
    Public WithEvents Label27 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label26 As System.Windows.Forms.Label
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents Label13 As System.Windows.Forms.Label
    Public WithEvents Label12 As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Frame3 As System.Windows.Forms.GroupBox
    Public WithEvents Label30 As System.Windows.Forms.Label
    Public WithEvents Label29 As System.Windows.Forms.Label
    Public WithEvents Label14 As System.Windows.Forms.Label
    Public WithEvents Label25 As System.Windows.Forms.Label
    Public WithEvents Label24 As System.Windows.Forms.Label
    Public WithEvents Label23 As System.Windows.Forms.Label
    Public WithEvents Label22 As System.Windows.Forms.Label
    Public WithEvents Label21 As System.Windows.Forms.Label
    Public WithEvents Label20 As System.Windows.Forms.Label
    Public WithEvents Label19 As System.Windows.Forms.Label
    Public WithEvents Label18 As System.Windows.Forms.Label
    Public WithEvents Label17 As System.Windows.Forms.Label
    Public WithEvents Label16 As System.Windows.Forms.Label
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label15 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
#End Region 
End Class
