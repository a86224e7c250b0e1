Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging

Partial Friend Class frmStart
	Inherits System.Windows.Forms.Form
    'MODEINFO ARRAY

    'Camera parameters

    Private Sub optScanAreaMode_CheckedChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles optScanAreaMode.CheckedChanged

        ' CheckedChanged also fires for the button being unchecked, so only the newly checked one
        ' is handled.
        If eventSender.Checked Then
            Dim Index As Short = optScanAreaMode.GetIndex(eventSender)
            Dim Tag As Object = optScanAreaMode(Index).Tag

            ' Only tag U lets the user edit the scan area values. Tags other than the four listed
            ' leave the fields as they were.
            If Tag = "U" Then

                udL.Enabled = True
                udT.Enabled = True
                udW.Enabled = True
                udH.Enabled = True

            ElseIf Tag = "FP" OrElse Tag = "OC" OrElse Tag = "MPC" Then

                udL.Enabled = False
                udT.Enabled = False
                udW.Enabled = False
                udH.Enabled = False

            End If

            ' Any change of scan area enables Apply until the settings are sent.
            cmdApply.Enabled = True
        End If

    End Sub

    Private Sub optScanMode_CheckedChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles optScanMode.CheckedChanged

        If eventSender.Checked Then
            Dim Index As Short = optScanMode.GetIndex(eventSender)
            ' Only Apply is enabled here. The chosen mode is read elsewhere.
            cmdApply.Enabled = True
        End If

    End Sub

    Private Sub picAcqImg_MouseDown(ByVal eventSender As Object, ByVal eventArgs As MouseEventArgs) Handles picAcqImg.MouseDown

        Dim Index As Short = picAcqImg.GetIndex(eventSender)

        If eventArgs.Button = System.Windows.Forms.MouseButtons.Left Then
            Select Case picAcqImg(Index).Cursor
                ' Xs and Ys hold the fixed corner that MouseMove measures against.
                Case Cursors.Cross 'we start a zoom box selection if cursor has the form of a cross
                    Xs = eventArgs.X
                    Ys = eventArgs.Y
                    ZBRect(Index).Left = eventArgs.X
                    ZBRect(Index).Top = eventArgs.Y
                    ZBRect(Index).Width = 0
                    ZBRect(Index).Height = 0
                    SelectOn = True
                    ZBRect(Index).Visible = True
                    picAcqImg(Index).Invalidate()
                Case Cursors.SizeWE 'start selection while resizing zoombox on mouse down
                    Xs = ZBRect(Index).Left
                    ' The 2 pixel band matches SetZoomBoxMP. When grabbing the left edge, the
                    ' anchor is the right edge, so the left side follows the mouse.
                    If (eventArgs.X <= ZBRect(Index).Left + 2) Then Xs += ZBRect(Index).Width
                    SelectOn = True
                    picAcqImg(Index).Invalidate()
                Case Cursors.SizeNS 'start selection while resizing zoombox on mouse down
                    Ys = ZBRect(Index).Top
                    ' When grabbing the top edge, the anchor is the bottom edge.
                    If (eventArgs.Y <= ZBRect(Index).Top + 2) Then Ys += ZBRect(Index).Height
                    SelectOn = True
                    picAcqImg(Index).Invalidate()
                Case Cursors.SizeNWSE, Cursors.SizeNESW 'start selection while resizing zoombox on mouse down
                    Xs = ZBRect(Index).Left
                    If (eventArgs.X <= ZBRect(Index).Left + 2) Then Xs += ZBRect(Index).Width
                    Ys = ZBRect(Index).Top
                    If (eventArgs.Y <= ZBRect(Index).Top + 2) Then Ys += ZBRect(Index).Height
                    SelectOn = True
                    picAcqImg(Index).Invalidate()
                Case CustomCursor.ZoomSel 'zoom to the picture within zoombox
                    ZoomPic(Index, ZBRect(Index).Left, ZBRect(Index).Top, ZBRect(Index).Width, ZBRect(Index).Height)
                Case CustomCursor.ZoomIn 'zoom in or out at mouse position
                    ' With a zero width and height, the clicked point becomes the centre after
                    ' zooming. 1.25 followed by 0.75 gives 0.9375, so zooming out does not undo
                    ' zooming in exactly.
                    ZoomPic(Index, eventArgs.X, eventArgs.Y, 0, 0, 1.25!)
                Case CustomCursor.ZoomOut
                    ZoomPic(Index, eventArgs.X, eventArgs.Y, 0, 0, 0.75!)
            End Select
        End If

    End Sub

    ''' <summary>
    ''' Zooms view Idx. With ZfScale = 0 the factor is fitted to the box, otherwise ZfScale is
    ''' applied around ZoomBoxL/T. The resulting scale is always clamped to fScaleMin(Idx)..4.
    ''' </summary>
    Private Sub ZoomPic(ByVal Idx As Short, ByVal ZoomBoxL As Integer, ByVal ZoomBoxT As Integer, ByVal ZoomBoxW As Integer, ByVal ZoomBoxH As Integer, Optional ByVal ZfScale As Single = 0, Optional ByVal DoPos As Boolean = False)

        Dim CamIdx As Integer = GetActiveDocIdx() 'get active camera index
        Dim PPW As Integer 'visible pictureboxwidth
        Dim PPH As Integer 'visible pictureboxheight
        Dim bHSV As Boolean
        Dim bVSV As Boolean
        Dim ZRes As Boolean
        Dim i As Integer
        Dim NewPos As Point
        Dim fNewScale As Single

        'CALCULATION OF ZOOM SCALE (ZfScale) AND NEW BOX LEFT POSITION (NewPos)
        If ZfScale = 0 Then
            PPW = tsImgAcq.TabPages(Idx).ClientSize.Width
            PPH = tsImgAcq.TabPages(Idx).ClientSize.Height

            'store what scrollbars are currently visible
            bHSV = tsImgAcq.TabPages(Idx).HorizontalScroll.Visible
            bVSV = tsImgAcq.TabPages(Idx).VerticalScroll.Visible

            'iterative calculation for best filling image in picZoom with 4 steps
            i = 1
            ' At most four passes. A pass is repeated only when the new size makes a scroll bar
            ' appear or disappear, which changes the space available.
            Do
                'calculate Zfscale that maximum fills the whole window
                Dim zfw As Single = CSng(PPW / ZoomBoxW)
                Dim zfh As Single = CSng(PPH / ZoomBoxH)
                ' The smaller ratio keeps the whole box visible. For example, an 800x600 client
                ' with a 200x100 box gives zfw 4 and zfh 6, so ZfScale is 4.
                ZfScale = IIf(zfw < zfh, zfw, zfh)

                'set min/max zoom value
                If fScale(Idx) * ZfScale > 4 Then
                    ' This yields the factor that lands exactly on the limit. For example, fScale
                    ' 1.5 with a wanted factor of 4 becomes 4 / 1.5 = 2.67 and fNewScale 4.
                    ZfScale = 4 / fScale(Idx)
                    fNewScale = 4
                ElseIf fScale(Idx) * ZfScale < fScaleMin(Idx) Then
                    ZfScale = fScaleMin(Idx) / fScale(Idx)
                    fNewScale = fScaleMin(Idx)
                Else
                    fNewScale = fScale(Idx) * ZfScale
                End If

                'redo loop if image bigger than visible image space in picZoom due to appearance of scrollbar and save scrollbar status
                ZRes = False
                If tsImgAcq.TabPages(Idx).Width < CInt(AcqImgLoad(Idx, CamIdx).Width * fNewScale) Then
                    If Not bHSV Then
                        bHSV = True
                        ' A horizontal bar takes height from the view. The vertical bar below
                        ' takes width instead.
                        PPH = PPH - 17 '17 = width of scroll bar
                        ZRes = True
                    End If
                ElseIf bHSV Then
                    bHSV = False
                    PPH = PPH + 17
                    ZRes = True
                End If
                If tsImgAcq.TabPages(Idx).Height < CInt(AcqImgLoad(Idx, CamIdx).Height * fNewScale) Then
                    If Not bVSV Then
                        bVSV = True
                        PPW = PPW - 17
                        ZRes = True
                    End If
                ElseIf bVSV Then
                    bVSV = False
                    PPW = PPW + 17
                    ZRes = True
                End If

                'redo if res=true until it=5
                If Not ZRes Then Exit Do
                i += 1
            Loop Until i = 5
        Else 'ZfScale is determined otherwise
            'set min/max zoom value
            If fScale(Idx) * ZfScale > 4 Then
                ZfScale = 4 / fScale(Idx)
                fNewScale = 4
            ElseIf fScale(Idx) * ZfScale < fScaleMin(Idx) Then
                ZfScale = fScaleMin(Idx) / fScale(Idx)
                fNewScale = fScaleMin(Idx)
            Else
                fNewScale = fScale(Idx) * ZfScale
            End If
        End If

        'SET PICTUREBOX POSITION AND SIZE PROPERTIES (if fnewscale differs from fscale)
        If fNewScale <> fScale(Idx) Or DoPos Then
            ' set new AutoScrollPosition of picZoom picture box to (0,0) to avoid problems of the scroll position misalignment with pictureboxsize due to a change in position or size while scrolling
            NewPos.X = 0
            NewPos.Y = 0
            tsImgAcq.TabPages(Idx).AutoScrollPosition = NewPos

            'change zoom
            picAcqImg(Idx).Width = CInt(AcqImgLoad(Idx, CamIdx).Width * fNewScale)
            picAcqImg(Idx).Height = CInt(AcqImgLoad(Idx, CamIdx).Height * fNewScale)

            'new: if larger than visible part of zoom window center it
            picAcqImg(Idx).Top = CInt(VB.IIf(tsImgAcq.TabPages(Idx).ClientSize.Height > picAcqImg(Idx).Height, (tsImgAcq.TabPages(Idx).ClientSize.Height - picAcqImg(Idx).Height) / 2, 0))
            picAcqImg(Idx).Left = CInt(VB.IIf(tsImgAcq.TabPages(Idx).ClientSize.Width > picAcqImg(Idx).Width, (tsImgAcq.TabPages(Idx).ClientSize.Width - picAcqImg(Idx).Width) / 2, 0))

            'store actual scale set to picturebox
            fScale(Idx) = fNewScale

            'scale zoombox if visible
            If ZBRect(Idx).Visible Then
                ' The box is kept in picture box pixels, so it is rescaled by the same factor as
                ' the picture.
                ZBRect(Idx).Left = CInt(ZBRect(Idx).Left * ZfScale)
                ZBRect(Idx).Top = CInt(ZBRect(Idx).Top * ZfScale)
                ZBRect(Idx).Width = CInt(ZBRect(Idx).Width * ZfScale)
                ZBRect(Idx).Height = CInt(ZBRect(Idx).Height * ZfScale)
            End If

            'scale ZoomBox
            ZoomBoxL = CInt(ZoomBoxL * ZfScale)
            ZoomBoxT = CInt(ZoomBoxT * ZfScale)
            ZoomBoxW = CInt(ZoomBoxW * ZfScale)
            ZoomBoxH = CInt(ZoomBoxH * ZfScale)

        End If


        'ZOOM POSITION----------------------------------------------------

        'calculate location of zoombox in picturebox
        'center the part of the picture in the zoombox
        NewPos.X = (ZoomBoxL + ZoomBoxW) - tsImgAcq.TabPages(Idx).ClientSize.Width + (tsImgAcq.TabPages(Idx).ClientSize.Width - ZoomBoxW) / 2
        If NewPos.X < 0 Then NewPos.X = 0 'check limitation (picture smaller than show window)

        NewPos.Y = (ZoomBoxT + ZoomBoxH) - tsImgAcq.TabPages(Idx).ClientSize.Height + (tsImgAcq.TabPages(Idx).ClientSize.Height - ZoomBoxH) / 2
        If NewPos.Y < 0 Then NewPos.Y = 0

        'scroll to new zoombox location
        tsImgAcq.TabPages(Idx).AutoScrollPosition = NewPos

    End Sub

    Private Sub picAcqImg_MouseMove(ByVal eventSender As Object, ByVal eventArgs As MouseEventArgs) Handles picAcqImg.MouseMove

        Dim Index As Short = picAcqImg.GetIndex(eventSender)

        If SelectOn Then
            'if zoomselection; let it move with cursor
            If eventArgs.X >= 0 And eventArgs.X <= picAcqImg(Index).Width And eventArgs.Y >= 0 And eventArgs.Y <= picAcqImg(Index).Height Then
                Select Case picAcqImg(Index).Cursor
                    Case Cursors.Cross, Cursors.SizeWE, Cursors.SizeNWSE, Cursors.SizeNESW
                        ' Only the cursors that change width update it. SizeNS leaves the width
                        ' alone.
                        ZBRect(Index).Width = minX(CInt(Xs), eventArgs.X, Index)
                End Select
                Select Case picAcqImg(Index).Cursor
                    Case Cursors.Cross, Cursors.SizeNS, Cursors.SizeNWSE, Cursors.SizeNESW
                        ZBRect(Index).Height = minY(CInt(Ys), eventArgs.Y, Index)
                End Select
                picAcqImg(Index).Invalidate()
            End If
        ElseIf ZBRect(Index).Visible Then 'set zoombox cursor and move points
            SetZoomBoxMP((Index), eventArgs.X, eventArgs.Y)
        End If

    End Sub

    Private Sub SetZoomBoxMP(ByVal Idx As Short, ByVal X As Integer, ByVal Y As Integer)

        Dim mX As Integer 'relative horizontal mouse position on the zoombox
        Dim mY As Integer 'relative vertical mouse position of zoombox

        'Calculation of relative mouse within ZoomBox position
        mX = X - ZBRect(Idx).Left
        mY = Y - ZBRect(Idx).Top

        'Set mouse style&move zoombox points
        If mX < -2 Or mX > ZBRect(Idx).Width + 2 Or mY < -2 Or mY > ZBRect(Idx).Height + 2 Then 'cursor style response for outside movement
            Select Case ZoomMode
                Case ZOOM_MODE.ZoomIn
                    picAcqImg(Idx).Cursor = CustomCursor.ZoomIn
                Case ZOOM_MODE.ZoomOut
                    picAcqImg(Idx).Cursor = CustomCursor.ZoomOut
                Case ZOOM_MODE.ZoomSel
                    picAcqImg(Idx).Cursor = Cursors.Cross
            End Select
        ElseIf mX > 2 And mX < ZBRect(Idx).Width - 2 And mY > 2 And mY < ZBRect(Idx).Height - 2 Then 'Cursor style for inside movemnt
            picAcqImg(Idx).Cursor = CustomCursor.ZoomSel
        ElseIf mX > 2 And mX < ZBRect(Idx).Width - 2 Then 'resize vertically
            picAcqImg(Idx).Cursor = Cursors.SizeNS
        ElseIf mY > 2 And mY < ZBRect(Idx).Height - 2 Then 'resize horizontally
            picAcqImg(Idx).Cursor = Cursors.SizeWE
        ElseIf (mX <= 2 And mY <= 2) Or (mX >= ZBRect(Idx).Width - 2 And mY >= ZBRect(Idx).Height - 2) Then 'resize nwse
            picAcqImg(Idx).Cursor = Cursors.SizeNWSE
        Else 'end ifs - resize nesw
            picAcqImg(Idx).Cursor = Cursors.SizeNESW
        End If


    End Sub

    ''' <summary>
    ''' Returns the distance between the anchor and the mouse and sets Left to the smaller of the
    ''' two. For example, anchor 50 and mouse 30 give width 20 and Left 30.
    ''' </summary>
    Private Function minX(ByVal X1 As Integer, ByVal X2 As Integer, ByVal Idx As Short) As Integer

        If X1 < X2 Then
            minX = X2 - X1
            ZBRect(Idx).Left = X1
        Else
            minX = X1 - X2
            ZBRect(Idx).Left = X1 - minX
        End If

    End Function

    ''' <summary>
    ''' Returns the distance between the anchor and the mouse and sets Top to the smaller of the
    ''' two, as minX does for the horizontal.
    ''' </summary>
    Private Function minY(ByVal Y1 As Integer, ByVal Y2 As Integer, ByVal Idx As Short) As Integer

        If Y1 < Y2 Then
            minY = Y2 - Y1
            ZBRect(Idx).Top = Y1
        Else
            minY = Y1 - Y2
            ZBRect(Idx).Top = Y1 - minY
        End If

    End Function
    Private Sub picAcqImg_MouseUp(ByVal eventSender As Object, ByVal eventArgs As MouseEventArgs) Handles picAcqImg.MouseUp

        Dim Index As Short = picAcqImg.GetIndex(eventSender)

        If eventArgs.Button = System.Windows.Forms.MouseButtons.Left Then
            If SelectOn Then
                SelectOn = False
                ' Dividing by fScale gives image pixels. For example, at fScale 0.5 a 6 pixel wide
                ' box is 12 image pixels and is kept. Boxes of 10 or fewer image pixels in either
                ' direction are hidden.
                If ZBRect(Index).Width / fScale(Index) > 10 And ZBRect(Index).Height / fScale(Index) > 10 Then
                    'set the focus to the picture to kill the selection ants
                    picAcqImg(Index).Focus()
                    picAcqImg(Index).Cursor = Cursors.Cross
                Else
                    ZBRect(Index).Visible = False
                    picAcqImg(Index).Cursor = Cursors.Cross
                End If
                ' Info is refreshed only for views where mouse cropping is on.
                If MouseCropEnabled(Index) Then InfoUpdate(ActiveModeIdx)
            End If
        End If

    End Sub

    Private Sub picIcon_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles picIcon.Click
        Dim Index As Short = picIcon.GetIndex(eventSender)
        Dim ModeIdx As Short

        'exit if program busy
        If Me.Cursor <> Cursors.Default Then Exit Sub

        'find index of ModeInfo()
        For ModeIdx = 0 To 5
            ' Modes are matched by the icon Tag against the mode name.
            If ModeInfo(ModeIdx).Name_Renamed = picIcon(Index).Tag Then Exit For
        Next ModeIdx

        'dont load if modeinfo(idx).iconenabled=false
        If ModeInfo(ModeIdx).IconEnabled = False Then Exit Sub

        'set cursor to Hourglass while picLayer->click executes
        Me.Cursor = Cursors.WaitCursor

        If ModeInfo(ActiveModeIdx).LayerVisible Then
            ' Clicking the active mode's icon does nothing. The wait cursor set above must still
            ' be restored before leaving.
            If ModeInfo(ActiveModeIdx).Name_Renamed = picIcon(Index).Tag Then
                Me.Cursor = Cursors.Default
                Exit Sub
            Else
                ModeInfo(ActiveModeIdx).LayerVisible = False
                ModeInfo(ActiveModeIdx).Layer.SendToBack()

                'avoid error if transparent box not visible
                On Error Resume Next
                ModeInfo(ActiveModeIdx).info.Visible = False
                On Error GoTo 0

                lblSettings.Enabled = False
                ' Status texts of the previous mode are cleared so they do not appear under the
                ' new one.
                sbStart.Items.Item("sbINFO").Text = ""
                sbStart.Items.Item("sbREPLY").Text = ""
                sbStart.Items.Item("sbLAST").Text = ""
            End If
        ElseIf ModeInfo(ActiveModeIdx).SettingsVisible Then
            ' Only the settings panel is closed here. The layer was not visible.
            ModeInfo(ActiveModeIdx).SettingsVisible = False
        End If

        'set mode index
        ActiveModeIdx = ModeIdx

        ' and reload layer
        ModeInfo(ModeIdx).LayerVisible = True
        picLayer_Resize(ModeInfo(ModeIdx).Layer, New System.EventArgs())

        'set arrow cursor
        Me.Cursor = Cursors.Default
    End Sub

End Class
