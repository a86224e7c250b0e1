' Lays out the per-mode layer panels and settings panels of frmStart when they are resized, and
' restores each mode's saved option choices from the application INI file. picLayer_Resize does
' nothing unless the resized layer belongs to the active ModeInfo entry and that layer is visible.
' A one-shot LayerResReq flag gates the geometry pass, while button visibility and INI loading run
' on every qualifying resize. cmbFormsVisible fills the forms combo from the .txt files in the
' Modelli folder, filtered through Modelli.INI. picSettings_Resize moves settings controls
' sideways by a stored "PrevLeft" window property and then clears it, so each stored shift is
' applied once.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Math
Imports System.IO
Imports PR2Demo.CMC7Finder
Imports PR2Demo.ProcFlow
Imports System.Runtime.InteropServices

Partial Friend Class frmStart
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
#End Region

    Private Sub picLayer_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles picLayer.Resize
        ' Resize events can fire while the form is still being built, so nothing happens until
        ' frmStartLoaded is set.
        If Not frmStartLoaded Then Exit Sub
        Dim fscaleW, fscaleH As Single
        ' picLayer is a control array, and GetIndex maps the sender back to its slot.
        Dim Index As Short = picLayer.GetIndex(eventSender)


        With ModeInfo(ActiveModeIdx)
            ' Only the layer owned by the active mode is handled; a resize of any other layer
            ' leaves through the Exit Sub in the outer Else.
            If .Layer Is picLayer(Index) Then

                If .LayerVisible Then

                    ' LayerResReq is a one-shot request: the geometry below runs once and the flag
                    ' is cleared, so later resizes skip it but still reach the visibility and INI
                    ' section after End With.
                    If .LayerResReq Then
                        .LayerResReq = False

                        Select Case .Name_Renamed

                            Case "START"
                                ' In START mode the picture simply fills the parent's whole client
                                ' area.
                                picPR2Stretched.SetBounds(picPR2Stretched.Parent.ClientRectangle.Left, picPR2Stretched.Parent.ClientRectangle.Top, picPR2Stretched.Parent.ClientRectangle.Width, picPR2Stretched.Parent.ClientRectangle.Height, BoundsSpecified.All)
                                lblSettings.Enabled = True

                            Case "IMG_ACQ", "OPT_REC", "MICR_REC"
                                Dim fCurrScale As Single
                                Dim lWidth, lHeight As Integer
                                Dim lCtrlRightWidth As Integer
                                Dim lCenterX, lCenterY As Integer

                                ' The tab page size is captured before tsImgAcq is resized, and
                                ' lCtrlRightWidth is the tab control width minus the page width.
                                ' With a tab width of 600 and a page width of 590 this is 10, so
                                ' resizing the tab to 800 gives an item width of (800-10)\2 = 395.
                                lWidth = tbFront.Width
                                lHeight = tbFront.Height
                                lCtrlRightWidth = tsImgAcq.Width - tbFront.Width

                                ' The tab control takes the client width minus the thumbnail panel
                                ' and three 8-pixel gaps, and leaves 96 pixels at the bottom for
                                ' the two button rows.
                                tsImgAcq.SetBounds(8, 8, tsImgAcq.Parent.ClientRectangle.Width - (pnlThumbsCont.Width) - 24, tsImgAcq.Parent.ClientRectangle.Height - 96)
                                tsImgAcq.ItemSize = New System.Drawing.Size(((tsImgAcq.Width - lCtrlRightWidth) \ 2), tsImgAcq.ItemSize.Height)
                                ' The thumbnail container sits 8 pixels right of the tab control
                                ' with the same height, and the inner pnlThumbs keeps a 4-pixel
                                ' margin on each side.
                                pnlThumbsCont.SetBounds(tsImgAcq.Left + tsImgAcq.Width + 8, 8, pnlThumbsCont.Width, tsImgAcq.Height)
                                pnlThumbs.SetBounds(4, 4, pnlThumbs.Width, pnlThumbsCont.ClientRectangle.Height - 8)

                                ' Every tab shows the image of the same active document, so a tab
                                ' with no image for it is skipped.
                                Dim lActCardIdx As Integer = GetActiveDocIdx()

                                For lTabIndex As Short = 0 To tsImgAcq.TabCount - 1
                                    If Not AcqImgLoad(lTabIndex, lActCardIdx) Is Nothing Then
                                        ' The fit scale is the smaller of the width and height
                                        ' ratios, capped at 1 so small images are never enlarged.
                                        ' For example, a 400x300 page and an 800x1200 image give
                                        ' 0.5 and 0.25, so 0.25 is used.
                                        fscaleW = CSng(tsImgAcq.TabPages.Item(lTabIndex).Width / AcqImgLoad(lTabIndex, lActCardIdx).Width)
                                        fscaleH = CSng(tsImgAcq.TabPages.Item(lTabIndex).Height / AcqImgLoad(lTabIndex, lActCardIdx).Height)
                                        fCurrScale = IIf(fscaleW < fscaleH, fscaleW, fscaleH)
                                        If fCurrScale > 1 Then fCurrScale = 1
                                        ' If the current zoom is at or below the old minimum, the
                                        ' image was showing "fit", so it is refitted at the new
                                        ' scale.
                                        If fScale(lTabIndex) <= fScaleMin(lTabIndex) Then
                                            'Zoom to fit all acq windows
                                            fScaleMin(lTabIndex) = fCurrScale
                                            ZoomPic(lTabIndex, 0, 0, 0, 0, fCurrScale, True)

                                        Else
                                            ' Otherwise the user had zoomed in. The point at the
                                            ' centre of the old page size, relative to the
                                            ' picture's offset, is passed to ZoomPic with factor
                                            ' 1, and only the minimum scale is updated.
                                            lCenterX = (lWidth / 2) - picAcqImg(lTabIndex).Left
                                            lCenterY = (lHeight / 2) - picAcqImg(lTabIndex).Top
                                            fScaleMin(lTabIndex) = fCurrScale
                                            ZoomPic(lTabIndex, lCenterX, lCenterY, 0, 0, 1, True)
                                        End If
                                    End If
                                Next lTabIndex
                                ' The buttons form two rows at the bottom: Preview, Scan, Process
                                ' and Save on top, with Eject, ScanProcess and Load below.
                                ' cmdProcessMICR_REC shares cmdScan's spot, and the visibility
                                ' switch below never shows both.
                                cmdPreview.SetBounds(tsImgAcq.Left, tsImgAcq.Parent.ClientRectangle.Height - (2 * cmdPreview.Height) - 16, 0, 0, BoundsSpecified.Location)
                                cmdEject.SetBounds(cmdPreview.Left, cmdPreview.Top + cmdPreview.Height + 8, 0, 0, BoundsSpecified.Location)
                                cmdScan.SetBounds(cmdPreview.Left + cmdPreview.Width + 5, cmdPreview.Top, 0, 0, BoundsSpecified.Location)
                                cmdProcess.SetBounds(cmdScan.Left + cmdScan.Width + 5, cmdScan.Top, 0, 0, BoundsSpecified.Location)
                                cmdProcessMICR_REC.SetBounds(cmdScan.Left, cmdScan.Top, 0, 0, BoundsSpecified.Location)
                                cmdScanProcess.SetBounds(cmdEject.Left + cmdEject.Width + 5, cmdEject.Top, 0, 0, BoundsSpecified.Location)
                                cmdSave.SetBounds(cmdProcess.Left + cmdProcess.Width + 5, cmdProcess.Top, 0, 0, BoundsSpecified.Location)
                                cmdLoad.SetBounds(cmdScanProcess.Left + cmdScanProcess.Width + 5, cmdScanProcess.Top, 0, 0, BoundsSpecified.Location)
                                cmbForms.SetBounds(cmdSave.Left + cmdSave.Width + 5, cmdProcess.Top + 2, cmdSave.Left + cmdSave.Width + 5, 0, BoundsSpecified.Width Or BoundsSpecified.Y Or BoundsSpecified.X)
                                ' When visible, the combo is stretched so its right edge lines up
                                ' with the thumbnail container.
                                If cmbForms.Visible Then cmbForms.Width = pnlThumbsCont.Left + pnlThumbsCont.Width - cmbForms.Left
                                ' frmProcMode is right-aligned with the thumbnail container, just
                                ' under the combo.
                                frmProcMode.SetBounds(pnlThumbsCont.Left + pnlThumbsCont.Width - frmProcMode.Width, cmbForms.Top + cmbForms.Height + 4, 0, 0, BoundsSpecified.Location)

                            Case "DOC_PRINT"
                                tsDocPrint.SetBounds(8, 8, tsDocPrint.Parent.ClientRectangle.Width - 16, tsDocPrint.Parent.ClientRectangle.Height - 96)
                                ' The card frame is centred in the card tab page.
                                frmCard.SetBounds((tbCARD.Width - frmCard.Width) \ 2, (tbCARD.Height - frmCard.Height) \ 2, 0, 0, BoundsSpecified.Location)
                                ' Free width and free height are each split into three equal gaps,
                                ' so frmBCType sits one gap from the left and from the top.
                                frmBCType.SetBounds((tbBARCODE.Width - frmCode128Charset.Width - frmBCType.Width) \ 3, (tbBARCODE.Height - frmBCType.Height - frmBCString.Height) \ 3, 0, 0, BoundsSpecified.Location)
                                ' The barline checkbox is centred in the space right of frmBCType
                                ' and aligned with its top.
                                chkBarline.SetBounds(((tbBARCODE.Width - (frmBCType.Left + frmBCType.Width) - chkBarline.Width) \ 2) + frmBCType.Left + frmBCType.Width, frmBCType.Top, 0, 0, BoundsSpecified.Location)
                                ' The right column stacks the printing line, width, height and
                                ' charset frames under the checkbox. The gap between them is
                                ' frmBCType's height minus the five heights, divided by 4: 200
                                ' minus 140 gives 15. When the barcode tab is visible but
                                ' chkBarline is hidden, the second branch also subtracts
                                ' chkBarline.Height at each step.
                                frmPrintingLine.SetBounds(frmBCType.Left + frmBCType.Width + frmBCType.Left, If(chkBarline.Visible OrElse Not tbBARCODE.Visible, ((frmBCType.Height - frmCode128Charset.Height - chkBarline.Height - frmPrintingLine.Height - frmBCWidth.Height - frmBCHeight.Height) \ 4) + chkBarline.Top + chkBarline.Height, ((frmBCType.Height - frmCode128Charset.Height - chkBarline.Height - frmPrintingLine.Height - frmBCWidth.Height - frmBCHeight.Height) \ 4) - chkBarline.Height + chkBarline.Top + chkBarline.Height), 0, 0, BoundsSpecified.Location)
                                frmBCWidth.SetBounds(frmPrintingLine.Left, If(chkBarline.Visible OrElse Not tbBARCODE.Visible, ((frmBCType.Height - frmCode128Charset.Height - chkBarline.Height - frmPrintingLine.Height - frmBCWidth.Height - frmBCHeight.Height) \ 4) + frmPrintingLine.Top + frmPrintingLine.Height, ((frmBCType.Height - frmCode128Charset.Height - chkBarline.Height - frmPrintingLine.Height - frmBCWidth.Height - frmBCHeight.Height) \ 4) - chkBarline.Height + frmPrintingLine.Top + frmPrintingLine.Height), 0, 0, BoundsSpecified.Location)
                                frmBCHeight.SetBounds(frmPrintingLine.Left, If(chkBarline.Visible OrElse Not tbBARCODE.Visible, ((frmBCType.Height - frmCode128Charset.Height - chkBarline.Height - frmPrintingLine.Height - frmBCWidth.Height - frmBCHeight.Height) \ 4) + frmBCWidth.Top + frmBCWidth.Height, ((frmBCType.Height - frmCode128Charset.Height - chkBarline.Height - frmPrintingLine.Height - frmBCWidth.Height - frmBCHeight.Height) \ 4) - chkBarline.Height + frmBCWidth.Top + frmBCWidth.Height), 0, 0, BoundsSpecified.Location)
                                frmCode128Charset.SetBounds(frmPrintingLine.Left, If(chkBarline.Visible OrElse Not tbBARCODE.Visible, ((frmBCType.Height - frmCode128Charset.Height - chkBarline.Height - frmPrintingLine.Height - frmBCWidth.Height - frmBCHeight.Height) \ 4) + frmBCHeight.Top + frmBCHeight.Height, ((frmBCType.Height - frmCode128Charset.Height - chkBarline.Height - frmPrintingLine.Height - frmBCWidth.Height - frmBCHeight.Height) \ 4) - chkBarline.Height + frmBCHeight.Top + frmBCHeight.Height), 0, 0, BoundsSpecified.Location)
                                ' The barcode string frame sits one third-gap below frmBCType and
                                ' spans from frmBCType's left edge to frmBCHeight's right edge.
                                frmBCString.SetBounds(frmBCType.Left, frmBCType.Top + frmBCType.Height + ((tbBARCODE.Height - frmBCType.Height - frmBCString.Height) \ 3), frmBCHeight.Left + frmBCHeight.Width - frmBCType.Left, 0, BoundsSpecified.Y Or BoundsSpecified.X Or BoundsSpecified.Width)
                                ' The text box keeps equal margins, each equal to its left offset.
                                txtBCString.Width = frmBCString.Width - (txtBCString.Left * 2)
                                cmdPrint.SetBounds(tsDocPrint.Left, tsDocPrint.Parent.ClientRectangle.Height - (2 * cmdPrint.Height) - 16, 0, 0, BoundsSpecified.Location)
                                cmdPrintScan.SetBounds(cmdPrint.Left, cmdPrint.Top + cmdPrint.Height + 8, 0, 0, BoundsSpecified.Location)

                            Case "MAG_REC"
                                ' GetProp reads an integer window property named "PrevLeft" from
                                ' the parent window. It is reset to 0 straight away, so the three
                                ' frames shift by it only once and a later pass adds 0.
                                Dim lParentHandle As Integer = frmPassbookRun.Parent.Handle.ToInt32
                                Dim lPrevLeft As Integer = GetProp(lParentHandle, "PrevLeft")

                                SetProp(frmPassbookRun.Parent.Handle.ToInt32, "PrevLeft", 0)
                                frmMagRead.Left = frmMagRead.Left + lPrevLeft
                                frmMagWrite.Left = frmMagWrite.Left + lPrevLeft
                                frmPassbookRun.Left = frmPassbookRun.Left + lPrevLeft
                        End Select
                    End If
                Else
                    Exit Sub
                End If
            Else
                Exit Sub
            End If
        End With

        ' This section runs on every resize of the active visible layer, even when no geometry
        ' pass was requested. It sets which buttons show and restores saved choices from MyPath
        ' plus the assembly name plus ".INI".
        Select Case ModeInfo(ActiveModeIdx).Name_Renamed
            Case "IMG_ACQ"
                cmdScan.Visible = True
                ' cmdSave moves next to the last visible button in each mode so no gap is left
                ' where a hidden button would be.
                cmdSave.SetBounds(cmdScan.Left + cmdScan.Width + 5, cmdScan.Top, 0, 0, BoundsSpecified.Location)
                cmdPreview.Visible = True
                cmdProcess.Visible = False
                cmdScanProcess.Visible = False
                cmdProcessMICR_REC.Visible = False
                cmdLoad.Visible = False
                frmProcMode.Visible = False
                cmbForms.Visible = False
            Case "OPT_REC"
                cmdPreview.Visible = True
                cmdScan.Visible = True
                cmdProcess.Visible = True
                cmdSave.SetBounds(cmdProcess.Left + cmdProcess.Width + 5, cmdProcess.Top, 0, 0, BoundsSpecified.Location)
                cmdScanProcess.Visible = True
                cmdProcessMICR_REC.Visible = False
                cmdLoad.Visible = True
                frmProcMode.Visible = False
                ' The combo is rebuilt only when it is hidden or was filled for another mode.
                cmbFormsVisible()

            Case "MICR_REC"
                cmdScan.Visible = False
                cmdPreview.Visible = False
                cmdProcess.Visible = False
                cmdScanProcess.Visible = False
                cmdProcessMICR_REC.Visible = True
                cmdSave.SetBounds(cmdProcessMICR_REC.Left + cmdProcessMICR_REC.Width + 5, cmdProcessMICR_REC.Top, 0, 0, BoundsSpecified.Location)
                cmdLoad.Visible = False
                frmProcMode.Visible = True

                ' GetPrivateProfileString writes into a 32-character NUL-filled buffer and returns
                ' the number of characters copied, so Left trims the result. The default is "R".
                Dim lProcMode As String = StrDup(32, Chr(0))
                Dim lPropLen As Integer
                Dim lCurrProc As RadioButton

                lPropLen = GetPrivateProfileString("MICR_REC", "PROC_MODE", "R", lProcMode, Len(lProcMode), MyPath & My.Application.Info.AssemblyName & ".INI")
                lProcMode = VB.Left(lProcMode, lPropLen)
                For Each lCurrProc In optProcMode
                    ' The radio button whose Tag equals the stored value is checked; if none
                    ' matches, the current selection is left as it is.
                    If lCurrProc.Tag = lProcMode Then lCurrProc.Checked = True
                Next
                ' The forms combo is offered only for the RA and RVA processing modes.
                Select Case lProcMode
                    Case "RA", "RVA"
                        cmbFormsVisible()
                    Case Else
                        cmbForms.Visible = False
                End Select
            Case "DOC_PRINT"
                Dim lProcMode As String = StrDup(32, Chr(0))
                Dim lPropLen As Integer
                Dim lCurrProc As RadioButton

                ' The barcode type defaults to CODE39.
                lPropLen = GetPrivateProfileString("DOC_PRINT", "BC_TYPE", "CODE39", lProcMode, Len(lProcMode), MyPath & My.Application.Info.AssemblyName & ".INI")
                lProcMode = VB.Left(lProcMode, lPropLen)
                For Each lCurrProc In optBCType
                    If lCurrProc.Tag = lProcMode Then lCurrProc.Checked = True
                Next

                ' The buffer must be refilled because Left shortened it. After "CODE39" its length
                ' would be 6, which would cut the next value short.
                lProcMode = StrDup(32, Chr(0))
                lPropLen = GetPrivateProfileString("DOC_PRINT", "CODE128_CHARSET", "CODE128A", lProcMode, Len(lProcMode), MyPath & My.Application.Info.AssemblyName & ".INI")
                lProcMode = VB.Left(lProcMode, lPropLen)
                For Each lCurrProc In optCode128Charset
                    If lCurrProc.Tag = lProcMode Then lCurrProc.Checked = True
                Next

                ' Width, height and barline default to 10, 0 and 1. The barline integer is
                ' assigned directly as a CheckState (0 unchecked, 1 checked), which Option Strict
                ' Off allows.
                udBCWidth.Value = GetPrivateProfileInt("DOC_PRINT", "BC_WIDTH", 10, MyPath & My.Application.Info.AssemblyName & ".INI")
                udBCHeight.Value = GetPrivateProfileInt("DOC_PRINT", "BC_HEIGHT", 0, MyPath & My.Application.Info.AssemblyName & ".INI")
                chkBarline.CheckState = GetPrivateProfileInt("DOC_PRINT", "BARLINE", 1, MyPath & My.Application.Info.AssemblyName & ".INI")
            Case "MAG_REC"
                Dim lProcMode As String = StrDup(32, Chr(0))
                Dim lPropLen As Integer
                Dim lCurrProc As RadioButton

                ' Passbook orientation defaults to "V".
                lPropLen = GetPrivateProfileString("MAG_REC", "PASSBOOK_H_V", "V", lProcMode, Len(lProcMode), MyPath & My.Application.Info.AssemblyName & ".INI")
                lProcMode = VB.Left(lProcMode, lPropLen)
                For Each lCurrProc In optPassbookHorVert
                    If lCurrProc.Tag = lProcMode Then lCurrProc.Checked = True
                Next

        End Select

        ' The layer is shown and raised, then the status bar is raised again so the layer does not
        ' cover it.
        picLayer(Index).Visible = True
        picLayer(Index).BringToFront()
        sbStart.BringToFront()

        ' Each block has its own handler: a failure while enabling or updating the info panel
        ' resumes at InfoDone, so the settings step still runs, and a failure there resumes at
        ' SetDone.
        On Error GoTo ErrInfo
        ModeInfo(ActiveModeIdx).info.Enabled = True
        InfoUpdate(ActiveModeIdx)
        ModeInfo(ActiveModeIdx).info.Visible = True
