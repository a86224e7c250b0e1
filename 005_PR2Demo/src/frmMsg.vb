' Shows a message with a custom look. The caller sets Msg and MsgStyle before the form loads, then
' reads MsgResult after it closes. On load, the label sizes itself to the text and the form grows
' to fit it. The buttons for the style are then shown and centred, and the form is placed at the
' centre of its owner or of the screen. Each button click stores its result and closes the form.
Option Explicit On

Friend Class frmMsg
    Inherits System.Windows.Forms.Form

    Public Msg As String
	''' <summary>
	''' Only YesNo gets two buttons; every other style shows a single OK button.
	''' </summary>
	Public MsgStyle As MsgBoxStyle
    ''' <summary>
    ''' Load presets this to No or Ok, so closing the form without a button still leaves a result.
    ''' </summary>
    Public MsgResult As MsgBoxResult
	
	Private Sub cmdNo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdNo.Click
		
		MsgResult = MsgBoxResult.No
		Me.Close()
		
	End Sub
	
    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click

        MsgResult = MsgBoxResult.Ok
        Me.Close()

    End Sub

    Private Sub cmdYes_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdYes.Click

        MsgResult = MsgBoxResult.Yes
        Me.Close()

    End Sub

    Private Sub frmMsg_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Dim wLeft As Integer, wTop As Integer
        Dim wRect As Rectangle
        Dim bmpLogo As Bitmap, dY As Integer, dX As Integer

        Me.Text = My.Application.Info.Title
        ' RGB builds an OLE colour value, which FromOle turns into a .NET Color.
        Me.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(203, 198, 194))
        Me.picLayer.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(252, 252, 253))
        Me.lblMsg.BackColor = Color.Transparent
        Me.lblMsg.AutoSize = True
        Me.lblMsg.Text = Msg

        '-- se il messaggio che vogliamo mostrare è più grande della finestra
        '-- allora dobbiamo ridimensionarla un po'. A causa delle dimensioni del
        '-- logo a destra, riduciao leggermente la width.
        If lblMsg.Left + lblMsg.Width + 15 > picLogo.Left Then
            ' Example: label left 10 and width 300 give a right edge of 325 with the margin; with
            ' the logo at 280, dX is 45, so the logo, panel and form all widen by 45.
            dX = lblMsg.Left + lblMsg.Width + 15 - picLogo.Left
            picLogo.Left = picLogo.Left + dX
            picLayer.Width = picLayer.Width + dX
            Me.Width = Me.Width + dX
        End If
        ' Buttons must sit at least 9 pixels below the label, so the buttons move down and the
        ' panel and form grow by the overlap.
        If lblMsg.Top + lblMsg.Height + 9 > cmdOK.Top Then
            dY = lblMsg.Top + lblMsg.Height + 9 - cmdOK.Top
            cmdOK.Top = cmdOK.Top + dY
            cmdYes.Top = cmdYes.Top + dY
            cmdNo.Top = cmdNo.Top + dY
            picLayer.Height = picLayer.Height + dY
            Me.Height = Me.Height + dY
        End If

        Select Case MsgStyle
            Case MsgBoxStyle.YesNo
                MsgResult = MsgBoxResult.No
                cmdOK.Visible = False
                cmdNo.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(252, 252, 253))
                cmdNo.Text = PublicFunc.GetCustomResource("CMD_NO_STR")
                cmdYes.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(252, 252, 253))
                cmdYes.Text = PublicFunc.GetCustomResource("CMD_YES_STR")
                ' Yes and No plus a half-button gap span 2.5 button widths; e.g. panel 400 and
                ' button 80 put Yes at (400-200)\2=100 and No at 100+120=220.
                cmdYes.Left = VB6.TwipsToPixelsX((VB6.PixelsToTwipsX(Me.picLayer.ClientRectangle.Width) - (2.5 * VB6.PixelsToTwipsX(Me.cmdYes.Width))) \ 2)
                cmdNo.Left = VB6.TwipsToPixelsX((VB6.PixelsToTwipsX(cmdYes.Left) + (1.5 * VB6.PixelsToTwipsX(cmdYes.Width))))
            Case Else
                MsgResult = MsgBoxResult.Ok
                cmdYes.Visible = False
                cmdNo.Visible = False
                cmdOK.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(252, 252, 253))
                cmdOK.Text = PublicFunc.GetCustomResource("CMD_OK_STR")
                cmdOK.Left = VB6.TwipsToPixelsX((VB6.PixelsToTwipsX(Me.picLayer.ClientRectangle.Width) - VB6.PixelsToTwipsX(Me.cmdOK.Width)) \ 2)
        End Select

        ' Reads the logo bitmap from the project resources by name; DirectCast fails if that entry
        ' is not a Bitmap.
        bmpLogo = DirectCast(My.Resources.ResourceManager.GetObject("bmpLOGO"), Bitmap)
        picLogo.Image = bmpLogo

        '-- Mostriamo qui al centro del form chiamante o al centro dello schermo
        '-- se il chiamante non esiste
        If Not Me.Owner Is Nothing Then
            wRect = Me.Owner.RectangleToScreen(Me.Owner.ClientRectangle)
        Else
            wRect = Screen.FromPoint(Me.Location).WorkingArea
        End If
        ' Example: a rectangle at left 100 with width 800 and a form 300 wide give a left edge of
        ' 100+250=350.
        wLeft = wRect.Left + (wRect.Width - Me.Width) \ 2
        wTop = wRect.Top + (wRect.Height - Me.Height) \ 2
        Me.Location = New Point(wLeft, wTop)

    End Sub
End Class
