' Form code for a scanner/printer demo that tracks per-mode side icons and panels, saves numeric
' settings to the application INI file and lays out its vertical tab strips. SelPicIcon picks
' which icon bitmap to show from each icon's Tag plus a suffix, using ModeInfo to remember the
' bitmap already shown. Passbook and barcode spin boxes write to the INI at once under keys built
' from control tags. Scan-setting controls only enable cmdApply, so their values are applied
' later. tsInfo_Click resizes the info strip and then re-lays out every layer and settings panel
' around it.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.VBMath
Imports System
Imports System.Reflection

Partial Friend Class frmStart
  Inherits System.Windows.Forms.Form

#Region "Declare"
  Private Enum PR_TYPE
    PR50TYPE = 1
    PR2845TYPE = 3
    PR2TYPE = 4
    PR2E_PLUS_TYPE = 7
  End Enum

  Private Enum ADF_MODE
    ADFModeDisabled = 0
    ADFModeEnabled = 1
    ADFModeIgnore = 2
  End Enum

  Private Enum ADF_LOOP
    ADFLoopOutside = 0
    ADFLoopInside = 1
  End Enum

  Private Enum ZOOM_MODE
    ZoomIn
    ZoomOut
    ZoomSel
  End Enum

  ''' <summary>
  ''' Holds one cursor for each ZOOM_MODE member.
  ''' </summary>
  Private Structure CUSTOM_CURSOR
    Public ZoomIn As System.Windows.Forms.Cursor
    Public ZoomOut As System.Windows.Forms.Cursor
    Public ZoomSel As System.Windows.Forms.Cursor
  End Structure

  ''' <summary>
  ''' Holds per-mode UI state. IconPic holds the resource suffix currently shown so SelPicIcon can
  ''' skip reloading an unchanged bitmap, and tsInfo_Click sets both ResReq flags after a layout
  ''' change.
  ''' </summary>
  Private Structure MODE_INFO
    Dim Name_Renamed As String
    Dim Icon_Renamed As PictureBox
    Dim IconEnabled As Boolean
    Dim IconPic As String
    Dim info As Label
    Dim Layer As Panel
    Dim LayerVisible As Boolean
    Dim LayerResReq As Boolean
    Dim Settings As Panel
    Dim SettingsVisible As Boolean
    Dim SettingsResReq As Boolean
  End Structure

  ''' <summary>
  ''' Rectangle that picAcqImg_Paint draws over the picture box with the same index. Width and
  ''' Height are outer sizes in pixels.
  ''' </summary>
  Private Structure ZB_RECT
    Dim Left As Integer
    Dim Top As Integer
    Dim Width As Integer
    Dim Height As Integer
    Dim Visible As Boolean
  End Structure
#End Region

  '------------------------------------------------------------
  ' Funzioni riguardanti le icone e i menu laterali che vengono
  ' attivati con il mouse.
  '------------------------------------------------------------