InfoDone:
        On Error GoTo ErrSet
        ModeInfo(ActiveModeIdx).Settings.Enabled = True
        lblSettings.Enabled = True
SetDone:
        ' Default error handling is restored before the normal exit, so the handler labels below
        ' are reached only through an error.
        On Error GoTo 0
        Exit Sub
ErrSet:
        Resume SetDone
ErrInfo:
        Resume InfoDone

    End Sub

    ''' <summary>
    ''' Lists every *.txt form in the Modelli folder. The rebuild is skipped while the combo is
    ''' visible and its Tag already names the active mode, so repeated resizes keep the user's
    ''' selection.
    ''' </summary>
    Private Sub cmbFormsVisible()
        Dim di As DirectoryInfo = New DirectoryInfo(MyPath & "Modelli")
        Dim currFile As FileInfo

        Dim fileNames() As FileInfo = di.GetFiles("*.txt")

        If Not cmbForms.Visible Or cmbForms.Tag <> ModeInfo(ActiveModeIdx).Name_Renamed Then
            cmbForms.Items.Clear()
            cmbForms.Sorted = True
            cmbForms.Tag = ModeInfo(ActiveModeIdx).Name_Renamed
            Dim strFileSize As String
            Dim objReader As StreamReader
            Dim lPropLen As Int32
            Dim lPropValue As String
            Dim lKey As String
            Dim lDef As String
            Dim lPath As String
            For Each currFile In fileNames
                lPropValue = StrDup(16, Chr(0))
                lDef = "Y"
                lKey = "DEFAULT"
                lPath = MyPath & "Modelli\Modelli.INI"

                ' The mode's DEFAULT key in Modelli.INI, "Y" if absent, becomes the fallback for
                ' each file's own key, named after the file without its extension. A file is
                ' listed only if the result is "Y": with DEFAULT=N only files keyed Y appear, and
                ' with no keys every file appears.
                lPropLen = GetPrivateProfileString(ModeInfo(ActiveModeIdx).Name_Renamed, lKey, lDef, lPropValue, Len(lPropValue), lPath)
                lPropValue = VB.Left(lPropValue, lPropLen)
                lKey = Path.GetFileNameWithoutExtension(currFile.Name)

                Dim lFileName As String
                Dim lPropLenR As Int32
                Dim lPathR As String


                lFileName = StrDup(16, Chr(0))
                lPathR = MyPath & "Modelli\Modelli.INI"

                lPropLenR = GetPrivateProfileString(ModeInfo(ActiveModeIdx).Name_Renamed, lKey, lPropValue, lFileName, Len(lFileName), lPathR)
                lFileName = VB.Left(lFileName, lPropLenR)
                If lFileName = "Y" Then
                    ' The file is read up to the first line containing ";Desc=", and the text
                    ' after it becomes the description in "< >". If no line matches, strFileSize
                    ' ends as Nothing, and the & below adds nothing to the name.
                    objReader = New StreamReader(MyPath & "Modelli\" & currFile.Name)
                    strFileSize = objReader.ReadLine
                    While Not (strFileSize Is Nothing)
                        If strFileSize.IndexOf(";Desc=") >= 0 Then
                            strFileSize = " < " & strFileSize.Substring(strFileSize.IndexOf(";Desc=") + 6) & " >"
                            Exit While
                        End If
                        strFileSize = objReader.ReadLine
                    End While
                    objReader.Close()
                    cmbForms.Items.Add(Path.GetFileNameWithoutExtension(currFile.Name) & strFileSize)
                End If
            Next

            lPropValue = StrDup(128, Chr(0))
            lKey = "LAST_FORM"
            lDef = ""
            lPath = MyPath & My.Application.Info.AssemblyName & ".INI"

            ' The last form is always read from the OPT_REC section, even in MICR_REC mode.
            ' Because it is matched against the full item text, it must include the description.
            lPropLen = GetPrivateProfileString("OPT_REC", lKey, lDef, lPropValue, Len(lPropValue), lPath)
            lPropValue = VB.Left(lPropValue, lPropLen)

            ' If the saved text is not in the list, SelectedIndex stays -1 and the last item of
            ' the sorted list is chosen. An empty list gives Count-1 = -1, leaving nothing
            ' selected.
            cmbForms.SelectedItem = lPropValue
            If cmbForms.SelectedIndex < 0 Then cmbForms.SelectedIndex = cmbForms.Items.Count - 1
            cmbForms.Visible = True
        End If
    End Sub

    Private Sub picSettings_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles picSettings.Resize
        ' Like picLayer, picSettings is a control array resolved through GetIndex.
        Dim Index As Short = picSettings.GetIndex(eventSender)
        If Not frmStartLoaded Then Exit Sub

        Dim lPrevLeft As Int32

        With ModeInfo(ActiveModeIdx)
            ' Only the active mode's settings panel is handled, and only when it is meant to be
            ' visible.
            If .Settings Is picSettings(Index) Then

                If .SettingsVisible Then
                    ' SettingsResReq is a one-shot flag. The shift reads "PrevLeft" from the
                    ' settings panel's own window, not from its parent, and resets it to 0 so it
                    ' is applied once.
                    If .SettingsResReq Then
                        .SettingsResReq = False
                        Select Case .Name_Renamed
                            ' The three scanning modes share one set of settings controls, all
                            ' moved by the same amount.
                            Case "IMG_ACQ", "OPT_REC", "MICR_REC"
                                lPrevLeft = GetProp(picSettings(Index).Handle.ToInt32, "PrevLeft")
                                SetProp(picSettings(Index).Handle.ToInt32, "PrevLeft", 0)
                                frmScanArea.Left = frmScanArea.Left + lPrevLeft
                                frmScanMode.Left = frmScanMode.Left + lPrevLeft
                                tsAdvSettings.Left = tsAdvSettings.Left + lPrevLeft
                                frmResolution.Left = frmResolution.Left + lPrevLeft
                                ChkTransparent.Left = ChkTransparent.Left + lPrevLeft
                                ChkSlowMotion.Left = ChkSlowMotion.Left + lPrevLeft
                                ChkOCRShowAll.Left = ChkOCRShowAll.Left + lPrevLeft
                                ChkDeskew.Left = ChkDeskew.Left + lPrevLeft
                                frmADF.Left = frmADF.Left + lPrevLeft
                                frmMICRType.Left = frmMICRType.Left + lPrevLeft
                                frmMICRPos.Left = frmMICRPos.Left + lPrevLeft
                                cmdOK.Left = cmdOK.Left + lPrevLeft
                                cmdCancel.Left = cmdCancel.Left + lPrevLeft
                                cmdApply.Left = cmdApply.Left + lPrevLeft
                            ' START has its own settings controls and its own OK/Cancel/Apply
                            ' buttons, shifted the same way.
                            Case "START"
                                lPrevLeft = GetProp(picSettings(Index).Handle.ToInt32, "PrevLeft")
                                SetProp(picSettings(Index).Handle.ToInt32, "PrevLeft", 0)
                                frmPNS.Left = frmPNS.Left + lPrevLeft
                                cmdOK1.Left = cmdOK1.Left + lPrevLeft
                                cmdCancel1.Left = cmdCancel1.Left + lPrevLeft
                                cmdApply1.Left = cmdApply1.Left + lPrevLeft
                        End Select
                    End If

                    ' The panel is shown and raised on every resize while visible, even when no
                    ' shift was pending.
                    picSettings(Index).Visible = True
                    picSettings(Index).BringToFront()

                End If
            End If
        End With
    End Sub

End Class
