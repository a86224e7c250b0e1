Option Strict Off
Option Explicit On
''' <summary>
''' Start form of the bench: one button per driver function; each opens that function's dialog.
''' </summary>
Friend Class frmStart
	Inherits System.Windows.Forms.Form

	' Button caption and the dialog it opens.
	Private ReadOnly dialogs As Object(,) = { _
		{"DrvOpenUSB", GetType(M_OpenUSB)}, {"DrvReset", GetType(M_Reset)}, {"DrvProgressBar", GetType(M_Progress)}, _
		{"PrtSet", GetType(M_PrtSet)}, {"PrtLPI", GetType(M_LPI)}, {"PrtPrintMacro", GetType(M_MACRO)}, _
		{"PrtMode", GetType(m_mode)}, {"PrtOutput", GetType(m_output)}, {"PrtSetPins", GetType(m_setpin)}, _
		{"PrtADF", GetType(m_prtadf)}, {"PrtSetupDoubleFeed", GetType(m_SetupDoubleFeed)}, {"PrtPositionH", GetType(m_posh)}, _
		{"PrtPositionV", GetType(m_posv)}, {"PrtPosMetricH", GetType(m_posmh)}, {"PrtPosMetricV", GetType(m_posmv)}, _
		{"PrtReadWidth", GetType(readwidth)}, {"PrtReadLeftDistance", GetType(readleftdistance)}, {"MagnRead", GetType(m_readm)}, _
		{"MicrRead", GetType(m_remicr)}, {"BarSetWr", GetType(m_setwr)}, {"MntReadID", GetType(m_ReadID)}, _
		{"MntReadCounter", GetType(m_ReadCounter)}, {"MntResetCounter", GetType(m_ResetCounter)}, {"ScanSet", GetType(m_ScanSet)}, _
		{"ScanSet_Plus", GetType(m_ScanSetPlus)}, {"ScanSet_PlusEx", GetType(m_ScanSet_PlusEx)}, {"ScanSetOverscan_Plus", GetType(m_overscan)}, _
		{"ScanSetJpegQuality_Plus", GetType(m_setJpegQuality)}, {"ScanReadFR", GetType(m_rdscaFR)}, {"ScanReadFullPaperFR", GetType(m_rdscaFullFR)}, _
		{"ScanReadFull_Plus", GetType(m_rdscaFullFRPlus)}, {"ScanRead_Plus", GetType(m_scanPlus)}, {"ScanReadMemFR", GetType(m_scamemFR)}, _
		{"ScanReadMemFullPaperFR", GetType(m_scamemFRFull)}, {"ScanRead_PlusEx", GetType(M_ScanRead_PlusEx)}, {"ScanReadFull_PlusEx", GetType(M_ScanReadFull_PlusEx)}, _
		{"Jpeg2Pdf", GetType(m_jpegtopdf)}, {"ICRXI_Init", GetType(m_init)}, {"ICRXI_GetCurrentResult", GetType(m_result)}}

	''' <summary>
	''' Builds the start form's buttons at run time from the dialogs table, so a new dialog needs
	''' only a new row. The tests find each button by the Name of the Type kept in its Tag.
	''' </summary>
	Private Sub frmStart_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim i As Integer
		Dim b As Button
		' GetUpperBound(0) gives the last row, not the row count. The table has 39 rows, so i runs
		' from 0 to 38; column 0 holds the caption and column 1 the dialog type.
		For i = 0 To dialogs.GetUpperBound(0)
			b = New Button
			b.Text = dialogs(i, 0)
			' The Tag holds the dialog's Type rather than a form, so every click can build a fresh
			' copy of that dialog.
			b.Tag = dialogs(i, 1)
			b.Size = New Size(170, 26)
			' Buttons made here have no Handles clause, so their clicks have to be wired with
			' AddHandler.
			AddHandler b.Click, AddressOf Dialog_Click
			Funzioni.Controls.Add(b)
		Next i
	End Sub

	''' <summary>Opens a new copy of the dialog named by the button's Tag.</summary>
	Private Sub Dialog_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		' Under Option Strict Off, the Tag, an Object, goes to CreateInstance and the result
		' becomes a Form at run time. Each click opens another window, and earlier windows stay
		' open.
		Dim f As Form = Activator.CreateInstance(CType(eventSender, Button).Tag)
		f.Show()
		' Show runs first, so the result dialog has already loaded before ShowResult writes into
		' its boxes.
		If TypeOf f Is m_result Then ShowResult(f)
	End Sub

	''' <summary>ICRXI_GetCurrentResult: the engine's current result, shown from its first field.</summary>
	Private Sub ShowResult(ByVal f As m_result)
		Dim r As t_icrresult
		reply = ICRXI_GetCurrentResult(info, r)
		' A failed call leaves no fields to show. The count is forced to 0, so no field is shown
		' and the next button stays off; after reply 106 the tests see 0 fields.
		If reply <> 0 Then info.field_count = 0
		' The reply name from Getrc1 can end in blanks, as the text "0  RC_OK " shows.
		f.risp.Text = reply & "  " & Getrc1(reply)
		f.num_cam.Text = info.field_count
		' reply, info, scamem and fin are shared variables kept outside this form. The result and
		' the dialog are stored in scamem and fin before Getshow(1) is called.
		scamem = r
		fin = f
		If info.field_count > 0 Then Getshow(1)
		' Next is enabled only when a second field exists: 3 fields turn it on, 1 or 0 leave it
		' off. Previous starts off because field 1 is the first.
		f.Command2.Enabled = info.field_count > 1
		f.Command3.Enabled = False
	End Sub
End Class
