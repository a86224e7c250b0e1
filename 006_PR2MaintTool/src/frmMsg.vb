' A message-box form: the caller sets Msg and MsgStyle before showing it. Load then picks which
' buttons appear, centres them and sets the default result. Each button click records MsgResult
' and closes the form, and the caller reads MsgResult afterwards. In OkCancel style a masked text
' box collects input, which OK copies into InputMsg.
Option Strict Off
Option Explicit On
Imports System.Drawing.ColorTranslator
Imports Microsoft.VisualBasic.Compatibility.VB6

Friend Class frmMsg
	Inherits System.Windows.Forms.Form
	
    Public Msg As String
    Public MsgStyle As MsgBoxStyle
    ''' <summary>
    ''' Load pre-sets this to the answer that closing the window without a button should mean
    ''' (Cancel, No or Ok); in Question style it keeps whatever value it had before.
    ''' </summary>
    Public MsgResult As MsgBoxResult
    ''' <summary>
    ''' Only the OK click fills this, so after Cancel it still holds its earlier value.
    ''' </summary>
    Public InputMsg As String

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        Me.MsgResult = MsgBoxResult.Cancel
        Me.Close()
    End Sub

    Private Sub cmdNo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdNo.Click
        Me.MsgResult = MsgBoxResult.No
        Me.Close()
    End Sub

    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        Me.MsgResult = MsgBoxResult.Ok
        Me.InputMsg = txtInput.Text
        Me.Close()
    End Sub

    Private Sub cmdYes_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdYes.Click
        Me.MsgResult = MsgBoxResult.Yes
        Me.Close()
    End Sub

    ''' <summary>
    ''' The input box is visible only in OkCancel style, so the box takes focus and the user can
    ''' type straight away.
    ''' </summary>
    Private Sub frmMsg_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
        If Me.txtInput.Visible Then
            Me.txtInput.Focus()
        End If
    End Sub

    Private Sub frmMsg_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim bmpTemp As Bitmap

        Me.Text = My.Application.Info.Title

        Me.BackColor = FromOle(RGB(203, 198, 194))
        Me.picLayer.BackColor = FromOle(RGB(252, 252, 253))

        Select Case Me.MsgStyle
            Case MsgBoxStyle.OkCancel
                Me.MsgResult = MsgBoxResult.Cancel
                Me.cmdYes.Visible = False
                Me.cmdNo.Visible = False
                Me.txtInput.BackColor = FromOle(RGB(252, 252, 253))
                SendMessage(Me.txtInput.Handle, EM_SETPASSWORDCHAR, 42, 0) ' password character "*"
                Me.txtInput.PasswordChar = "*"c ' the same where no native message reaches the box (Mono)
                Me.txtInput.Visible = True

                Me.cmdOK.BackColor = FromOle(RGB(252, 252, 253))
                Me.cmdOK.Text = GetCustomResource("CMD_OK_STR", Me.cmdOK.Text)
                Me.cmdCancel.BackColor = FromOle(RGB(252, 252, 253))
                Me.cmdCancel.Text = GetCustomResource("CMD_CANCEL_STR", Me.cmdCancel.Text)

                ' The two buttons span 2.5 button widths, centred, with half a width between them.
                ' Example at 15 twips per pixel, layer 300 px, button 80 px: (4500 - 3000) \ 2 =
                ' 750 twips, which puts Cancel at 50 px and OK at 50 + 120 = 170 px.
                Me.cmdCancel.Left = TwipsToPixelsX(((PixelsToTwipsX(Me.picLayer.ClientRectangle.Width) - (2.5 * PixelsToTwipsX(Me.cmdCancel.Width))) \ 2))
                Me.cmdOK.Left = TwipsToPixelsX(PixelsToTwipsX(Me.cmdCancel.Left) + (1.5 * PixelsToTwipsX(Me.cmdCancel.Width)))

            Case MsgBoxStyle.YesNo
                Me.MsgResult = MsgBoxResult.No
                Me.cmdOK.Visible = False
                Me.cmdCancel.Visible = False
                Me.cmdNo.BackColor = FromOle(RGB(252, 252, 253))
                Me.cmdNo.Text = GetCustomResource("CMD_NO_STR", Me.cmdNo.Text)
                Me.cmdYes.BackColor = FromOle(RGB(252, 252, 253))
                Me.cmdYes.Text = GetCustomResource("CMD_YES_STR", Me.cmdYes.Text)

                ' Same centring as the OkCancel pair, with Yes on the left and No to its right.
                Me.cmdYes.Left = TwipsToPixelsX(((PixelsToTwipsX(Me.picLayer.ClientRectangle.Width) - (2.5 * PixelsToTwipsX(Me.cmdYes.Width))) \ 2))
                Me.cmdNo.Left = TwipsToPixelsX(PixelsToTwipsX(Me.cmdYes.Left) + (1.5 * PixelsToTwipsX(Me.cmdYes.Width)))

            ' Question style changes no button, so all four keep their designer visibility and
            ' position.
            Case MsgBoxStyle.Question : ' ignore

            Case Else '  MsgBoxStyle.OKOnly
                Me.MsgResult = MsgBoxResult.Ok
                Me.cmdYes.Visible = False
                Me.cmdNo.Visible = False
                Me.cmdCancel.Visible = False
                Me.cmdOK.BackColor = FromOle(RGB(252, 252, 253))
                Me.cmdOK.Text = GetCustomResource("CMD_OK_STR", Me.cmdOK.Text)
                ' The single OK button is centred: (layer width - button width) \ 2.
                Me.cmdOK.Left = TwipsToPixelsX(((PixelsToTwipsX(Me.picLayer.ClientRectangle.Width) - PixelsToTwipsX(Me.cmdOK.Width)) \ 2))
        End Select

        Me.lblMsg.Text = Me.Msg
        Me.lblMsg.BackColor = Color.Transparent

        ' The late-bound result is assigned to the Bitmap without a cast because Option Strict is
        ' Off.
        bmpTemp = My.Resources.ResourceManager.GetObject("bmpLOGO")
        Me.picLogo.Image = bmpTemp
    End Sub
End Class