#Region "Menu e icone"
  ''' <summary>
  ''' Finds the ModeInfo entry whose icon has control-array index IconIdx. Only if that entry is
  ''' enabled are all five icons repainted: the selected one gets its _SEL bitmap and help text, and
  ''' the others get a plain or _GRAY bitmap. A disabled match leaves everything unchanged.
  ''' </summary>
  Private Sub SelPicIcon(ByRef IconIdx As Short)
    'Selezione icona evidenziata tramite colore
    Dim i As Short
    Dim pIconBmp As Bitmap

    For i = 1 To 5
      If (picIcon.GetIndex(ModeInfo(i).Icon_Renamed) = IconIdx) Then
        If (ModeInfo(i).IconEnabled) Then
          'Icona selezionata in modo diverso per evidenziarla
          lblSettings.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(236, 0, 5))

          For j As Short = 1 To 5
            If (picIcon.GetIndex(ModeInfo(j).Icon_Renamed) <> IconIdx) Then 'Icona non selezionata
              If (ModeInfo(j).IconEnabled) Then
                'Icona non selezionata attivata
                If (ModeInfo(j).IconPic <> ModeInfo(j).Icon_Renamed.Tag) Then
                  pIconBmp = My.Resources.ResourceManager.GetObject("bmp" & ModeInfo(j).Icon_Renamed.Tag)
                  ModeInfo(j).Icon_Renamed.Image = pIconBmp
                  ModeInfo(j).IconPic = ModeInfo(j).Icon_Renamed.Tag
                End If
              Else
                'Icona non selezionata disattivata
                If (ModeInfo(j).IconPic <> ModeInfo(j).Icon_Renamed.Tag & "_GRAY") Then
                  pIconBmp = My.Resources.ResourceManager.GetObject("bmp" & ModeInfo(j).Icon_Renamed.Tag & "_GRAY")
                  ModeInfo(j).Icon_Renamed.Image = pIconBmp
                  ModeInfo(j).IconPic = ModeInfo(j).Icon_Renamed.Tag & "_GRAY"
                End If
              End If
            Else
              'Icona selezionata
              pIconBmp = My.Resources.ResourceManager.GetObject("bmp" & ModeInfo(j).Icon_Renamed.Tag & "_SEL")
              ModeInfo(j).Icon_Renamed.Image = pIconBmp
              ModeInfo(j).IconPic = ModeInfo(j).Icon_Renamed.Tag & "_SEL"
              lblHelp.Text = lblIcon(picIcon.GetIndex(ModeInfo(j).Icon_Renamed)).Text & ":" & vbCrLf & _
                             PublicFunc.GetCustomResource(ModeInfo(j).Icon_Renamed.Tag & "_HLP")
            End If
          Next
        End If
        ' Stops after the first entry whose icon index matches, whether or not it was enabled.
        Exit For
      End If
    Next

  End Sub

#End Region

  ''' <summary>
  ''' The Tag of the checked orientation option prefixes the key, so each passbook orientation keeps
  ''' its own values in section MAG_REC. With a checked button tagged V and value 12, the INI gets
  ''' V_LINE_H=12.
  ''' </summary>
  Private Sub udLineH_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles udLineH.ValueChanged
    Dim optPB As System.Windows.Forms.RadioButton
    For Each optPB In optPassbookHorVert
      If optPB.Checked Then
        Exit For
      End If
    Next
    PublicVar.WritePrivateProfileString("MAG_REC", optPB.Tag & "_LINE_H", udLineH.Value.ToString(), PublicVar.MyPath & My.Application.Info.AssemblyName & ".INI")
  End Sub

  ''' <summary>
  ''' Same per-orientation scheme, with key suffix _LINE_NUMBER.
  ''' </summary>
  Private Sub udLineNumber_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles udLineNumber.ValueChanged
    Dim optPB As System.Windows.Forms.RadioButton
    For Each optPB In optPassbookHorVert
      If optPB.Checked Then
        Exit For
      End If
    Next
    PublicVar.WritePrivateProfileString("MAG_REC", optPB.Tag & "_LINE_NUMBER", udLineNumber.Value.ToString(), PublicVar.MyPath & My.Application.Info.AssemblyName & ".INI")
  End Sub

  ''' <summary>
  ''' Same per-orientation scheme, with key suffix _PASSBOOK_W.
  ''' </summary>
  Private Sub udPassbookW_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles udPassbookW.ValueChanged
    Dim optPB As System.Windows.Forms.RadioButton
    For Each optPB In optPassbookHorVert
      If optPB.Checked Then
        Exit For
      End If
    Next
    PublicVar.WritePrivateProfileString("MAG_REC", optPB.Tag & "_PASSBOOK_W", udPassbookW.Value.ToString(), PublicVar.MyPath & My.Application.Info.AssemblyName & ".INI")
  End Sub

  ''' <summary>
  ''' Same per-orientation scheme, with key suffix _TOP.
  ''' </summary>
  Private Sub udTop_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles udTop.ValueChanged
    Dim optPB As System.Windows.Forms.RadioButton
    For Each optPB In optPassbookHorVert
      If optPB.Checked Then
        Exit For
      End If
    Next
    PublicVar.WritePrivateProfileString("MAG_REC", optPB.Tag & "_TOP", udTop.Value.ToString(), PublicVar.MyPath & My.Application.Info.AssemblyName & ".INI")
  End Sub

  ''' <summary>
  ''' Barcode sizes go to section DOC_PRINT with fixed keys, shared by all orientations, and are
  ''' written on every change.
  ''' </summary>
  Private Sub udBCHeight_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles udBCHeight.ValueChanged
    PublicVar.WritePrivateProfileString("DOC_PRINT", "BC_HEIGHT", udBCHeight.Value.ToString(), PublicVar.MyPath & My.Application.Info.AssemblyName & ".INI")
  End Sub

  Private Sub udBCWidth_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles udBCWidth.ValueChanged
    PublicVar.WritePrivateProfileString("DOC_PRINT", "BC_WIDTH", udBCWidth.Value.ToString(), PublicVar.MyPath & My.Application.Info.AssemblyName & ".INI")
  End Sub

  ''' <summary>
  ''' Scan-setting spin boxes save nothing here. They only enable cmdApply, so their values take
  ''' effect when Apply is pressed.
  ''' </summary>
  Private Sub udFBrightness_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles udFBrightness.ValueChanged
    cmdApply.Enabled = True
  End Sub

  Private Sub udFThreshold_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles udFThreshold.ValueChanged
    cmdApply.Enabled = True
  End Sub

  Private Sub udH_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles udH.ValueChanged
    cmdApply.Enabled = True
  End Sub

  Private Sub udL_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles udL.ValueChanged
    cmdApply.Enabled = True
  End Sub

  Private Sub udRBrightness_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles udRBrightness.ValueChanged
    cmdApply.Enabled = True
  End Sub

  Private Sub udRThreshold_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles udRThreshold.ValueChanged
    cmdApply.Enabled = True
  End Sub

  Private Sub udT_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles udT.ValueChanged
    cmdApply.Enabled = True
  End Sub

  Private Sub udW_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles udW.ValueChanged
    cmdApply.Enabled = True
  End Sub

  ''' <summary>
  ''' Translating by the bounds size and then rotating 180 degrees maps bounds at the origin back
  ''' onto themselves upside down. The vertical caption therefore reads bottom to top, unlike
  ''' tsInfo.
  ''' </summary>
  Private Sub tsIcons_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles tsIcons.DrawItem
    Dim g As Graphics = e.Graphics
    Dim sf As New StringFormat(StringFormatFlags.DirectionVertical)
    sf.Alignment = StringAlignment.Center
    sf.LineAlignment = StringAlignment.Center
    g.TranslateTransform(e.Bounds.Width, e.Bounds.Height)
    g.RotateTransform(180)
    g.DrawString("Icons", tsIcons.Font, Brushes.Black, e.Bounds, sf)
  End Sub

  ''' <summary>
  ''' The sender's control-array index selects its ZBRect. DrawRectangle paints Width+1 pixels, so
  ''' subtracting 1 makes a rectangle of width W cover exactly W pixels.
  ''' </summary>
  Private Sub picAcqImg_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picAcqImg.Paint
    Dim idx As Short = picAcqImg.GetIndex(CType(sender, PictureBox))
    If ZBRect(idx).Visible Then
      Dim g As Graphics = e.Graphics
      g.DrawRectangle(ZBPen, ZBRect(idx).Left, ZBRect(idx).Top, ZBRect(idx).Width - 1, ZBRect(idx).Height - 1)
    End If
  End Sub

  ''' <summary>
  ''' Draws the selected tab's caption top to bottom, with no rotation.
  ''' </summary>
  Private Sub tsInfo_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles tsInfo.DrawItem
    Dim g As Graphics = e.Graphics
    Dim sf As New StringFormat(StringFormatFlags.DirectionVertical)
    sf.Alignment = StringAlignment.Center
    sf.LineAlignment = StringAlignment.Center
    g.DrawString(tsInfo.SelectedTab.Text, tsInfo.Font, Brushes.Black, e.Bounds, sf)
  End Sub

  ''' <summary>
  ''' Clicks are ignored while the wait cursor is showing. The strip toggles between full width
  ''' tsInfoW and tsInfoW - tbInfo.Width, keeping its right edge on the form's right edge. With
  ''' tsInfoW 300 and tbInfo.Width 250, a width of 300 collapses to 50, and any smaller width
  ''' expands back to 300.
  ''' </summary>
  Private Sub tsInfo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsInfo.Click
    If Me.Cursor IsNot Cursors.WaitCursor Then
      Dim i As Short
      Dim oldCursor As System.Windows.Forms.Cursor = Me.Cursor
      Me.Cursor = Cursors.WaitCursor
      If tsInfo.Width < tsInfoW Then
        tsInfo.SetBounds(Me.ClientRectangle.Width - tsInfoW, tsInfo.Top, tsInfoW, tsInfo.Height)
      Else
        tsInfo.SetBounds(Me.ClientRectangle.Width - (tsInfoW - tbInfo.Width), tsInfo.Top, tsInfoW - tbInfo.Width, tsInfo.Height)
      End If
      ' Indexes 0 to 5 are all flagged, so every ModeInfo entry is marked after the resize.
      For i = 0 To 5
        ModeInfo(i).LayerResReq = True
        ModeInfo(i).SettingsResReq = True
      Next
      ' Every layer is hidden and given the same rectangle between tsIcons and tsInfo with 8-pixel
      ' margins. Its height leaves room for sbStart below.
      For i = picLayer.LBound To picLayer.UBound
        picLayer(i).Visible = False
        picLayer(i).SetBounds(tsIcons.Width + 8, 8, Me.ClientRectangle.Width - tsIcons.Width - tsInfo.Width - 16, Me.ClientRectangle.Height - 16 - sbStart.Height)
      Next
      ' After the loop i is UBound+1, so i - 1 is the last layer. sbStart is placed directly under
      ' it with the same left and width, and Height is left out of BoundsSpecified, so the 0 is
      ' ignored.
      sbStart.SetBounds(picLayer(i - 1).Left, picLayer(i - 1).Top + picLayer(i - 1).Height, picLayer(i - 1).Width, 0, BoundsSpecified.X Or BoundsSpecified.Y Or BoundsSpecified.Width)
      For i = picSettings.LBound To picSettings.UBound
        ' Settings panels use the full height because no status bar sits under them.
        picSettings(i).SetBounds(tsIcons.Width + 8, 8, Me.ClientRectangle.Width - tsIcons.Width - tsInfo.Width - 16, Me.ClientRectangle.Height - 16)
      Next
      Me.Cursor = oldCursor
    End If
  End Sub

  Private Sub tsImgAcq_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsImgAcq.Click
    InfoUpdate(ActiveModeIdx)
  End Sub

  ''' <summary>
  ''' Each advanced-settings tab's Tag builds the key Tag &amp; "_MOVEMENT". With ADF checked, the
  ''' movement frames are disabled and "FW" is forced. Otherwise the stored value is read from
  ''' SCAN_SETTINGS, defaulting to "RV". Tag F maps to optFMovement and R to optRMovement.
  ''' </summary>
  Private Sub ChkADF_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkADF.CheckStateChanged
    cmdApply.Enabled = True
    Dim i As Short
    Dim sKey As String
    Dim opt As System.Windows.Forms.RadioButton
    Dim optArray As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
    Dim nLen As Integer
    Dim sValue As String

    For i = 0 To tsAdvSettings.TabCount - 1
      sKey = tsAdvSettings.TabPages(i).Tag & "_MOVEMENT"
      If ChkADF.CheckState = CheckState.Checked Then
        frmFMovement.Enabled = False
        frmRMovement.Enabled = False
        sValue = "FW"
      Else
        frmFMovement.Enabled = True
        frmRMovement.Enabled = True
        ' The 32-character null buffer receives the value, and the returned length trims it. A
        ' 2-character value returns 2, so Left keeps just those two characters.
        sValue = StrDup(32, Chr(0))
        nLen = PublicVar.GetPrivateProfileString("SCAN_SETTINGS", sKey, "RV", sValue, Len(sValue), PublicVar.MyPath & My.Application.Info.AssemblyName & ".INI")
        sValue = VB.Left(sValue, nLen)
      End If
      Select Case tsAdvSettings.TabPages(i).Tag
        Case "F"
          optArray = optFMovement
        Case "R"
          optArray = optRMovement
        Case Else
          optArray = Nothing
      End Select
      For Each opt In optArray
        ' Selects the option whose Tag equals the value. If no Tag matches, the current selection
        ' stays.
        If opt.Tag = sValue Then
          opt.Checked = True
          Exit For
        End If
      Next
    Next
    ' Double-feed detection is offered only while ADF is checked.
    If ChkADF.CheckState = CheckState.Checked Then
      ChkDoubleFeed.Visible = True
    Else
      ChkDoubleFeed.Visible = False
    End If
  End Sub

  Private Sub optSorter1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optSorter1.CheckedChanged
    cmdApply.Enabled = True
  End Sub

  Private Sub optSorter2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optSorter2.CheckedChanged
    cmdApply.Enabled = True
  End Sub

  ''' <summary>
  ''' Saves the chosen form name to OPT_REC/LAST_FORM right away rather than waiting for Apply.
  ''' </summary>
  Private Sub cmbForms_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbForms.SelectedIndexChanged
    PublicVar.WritePrivateProfileString("OPT_REC", "LAST_FORM", cmbForms.SelectedItem.ToString(), PublicVar.MyPath & My.Application.Info.AssemblyName & ".INI")
  End Sub

  Private Sub ChkDoubleFeed_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkDoubleFeed.CheckStateChanged
    cmdApply.Enabled = True
  End Sub
End Class
