' A maintenance form that talks to a device through PortWR. It reads a block of counters into
' MyMaintMem and the txtMaintMem boxes, lets the user zero chosen counters and send them back,
' reads and writes two 12-byte identifiers, and saves a text report to a chosen folder. The
' MaintMemCurValChange flag links cmdRead_Click to txtMaintMem_TextChanged: while it is set, text
' the code fills in is not treated as a user edit. A user edit forces the box to "0" and tags it
' "W", and cmdWrite_Click uses those tags to pick the counters to send. A successful read is what
' enables cmdWrite and cmdSave, and it fills the two version bytes that the write command embeds.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic

Imports Midetia.NETPortComm
Imports System.IO
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Friend Class frmStart
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' True only while the code itself is filling the counter boxes, so that
    ''' txtMaintMem_TextChanged skips its zero-and-mark logic for those changes.
    ''' </summary>
    Private MaintMemCurValChange As Boolean
    ''' <summary>
    ''' Reads every counter after a password check. The reply is decoded as consecutive 4-byte
    ''' big-endian values, and each value is shown in the box numbered k\4+1, so the value at byte
    ''' offset 0 goes to box 1 and the value at offset 4 goes to box 2.
    ''' </summary>
    Private Sub cmdRead_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRead.Click
        Dim MsgForm As New frmMsg
        Dim k As Short
        Dim RXBuff() As Byte
        Dim RetMsg As String

        MsgForm.MsgStyle = vbOKCancel
        MsgForm.Msg = "Enter password:"

        VB6.ShowForm(MsgForm, VB6.FormShowConstants.Modal, Me)

        If MsgForm.MsgResult = vbOK Then
            ' Only an exact match with the fixed string continues. A wrong entry shows a message
            ' and Cancel simply returns; in both cases nothing is sent to the device.
            If MsgForm.InputMsg <> "1B521B52" Then
                RetMsg = "Password error."
                Call ShowMsg(RetMsg, Me, vbOKOnly)
                Exit Sub
            End If
        Else
            Exit Sub
        End If

        MsgForm = Nothing

        ' Set before the boxes are cleared so that the Text = "" assignments below do not force
        ' "0" and mark every box for writing.
        MaintMemCurValChange = True

        For k = txtMaintMem.LBound To txtMaintMem.UBound    ' Azzeramento campi
            ' Copying the label's Tag back over the box's Tag drops any earlier "W" marks, so a
            ' later write sends only fields edited after this read.
            txtMaintMem(k).Tag = lblMaintMem(k).Tag
            txtMaintMem(k).Text = ""
            txtMaintMem(k).Refresh()
        Next k
        Me.Refresh()

        ' Upper bound 69 gives 70 bytes: 17 four-byte counters fill offsets 0 to 67, and the two
        ' version bytes sit at offsets 68 and 69.
        ReDim RXBuff(69)

        ' If the port call does not return SUCCESS, the boxes stay empty and the write and save
        ' buttons keep their current state. The flag is still cleared at the end.
        If PortWR(Chr(27) & "}RU", RXBuff, True) = PortCommError.SUCCESS Then
            k = 0
            With MyMaintMem
                ' The bytes are combined as b0*2^24 + b1*2^16 + b2*2^8 + b3, using Double
                ' multipliers. For example, bytes 0,1,2,3 give 65536 + 512 + 3 = 66051, which the
                ' "#,##0" format shows with a group separator.
                .nPrintChar = RXBuff(k) * 16777216.0 + RXBuff(k + 1) * 65536.0 + RXBuff(k + 2) * 256.0 + RXBuff(k + 3)
                txtMaintMem(k \ 4 + 1).Text = VB6.Format(.nPrintChar, "#,##0")
                k = k + 4
                .nPrintCharRib = RXBuff(k) * 16777216.0 + RXBuff(k + 1) * 65536.0 + RXBuff(k + 2) * 256.0 + RXBuff(k + 3)
                txtMaintMem(k \ 4 + 1).Text = VB6.Format(.nPrintCharRib, "#,##0")
                k = k + 4
                .nLF = RXBuff(k) * 16777216.0 + RXBuff(k + 1) * 65536.0 + RXBuff(k + 2) * 256.0 + RXBuff(k + 3)
                txtMaintMem(k \ 4 + 1).Text = VB6.Format(.nLF, "#,##0")
                k = k + 4
                .nInsDoc = RXBuff(k) * 16777216.0 + RXBuff(k + 1) * 65536.0 + RXBuff(k + 2) * 256.0 + RXBuff(k + 3)
                txtMaintMem(k \ 4 + 1).Text = VB6.Format(.nInsDoc, "#,##0")
                k = k + 4
                .nCoverOpen = RXBuff(k) * 16777216.0 + RXBuff(k + 1) * 65536.0 + RXBuff(k + 2) * 256.0 + RXBuff(k + 3)
                txtMaintMem(k \ 4 + 1).Text = VB6.Format(.nCoverOpen, "#,##0")
                k = k + 4
                .nPaperJam = RXBuff(k) * 16777216.0 + RXBuff(k + 1) * 65536.0 + RXBuff(k + 2) * 256.0 + RXBuff(k + 3)
                txtMaintMem(k \ 4 + 1).Text = VB6.Format(.nPaperJam, "#,##0")
                k = k + 4
                .nFrontScan = RXBuff(k) * 16777216.0 + RXBuff(k + 1) * 65536.0 + RXBuff(k + 2) * 256.0 + RXBuff(k + 3)
                txtMaintMem(k \ 4 + 1).Text = VB6.Format(.nFrontScan, "#,##0")
                k = k + 4
                .nBackScan = RXBuff(k) * 16777216.0 + RXBuff(k + 1) * 65536.0 + RXBuff(k + 2) * 256.0 + RXBuff(k + 3)
                txtMaintMem(k \ 4 + 1).Text = VB6.Format(.nBackScan, "#,##0")
                k = k + 4
                .tFrontScan = RXBuff(k) * 16777216.0 + RXBuff(k + 1) * 65536.0 + RXBuff(k + 2) * 256.0 + RXBuff(k + 3)
                txtMaintMem(k \ 4 + 1).Text = VB6.Format(.tFrontScan, "#,##0")
                k = k + 4
                .tBackScan = RXBuff(k) * 16777216.0 + RXBuff(k + 1) * 65536.0 + RXBuff(k + 2) * 256.0 + RXBuff(k + 3)
                txtMaintMem(k \ 4 + 1).Text = VB6.Format(.tBackScan, "#,##0")
                k = k + 4
                .nHourOn = RXBuff(k) * 16777216.0 + RXBuff(k + 1) * 65536.0 + RXBuff(k + 2) * 256.0 + RXBuff(k + 3)
                txtMaintMem(k \ 4 + 1).Text = VB6.Format(.nHourOn, "#,##0")
                k = k + 4
                .nHourStandBy = RXBuff(k) * 16777216.0 + RXBuff(k + 1) * 65536.0 + RXBuff(k + 2) * 256.0 + RXBuff(k + 3)
                txtMaintMem(k \ 4 + 1).Text = VB6.Format(.nHourStandBy, "#,##0")
                k = k + 4
                .nPowerOn = RXBuff(k) * 16777216.0 + RXBuff(k + 1) * 65536.0 + RXBuff(k + 2) * 256.0 + RXBuff(k + 3)
                txtMaintMem(k \ 4 + 1).Text = VB6.Format(.nPowerOn, "#,##0")
                k = k + 4
                ' The CMC7 counter at offset 52 (box slot 14) gets no box of its own. Box 15 shows
                ' the sum of this counter and the E13B counter, for example 1200 + 300 displays as
                ' 1,500.
                .nRdMicrCMC7 = RXBuff(k) * 16777216.0 + RXBuff(k + 1) * 65536.0 + RXBuff(k + 2) * 256.0 + RXBuff(k + 3)
                k = k + 4
                .nRdMicrE13B = RXBuff(k) * 16777216.0 + RXBuff(k + 1) * 65536.0 + RXBuff(k + 2) * 256.0 + RXBuff(k + 3)
                txtMaintMem(k \ 4 + 1).Text = VB6.Format(.nRdMicrCMC7 + .nRdMicrE13B, "#,##0")
                k = k + 4
                ' The same pairing applies here: the H counter at offset 60 (slot 16) is not
                ' shown, and box 17 displays the sum of the H and V counters.
                .nWrRdHMagn = RXBuff(k) * 16777216.0 + RXBuff(k + 1) * 65536.0 + RXBuff(k + 2) * 256.0 + RXBuff(k + 3)
                k = k + 4
                .nWrRdVMagn = RXBuff(k) * 16777216.0 + RXBuff(k + 1) * 65536.0 + RXBuff(k + 2) * 256.0 + RXBuff(k + 3)
                txtMaintMem(k \ 4 + 1).Text = VB6.Format(.nWrRdHMagn + .nWrRdVMagn, "#,##0")
                k = k + 4

                ' The version bytes are stored in reply order, and cmdWrite_Click sends them back
                ' reversed: Version(1) first, then Version(0).
                .Version(0) = RXBuff(k)
                .Version(1) = RXBuff(k + 1)
            End With

            ' The buttons are enabled only after a successful read, so MyMaintMem.Version holds
            ' values from the device before a write can embed them.
            cmdWrite.Enabled = True
            cmdSave.Enabled = True
        End If

        MaintMemCurValChange = False
    End Sub

    ''' <summary>
    ''' Reads a 12-byte identifier, decodes it as UTF-8 and cuts it at the first NUL. A reply of
    ''' "AB12" followed by eight NULs displays "AB12"; a reply with no NUL keeps all 12 characters.
    ''' </summary>
    Private Sub cmdReadFactoryID_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdReadFactoryID.Click
        Dim ByteToStr As New System.Text.UTF8Encoding
        Dim RXBuff() As Byte
        Dim OutStr As String
        Dim i As Integer

        txtFactoryID.Text = ""
        txtFactoryID.Refresh()
        ReDim RXBuff(11)

        If PortWR(Chr(27) & "}ZF", RXBuff, True) = PortCommError.SUCCESS Then
            OutStr = ByteToStr.GetString(RXBuff)
            i = InStr(1, OutStr, vbNullChar)
            If i > 0 Then
                OutStr = Strings.Left(OutStr, InStr(1, OutStr, vbNullChar) - 1)
            End If
            txtFactoryID.Text = OutStr
        End If
    End Sub

    ''' <summary>
    ''' Works the same way as the factory ID read but uses a different command, and asks for no
    ''' password.
    ''' </summary>
    Private Sub cmdReadID_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdReadID.Click
        Dim ByteToStr As New System.Text.UTF8Encoding
        Dim RXBuff() As Byte
        Dim OutStr As String
        Dim i As Integer

        txtID.Text = ""
        txtID.Refresh()
        ReDim RXBuff(11)

        If PortWR(Chr(27) & "}ZU", RXBuff, True) = PortCommError.SUCCESS Then
            OutStr = ByteToStr.GetString(RXBuff)
            i = InStr(1, OutStr, vbNullChar)
            If i > 0 Then
                OutStr = Strings.Left(OutStr, InStr(1, OutStr, vbNullChar) - 1)
            End If
            txtID.Text = OutStr
        End If
    End Sub

    ''' <summary>
    ''' Sends the counters the user zeroed, after a password check that uses a different fixed
    ''' string than the read. Each command holds the two version bytes, the box index as one
    ''' character and five NULs. The box's text itself is not part of the command.
    ''' </summary>
    Private Sub cmdWrite_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdWrite.Click
        Dim A As Short
        Dim MsgForm As New frmMsg
        Dim TXBuff() As Byte
        Dim RetMsg As String

        MsgForm.MsgStyle = vbOKCancel
        MsgForm.Msg = "Enter password:"

        VB6.ShowForm(MsgForm, VB6.FormShowConstants.Modal, Me)

        If MsgForm.MsgResult = vbOK Then
            If MsgForm.InputMsg <> "1B571B57" Then
                RetMsg = "Password error."
                Call ShowMsg(RetMsg, Me, vbOKOnly)
                Exit Sub
            End If
        Else
            Exit Sub
        End If

        MsgForm = Nothing

        For A = txtMaintMem.LBound To txtMaintMem.UBound
            ' "W" is set only by txtMaintMem_TextChanged. Boxes that were never edited keep their
            ' label Tag and are skipped.
            If txtMaintMem(A).Tag = "W" Then  'campo modificato
                If PortWR(Chr(27) & "}WU" & Chr(MyMaintMem.Version(1)) & Chr(MyMaintMem.Version(0)) & Chr(A) & vbNullChar & vbNullChar & vbNullChar & vbNullChar & vbNullChar, TXBuff, False) = PortCommError.SUCCESS Then
                End If
                ' The Tag is restored whatever PortWR returned, so each marked field is sent once
                ' per edit.
                txtMaintMem(A).Tag = lblMaintMem(A).Tag
            End If
        Next A
    End Sub

    ''' <summary>
    ''' Writes the factory ID after the same password check as the counter write. The text is padded
    ''' with NULs up to 12 characters, so "AB12" becomes "AB12" plus eight NULs. Text already 12
    ''' characters or longer is sent as it is.
    ''' </summary>
    Private Sub cmdWriteFactoryID_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdWriteFactoryID.Click
        Dim TxtBuff As String
        Dim TXBuff() As Byte
        Dim MsgForm As New frmMsg
        Dim RetMsg As String

        MsgForm.MsgStyle = vbOKCancel
        MsgForm.Msg = "Enter password:"

        VB6.ShowForm(MsgForm, VB6.FormShowConstants.Modal, Me)

        If MsgForm.MsgResult = vbOK Then
            If MsgForm.InputMsg <> "1B571B57" Then
                RetMsg = "Password error."
                Call ShowMsg(RetMsg, Me, vbOKOnly)
                Exit Sub
            End If
        Else
            Exit Sub
        End If

        MsgForm = Nothing

        TxtBuff = txtFactoryID.Text
        Do While Len(TxtBuff) < 12
            TxtBuff = TxtBuff & vbNullChar
        Loop

        If PortWR(Chr(27) & "}IF" & TxtBuff, TXBuff, False) = PortCommError.SUCCESS Then
        End If
    End Sub

    ''' <summary>
    ''' Pads and sends the user ID the same way, without a password prompt.
    ''' </summary>
    Private Sub cmdWriteID_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdWriteID.Click
        Dim TxtBuff As String
        Dim TXBuff() As Byte

        TxtBuff = txtID.Text
        Do While Len(TxtBuff) < 12
            TxtBuff = TxtBuff & vbNullChar
        Loop

        If PortWR(Chr(27) & "}IU" & TxtBuff, TXBuff, False) = PortCommError.SUCCESS Then
        End If
    End Sub

    ''' <summary>
    ''' One-time setup: single-instance check, executable path, language library and colours, and
    ''' caption localization.
    ''' </summary>
    Private Sub frmStart_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim i As Short
        Dim primaryLangId As Integer
        Dim RetMsg As String
        Dim BmpLogo As Bitmap

        ' --------------------------------------------------
        ' Inizializzazioni
        ' --------------------------------------------------

        If UBound(Process.GetProcessesByName(Process.GetCurrentProcess.ProcessName)) > 0 Then 'istanza già attiva
            ' GetProcessesByName includes this process, so an upper bound above 0 means at least
            ' one other copy with the same name is running.
            Me.Close()
            Exit Sub
        End If

        ' Calcola il percorso dell'.exe
        MyPath = My.Application.Info.DirectoryPath
        ' A trailing backslash is ensured so that the DLL file names can be appended directly.
        If Mid$(MyPath, Len(MyPath), 1) <> "\" Then MyPath = MyPath & "\"

        Me.Text = My.Application.Info.Title

        ' ------------------------------ Lib. multilingua
        primaryLangId = GetUserDefaultUILanguage() And &H3FF
        ' Masking with &H3FF keeps the primary-language bits of the UI language ID; for example,
        ' &H0409 And &H3FF gives &H009.
        If primaryLangId = LANG_ITALIAN Then
            hLangLibInst = LoadLibrary(MyPath & "ITALang.dll")
        Else
            hLangLibInst = LoadLibrary(MyPath & "USALang.dll")
        End If

        ' A failed load only shows the Win32 error code from Err.LastDllError, and start-up
        ' continues.
        If hLangLibInst = IntPtr.Zero Then
            RetMsg = "Error " & Err.LastDllError & " loading library."
            Call ShowMsg(RetMsg, Me, vbOKOnly)
        End If

        BmpLogo = My.Resources.ResourceManager.GetObject("bmpLOGO")
        picLogo.Image = BmpLogo

        lblHelp.BackColor = System.Drawing.Color.Transparent

        ' RGB packs the components into an OLE colour value, and FromOle converts that value into
        ' a .NET Color.
        Me.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(203, 198, 194))
        sbStart.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(203, 198, 194))
        picLayer1.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(252, 252, 253))
        frmMaintMem.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(252, 252, 253))
        frmID.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(252, 252, 253))
        txtID.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(252, 252, 253))
        frmMaintMemCurVal.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(252, 252, 253))

        For i = txtMaintMem.LBound To txtMaintMem.UBound
            txtMaintMem(i).BackColor = System.Drawing.ColorTranslator.FromOle(RGB(252, 252, 253))
            lblMaintMem(i).BackColor = System.Drawing.Color.Transparent
        Next i
        ' Replaces the captions in the whole control tree under picLayer1 with text from the
        ' language resources.
        GetCtlCaption(picLayer1)

        MaintMemCurValChange = False
        ' Version is sized to two elements here because cmdRead_Click writes indexes 0 and 1 into
        ' it.
        ReDim MyMaintMem.Version(1)
    End Sub

    ''' <summary>
    ''' Recursively localizes captions. Only a GroupBox, Button or Label with non-empty text is
    ''' changed, matched by exact type name. Its Tag, upper-cased with "_STR" appended, is the
    ''' resource key; a Tag of "cmdRead" gives the key "CMDREAD_STR". The current text is passed as
    ''' the fallback.
    ''' </summary>
    Private Sub GetCtlCaption(ByRef Ctl As Control)
        Dim MyCtl As Control

        Select Case Ctl.GetType.ToString
            Case "System.Windows.Forms.GroupBox", "System.Windows.Forms.Button", "System.Windows.Forms.Label"
                If Ctl.Text.Length > 0 Then
                    Ctl.Text = GetCustomResource(Ctl.Tag.ToString.ToUpper & "_STR", Ctl.Text)
                End If
        End Select

        ' Recursing into every child lets controls nested inside group boxes or panels be reached.
        If Ctl.HasChildren Then
            For Each MyCtl In Ctl.Controls
                GetCtlCaption(MyCtl)
            Next
        End If
    End Sub

    Private Sub frmStart_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Releases the handle that frmStart_Load obtained from LoadLibrary.
        Call FreeLibrary(hLangLibInst)
    End Sub

    Private Sub txtMaintMem_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtMaintMem.TextChanged
        Dim Index As Short = txtMaintMem.GetIndex(CType(eventSender, System.Windows.Forms.TextBox))
        ' Setting Text to "0" raises this event again. On that second pass the text is already
        ' "0", so the check below stops any further re-entry and only the tag is set.
        If Not MaintMemCurValChange Then
            If txtMaintMem(Index).Text <> "0" Then
                txtMaintMem(Index).Text = "0"
            End If
            txtMaintMem(Index).Tag = "W"

            ' For a combined box (label Tag "nRdMicr" or "nWrRdMagn"), the hidden slot just before
            ' it is marked too, so zeroing box 15 writes both slot 14 and slot 15.
            If lblMaintMem(Index).Tag = "nRdMicr" Or lblMaintMem(Index).Tag = "nWrRdMagn" Then
                txtMaintMem(Index - 1).Tag = "W"
            End If

        End If
    End Sub

    ''' <summary>
    ''' Builds a report file name from the factory ID and the current time, then writes firmware
    ''' details and the visible counter values into that file.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Dim fs As FileStream
        Dim s As StreamWriter
        Dim dim_str As String
        Dim tempo As DateTime
        Dim i As Integer
        Dim utfCnv As New System.Text.UTF8Encoding
        Dim RxBuff() As Byte
        Dim rxstr As String = ""

        tempo = System.DateTime.Now

        FolderBrowserDialog1.Description = "Select the folder where you want to save the file."
        If FolderBrowserDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then

            Me.Refresh()
            ReDim RxBuff(11)

            ' If this read fails, rxstr stays "" and the file name becomes "PR2__" followed by the
            ' time fields.
            If PortWR(Chr(27) & "}ZF", RxBuff, True) = PortCommError.SUCCESS Then

                rxstr = utfCnv.GetString(RxBuff)
                If rxstr.IndexOf(ControlChars.NullChar) <> -1 Then rxstr = rxstr.Substring(0, rxstr.IndexOf(ControlChars.NullChar))
                txtFactoryID.Text = rxstr

            End If

            ' The file name pattern is PR2_id_day_month_year_hour_minute.txt with no zero padding,
            ' so minute 5 appears as "5".
            dim_str = "PR2_" & rxstr & "_" & System.DateTime.Now.Day.ToString & "_" & System.DateTime.Now.Month.ToString & _
                     "_" & System.DateTime.Now.Year.ToString & "_" & System.DateTime.Now.Hour.ToString & "_" & _
                       System.DateTime.Now.Minute.ToString + ".txt"

            Try
                ' File.CreateText replaces any existing file with the same name, so saving twice
                ' within the same minute overwrites the first report.
                s = File.CreateText(FolderBrowserDialog1.SelectedPath & "\" & dim_str)

                '--------------------------------------------------------------

                ReDim RxBuff(99)

                If PortWR(Chr(27) & "}a", RxBuff, True) = PortCommError.SUCCESS Then

                    rxstr = utfCnv.GetString(RxBuff)
                    s.WriteLine()
                    ' For a reply such as "}aR1;V2;PNS123;", the release is the text between "}a"
                    ' and the first ";" ("R1"), and the version is the text between the first and
                    ' second ";" ("V2"). The PNS field ("PNS123") is added only when ";PNS"
                    ' appears within the first 30 characters.
                    If rxstr.IndexOf(";PNS", 0, 30) <> -1 Then
                        s.WriteLine("FW REL. " & rxstr.Substring(rxstr.IndexOf("}a") + 2, rxstr.IndexOf(";") - rxstr.IndexOf("}") - 2) & _
                                    " VER. " & rxstr.Substring(rxstr.IndexOf(";") + 1, rxstr.IndexOf(";", rxstr.IndexOf(";") + 1) - rxstr.IndexOf(";") - 1) & " " & _
                                    rxstr.Substring(rxstr.IndexOf(";PNS") + 1, rxstr.IndexOf(";", rxstr.IndexOf(";PNS") + 1) - rxstr.IndexOf(";PNS") - 1))
                    Else
                        s.WriteLine("FW REL. " & rxstr.Substring(rxstr.IndexOf("}a") + 2, rxstr.IndexOf(";") - rxstr.IndexOf("}") - 2) & _
                                    " VER. " & rxstr.Substring(rxstr.IndexOf(";") + 1, rxstr.IndexOf(";", rxstr.IndexOf(";") + 1) - rxstr.IndexOf(";") - 1))
                    End If

                    '--------------------------------------------------------------
                    ReDim RxBuff(8999) 'viene letta solo la risposta!

                    Dim pc As PortCommError = PortWR("", RxBuff, True)

                    Me.sbStart.Items("sbREPLY").Text = ""

                End If

                s.WriteLine()
                ' The section header reuses the localized caption of frmMaintMemCurVal.
                s.WriteLine(frmMaintMemCurVal.Text & ":")
                s.WriteLine()

                For i = lblMaintMem.LBound To lblMaintMem.UBound
                    ' Only visible labels are written, each paired with the text its box shows
                    ' now; a zeroed box that has not been written yet still shows "0".
                    If lblMaintMem(i).Visible = True Then
                        s.WriteLine(lblMaintMem(i).Text & ": " & txtMaintMem(i).Text)
                    End If
                Next i

                s.Close()

                sbStart.Items("sbINFO").Text = dim_str & " OK"
            Catch ex As Exception
                ' A failure while creating or writing the file shows the full path and the
                ' exception message, and the status text is not updated.
                Call ShowMsg(FolderBrowserDialog1.SelectedPath & "\" & dim_str & "error:" & ControlChars.NewLine & ex.Message, Me, vbOKOnly)
            End Try
        End If


    End Sub

End Class
