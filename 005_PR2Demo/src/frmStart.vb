' Holds the designer-declared part of a form: its tab pages, numeric up-down boxes, status labels,
' context menu, dialogs and picture boxes, together with form-level state for mode selection,
' zooming, cropping and acquired document images. The numbered mode constants index a MODE_INFO
' array and ActiveModeIdx records the current one. The zoom scale arrays, zoom box rectangles, pen
' and custom cursor value are shared by whatever members of the class handle drawing and mouse
' input. A user32 import loads a cursor from a file. Option Strict Off permits late binding and
' implicit narrowing conversions throughout this file.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.PowerPacks

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmStart
    Inherits System.Windows.Forms.Form
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	''' <summary>
	''' Public rather than Friend, so code outside the assembly's friends can also reach this
	''' tooltip and the two file dialogs below.
	''' </summary>
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public Acquisition_CDialogOpen As System.Windows.Forms.OpenFileDialog
	Public Acquisition_CDialogSave As System.Windows.Forms.SaveFileDialog
	''' <summary>
	''' WithEvents lets methods attach to these controls' events through Handles clauses; the index
	''' suffixes in the names are part of the identifiers, not array elements.
	''' </summary>
	Friend WithEvents _picAcqImg_0 As System.Windows.Forms.PictureBox
	Friend WithEvents _picAcqImg_1 As System.Windows.Forms.PictureBox
	''' <summary>
	''' The context menu holds the three items below, which share the single mnuZoom strip.
	''' </summary>
	Friend WithEvents mnuZoom As System.Windows.Forms.ContextMenuStrip
	Friend WithEvents mnuSelect As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mnuZoomIn As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mnuZoomOut As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents udT As System.Windows.Forms.NumericUpDown
	Friend WithEvents udL As System.Windows.Forms.NumericUpDown
	Friend WithEvents udH As System.Windows.Forms.NumericUpDown
	Friend WithEvents udW As System.Windows.Forms.NumericUpDown
	Friend WithEvents udFThreshold As System.Windows.Forms.NumericUpDown
	Friend WithEvents udFBrightness As System.Windows.Forms.NumericUpDown
	Friend WithEvents udRThreshold As System.Windows.Forms.NumericUpDown
	Friend WithEvents udRBrightness As System.Windows.Forms.NumericUpDown
	Friend WithEvents udfrmPrintingLine As System.Windows.Forms.NumericUpDown
	Friend WithEvents udPassbookW As System.Windows.Forms.NumericUpDown
	Friend WithEvents udLineH As System.Windows.Forms.NumericUpDown
	Friend WithEvents udTop As System.Windows.Forms.NumericUpDown
	Friend WithEvents udLineNumber As System.Windows.Forms.NumericUpDown
	Friend WithEvents udBCHeight As System.Windows.Forms.NumericUpDown
	Friend WithEvents udBCWidth As System.Windows.Forms.NumericUpDown
	Friend WithEvents tsIcons As System.Windows.Forms.TabControl
	Friend WithEvents tbIcons As System.Windows.Forms.TabPage
	Friend WithEvents sbINFO As System.Windows.Forms.ToolStripStatusLabel
	Friend WithEvents sbREPLY As System.Windows.Forms.ToolStripStatusLabel
	Friend WithEvents sbLAST As System.Windows.Forms.ToolStripStatusLabel
	Friend WithEvents tsAdvSettings As System.Windows.Forms.TabControl
	Friend WithEvents tbFAdvSettings As System.Windows.Forms.TabPage
	Friend WithEvents tbRAdvSettings As System.Windows.Forms.TabPage
	Friend WithEvents sbStart As System.Windows.Forms.StatusStrip
	Friend WithEvents tsImgAcq As System.Windows.Forms.TabControl
	Friend WithEvents tbFront As System.Windows.Forms.TabPage
	Friend WithEvents tbRear As System.Windows.Forms.TabPage
	Friend WithEvents tsInfo As System.Windows.Forms.TabControl
	Friend WithEvents tbInfo As System.Windows.Forms.TabPage
	Friend WithEvents tsDocPrint As System.Windows.Forms.TabControl
	Friend WithEvents tbECMA As System.Windows.Forms.TabPage
	Friend WithEvents tbCARD As System.Windows.Forms.TabPage
	Friend WithEvents tbCREDIT As System.Windows.Forms.TabPage
	Friend WithEvents tbSTATEMENT As System.Windows.Forms.TabPage
	Friend WithEvents tbBARCODE As System.Windows.Forms.TabPage
	Friend WithEvents tbCHRONOPOST As System.Windows.Forms.TabPage
	Friend WithEvents pnlThumbs As System.Windows.Forms.Panel
	Friend WithEvents pnlThumbsCont As System.Windows.Forms.Panel
	Friend WithEvents ChkADF As System.Windows.Forms.CheckBox
	Friend WithEvents frmADF As System.Windows.Forms.GroupBox
	Friend WithEvents optSorter2 As System.Windows.Forms.RadioButton
	Friend WithEvents optSorter1 As System.Windows.Forms.RadioButton
	Friend WithEvents cmbForms As System.Windows.Forms.ComboBox
	Friend WithEvents lstvForms_ As System.Windows.Forms.ListView
	Friend WithEvents clhForms As System.Windows.Forms.ColumnHeader
	Friend WithEvents Description As System.Windows.Forms.ColumnHeader
	Friend WithEvents ChkDoubleFeed As System.Windows.Forms.CheckBox
	'-----------------------------------------------------------------------------------
	'   INTERFACEs
	'-----------------------------------------------------------------------------------
	Private ModeInfo() As MODE_INFO
	''' <summary>
	''' Holds one of the index constants below; Short matches their type, so no conversion is needed
	''' when comparing.
	''' </summary>
	Private ActiveModeIdx As Short
	Const START_MODE_IDX As Short = 0
	Const DOC_PRINT_IDX As Short = 1
	Const IMG_ACQ_IDX As Short = 2
	Const OPT_REC_IDX As Short = 3
	Const MAG_REC_IDX As Short = 4
	Const MICR_REC_IDX As Short = 5
	''' <summary>
	''' LAST_MODE_IDX equals MICR_REC_IDX, so indices run 0 to 5; used as an array upper bound in
	''' VB, that gives six slots.
	''' </summary>
	Const LAST_MODE_IDX As Short = 5
	''' <summary>
	''' In VB.NET a single Dim with one As clause types both tsIconsW and tsInfoW as Integer.
	''' </summary>
	Dim tsIconsW, tsInfoW As Integer
	Dim ScanDefRes As String
	'-----------------------------------------------------------------------------------
	'   GWSer PUBLIC SUBs AND FUNCTIONS
	'-----------------------------------------------------------------------------------
	Const LayerBoderW As Short = 8
	'-----------------------------------------------------------------------------------
	'   Zoom PUBLIC SUBs AND FUNCTIONS
	'-----------------------------------------------------------------------------------
	Dim fScale() As Single
	Dim fScaleMin() As Single
	Dim Xs As Single
	Dim Ys As Single
	''' <summary>
	''' Border width in pixels around the zoom box; at 2, a point within 2 pixels of an edge would
	''' fall inside the resize band.
	''' </summary>
	Const ZoomBoxResizeBorder As Integer = 2
	Dim ZoomMode As ZOOM_MODE
	Dim CustomCursor As CUSTOM_CURSOR
	' -----------------------------------------------------------------------------------
	'    Cropping PUBLIC SUBs AND FUNCTIONS
	' -----------------------------------------------------------------------------------
	Private MouseCropEnabled() As Boolean
	Private SelectOn As Boolean
	'-----------------------------------------------------------------------------------
	'    GLOBAL VARIABLES
	'-----------------------------------------------------------------------------------
	Dim AcqDocsCount As Integer
	Dim AcqDocsThumbs() As PictureBox

	''' <summary>
	''' Two-dimensional array, so each bitmap is addressed by two indices, for example AcqImgLoad(i,
	''' j); Bitmap objects hold GDI resources until disposed.
	''' </summary>
	Dim AcqImgLoad(,) As Bitmap
	Dim AcqDocsStr() As String
	'-----------------------------------------------------------------------------------
	'    GLOBAL VARIABLES
	'-----------------------------------------------------------------------------------
	Private cmdPrintFailed As Boolean
	'-----------------------------------------------------------------------------------
	'    GLOBAL VARIABLES
	'-----------------------------------------------------------------------------------
	Dim ZBRect() As ZB_RECT
	''' <summary>
	''' Pen is IDisposable, so each replacement of this field leaves the old pen's GDI handle to be
	''' released by Dispose or finalization.
	''' </summary>
	Dim ZBPen As Pen
	''' <summary>
	''' Defaults to False as a Boolean field, so it reads False until code sets it.
	''' </summary>
	Dim frmStartLoaded As Boolean
	Dim PrType As PR_TYPE

	''' <summary>
	''' Ansi marshals the String argument as an ANSI path for LoadCursorFromFileA; the IntPtr result
	''' is a cursor handle and is IntPtr.Zero when the file cannot be loaded, so callers must check
	''' it before building a cursor from it.
	''' </summary>
	Private Declare Ansi Function LoadCursorFromFile Lib "user32.dll" Alias "LoadCursorFromFileA" (ByVal filename As String) As IntPtr
End Class
