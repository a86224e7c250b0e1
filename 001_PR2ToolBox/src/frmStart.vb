' Declares the start form's controls and the state fields its event code uses. The form holds
' numbered icon pictures with matching labels, logo pictures, layer panels, an ECP check box and
' stop-bit and data-bit option groups. The constructor builds every control through
' InitializeComponent. On disposal, Dispose runs the form's termination routine once and then
' releases the designer components. The private fields carry values between event handlers for the
' lifetime of one form instance.
Option Strict Off
Option Explicit On
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Friend Class frmStart
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	''' <summary>
	''' The controls exist only after InitializeComponent returns, so no code may touch them before
	''' then.
	''' </summary>
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		' A Static local in an instance method is kept per form instance, so repeated
		' Dispose(True) calls run the termination routine at most once.
		Static fTerminateCalled As Boolean
		' The termination routine and the components run only on explicit disposal, not on the
		' finalizer path where Disposing is False.
		If Disposing Then
			If Not fTerminateCalled Then
				Form_Terminate_Renamed()
				fTerminateCalled = True
			End If
			' components stays Nothing when the designer created no components, so the test avoids
			' a null reference.
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		' The base form is disposed for both values of Disposing.
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents cmdCancel4 As System.Windows.Forms.Button
	''' <summary>
	''' Icon suffixes run from 1 to 13 for both pictures and labels, so every _picIcon_n has a
	''' _lblIcon_n with the same n.
	''' </summary>
	Public WithEvents _picIcon_9 As System.Windows.Forms.PictureBox
	Public WithEvents _picIcon_12 As System.Windows.Forms.PictureBox
	Public WithEvents _picIcon_13 As System.Windows.Forms.PictureBox
	Public WithEvents _picIcon_11 As System.Windows.Forms.PictureBox
	Public WithEvents _picLogo_3 As System.Windows.Forms.PictureBox
	Public WithEvents _picIcon_10 As System.Windows.Forms.PictureBox
	Public WithEvents _lblIcon_9 As System.Windows.Forms.Label
	Public WithEvents _lblIcon_12 As System.Windows.Forms.Label
	Public WithEvents _lblIcon_13 As System.Windows.Forms.Label
	Public WithEvents _lblIcon_11 As System.Windows.Forms.Label
	Public WithEvents _lblHelp_2 As System.Windows.Forms.Label
	Public WithEvents _lblIcon_10 As System.Windows.Forms.Label
	Public WithEvents picLayer4 As System.Windows.Forms.Panel
	Public WithEvents _picIcon_8 As System.Windows.Forms.PictureBox
	Public WithEvents _picIcon_7 As System.Windows.Forms.PictureBox
	Public WithEvents _picLogo_0 As System.Windows.Forms.PictureBox
	Public WithEvents _picIcon_6 As System.Windows.Forms.PictureBox
	Public WithEvents _picIcon_5 As System.Windows.Forms.PictureBox
	Public WithEvents _picIcon_2 As System.Windows.Forms.PictureBox
	Public WithEvents _picIcon_4 As System.Windows.Forms.PictureBox
	Public WithEvents _picIcon_3 As System.Windows.Forms.PictureBox
	Public WithEvents _picIcon_1 As System.Windows.Forms.PictureBox
	Public WithEvents _lblIcon_8 As System.Windows.Forms.Label
	Public WithEvents _lblIcon_7 As System.Windows.Forms.Label
	Public WithEvents _lblIcon_6 As System.Windows.Forms.Label
	Public WithEvents _lblHelp_0 As System.Windows.Forms.Label
	Public WithEvents _lblIcon_5 As System.Windows.Forms.Label
	Public WithEvents _lblIcon_2 As System.Windows.Forms.Label
	Public WithEvents _lblIcon_4 As System.Windows.Forms.Label
	Public WithEvents _lblIcon_3 As System.Windows.Forms.Label
	Public WithEvents _lblIcon_1 As System.Windows.Forms.Label
	Public WithEvents picLayer1 As System.Windows.Forms.Panel
	Public WithEvents _picLogo_1 As System.Windows.Forms.PictureBox
	Public WithEvents picLayer2 As System.Windows.Forms.Panel
	Public WithEvents _picLogo_2 As System.Windows.Forms.PictureBox
	Public WithEvents chkECP As System.Windows.Forms.CheckBox
	Public WithEvents frmLPTSettings As System.Windows.Forms.GroupBox
	Public WithEvents _StopBit_0 As System.Windows.Forms.RadioButton
	Public WithEvents _StopBit_1 As System.Windows.Forms.RadioButton
	Public WithEvents frmStopBit As System.Windows.Forms.GroupBox
	Public WithEvents _DataBit_0 As System.Windows.Forms.RadioButton
	Public WithEvents _DataBit_1 As System.Windows.Forms.RadioButton
	Public WithEvents frmDataBit As System.Windows.Forms.GroupBox
#End Region

	''' <summary>
	''' Declared without bounds, the array is Nothing until it is sized.
	''' </summary>
	Private PicIconInfo() As PIC_ICON_INFO
	'UPGRADE_WARNING: Array bounds are different in Visual Basic .NET. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="0F7628BF-DDFB-4F78-9811-FD441F917E5A"'
	Dim Profiles() As String
	Dim tmrDevDetectionPrevEn As Boolean
	''' <summary>
	''' A CheckState can also be Indeterminate, not only Checked or Unchecked, and it starts as
	''' Unchecked.
	''' </summary>
	Dim chkECPPrevVal As System.Windows.Forms.CheckState
	''' <summary>
	''' Starts as False for each new form.
	''' </summary>
	Dim UnloadReq As Boolean
	Dim InstallToolkitINIPath As String
End Class
