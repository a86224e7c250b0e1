' Drives a passbook printer from the start form: a magnetic stripe read and write, three zoom menu
' items, and option-button groups whose choices are saved to an INI file named after the assembly
' under MyPath. The read and write handlers follow the same order. They block re-entry, reset the
' status bar, apply default settings, reset and check the document feeder, read PASSBOOK_H_V from
' the INI, and set up the vertical or horizontal stripe from op_out.strip. Only then do they call
' MagnRead or MagnWrite, report the code through Demo_Getrc, optionally trace it, and call
' PrtOutput(cha, FRONT_SLOT). PASSBOOK_H_V is written by optPassbookHorVert_CheckedChanged, so the
' last option chosen decides whether the read and write run in RFID mode. Module-level state such
' as rc, cha, magnh, magnv, ream and ZoomMode is shared by these handlers.
Option Strict Off
Option Explicit On
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Partial Friend Class frmStart
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Reads the stripe into ReadStr, shows the first ream.ll characters in sbLAST, writes that
    ''' status text to Output_File, calls PrtOutput, and in RFID mode also shows the data in a
    ''' message box.
    ''' </summary>
    Private Sub Magnetic_Read_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Magnetic_Read.Click
        Dim ReadStr As String
        Dim status As Integer
        Dim st As Short
        Dim vertical As String
        Dim res As Integer
        Dim sValue, sEntry, sSect As String

        ' The wait cursor doubles as a busy flag: a click while an operation is running finds the
        ' cursor not at Default and does nothing. Every exit below restores Default, so any new
        ' exit path must do the same or the button stops responding.
        If Me.Cursor = Cursors.Default Then

            Me.Cursor = Cursors.WaitCursor

            ' file delle stampe
            Output_File = MyPath & "Magnetic Result.txt"

            ' Init status bar
            sbStart.Items("sbINFO").Text = "Starting..."
            sbStart.Items("sbREPLY").Text = ""
            sbStart.Items("sbLAST").Text = ""
            sbStart.Refresh()

            ' Set default
            st = PrtSet(cha, set1)
            If CheckCommErr(st) Then
                'si e' verificato un errore bloccante
                ' esco senza fare niente
                Me.Cursor = Cursors.Default
                ' The status bar is left showing "Starting..." on this path.
                Exit Sub
            End If

            ' Set print mode (passbook)
            PrtADF(cha, DOC_FEEDER_TYPE.ADF_RESET)
            ' chiede lo stato del carrello
            If PrtGetADFStatus(cha, status) = 0 Then
                ' c'e' stipso
                If status <> 0 Then
                    ' no, c'e' stipso: errore
                    sbStart.Items("sbINFO").Text = "ADF error"
                    ' Reached only when the status query itself returned 0 and reported a nonzero
                    ' status; if PrtGetADFStatus fails, the handler carries on with the stripe
                    ' setup.
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
            End If

            ' Horizontal Data

            ' scrittura sul/dal passbook

            ' Get magnetic ribbon wishied position
            'orizzontal per la verticale
            'imposto la risoluzione a 16
            magnh.ty = 2
            ' magnh is filled on every run, but MagnSetH receives it only when op_out.strip is 3.
            magnh.di = 0
            magnh.du = 0
            magnh.re = 16
            magnh.eos = 0
            magnh.wi = 200

            ' ReadStr is preallocated as 32 null characters to serve as the API buffer.
            ' GetPrivateProfileString returns the count of characters copied, so Left(ReadStr,
            ' res) drops the padding: an entry of RFID gives res = 4 and vertical = "RFID", while
            ' a missing key falls back to "V" with res = 1.
            ReadStr = StrDup(32, Chr(0))
            sSect = "MAG_REC"
            sEntry = "PASSBOOK_H_V"
            sValue = "V"
            res = GetPrivateProfileString(sSect, sEntry, sValue, ReadStr, Len(ReadStr), MyPath & My.Application.Info.AssemblyName & ".INI")
            vertical = Microsoft.VisualBasic.Left(ReadStr, res)

            ' op_out.strip selects the setup: 1 and 2 call MagnSetV with magnv.ret = 16, and 3
            ' calls MagnSetH. For 2, magnv.den is 0 in RFID mode and 2 otherwise.
            If op_out.strip = 1 Then
                magnv.ret = 16
                magnv.den = 0
                rc = MagnSetV(cha, magnv)
            ElseIf op_out.strip = 2 Then
                magnv.ret = 16
                If vertical = "RFID" Then
                    '16 richiede fermata cartuccia alla matericola
                    magnv.den = 0
                Else
                    '3 cartuccia sempre all'interno
                    magnv.den = 2
                End If
                rc = MagnSetV(cha, magnv)
            ElseIf op_out.strip = 3 Then
                rc = MagnSetH(cha, magnh)
            End If

            ' A nonzero setup code stops the handler before any read; Demo_Getrc turns the code
            ' into the text shown in sbREPLY.
            If rc <> 0 Then
                ' si e' verificato un errore
                ' scrive sulla statusbar
                sbStart.Items("sbINFO").Text = ""
                sbStart.Items("sbREPLY").Text = Demo_Getrc(rc)
                Me.Cursor = Cursors.Default
                ' esce
                Exit Sub
            Else
                ' scrive sullastatusvbar
                sbStart.Items("sbINFO").Text = "Waiting..."
                sbStart.Refresh()
            End If

            ' recupera le impostazioni
            ReadStr = New String(" "c, 110)
            ' ReadStr becomes 110 spaces and ream.ll is set to 110 before MagnRead. After the
            ' call, ream.ll is taken as the number of characters to show, through Left(ReadStr,
            ' ream.ll).
            ream.ll = 110
            rc = MagnRead(cha, ReadStr, ream)

            ' scrive sullastatusvbar
            sbStart.Items("sbINFO").Text = ""
            sbStart.Refresh()

            ' Tracing happens only when FInfo.Trace is 1; the message is a blank line followed by
            ' the MagnRead return code, handed to Write_TraceFile for Pr2E_Demo_TraceFile.dbg.
            If Variabili.FInfo.Trace = 1 Then
                Trace_File.Trace_Msg = " " & vbCrLf
                Trace_File.Trace_Msg = Trace_File.Trace_Msg & "- MAGNETICREAD Function exit with value = "
                Trace_File.Trace_Msg = Trace_File.Trace_Msg & Val(CStr(rc)) & vbCrLf
                '  scrive il buffer in TraceFile
                Trace_File.Write_TraceFile("Pr2E_Demo_TraceFile.dbg", Trace_File.Trace_Msg)
            End If

            ' sbREPLY shows the MagnRead code whether it succeeded or failed.
            sbStart.Items("sbREPLY").Text = Demo_Getrc(rc)
            sbStart.Refresh()

            ' Both branches call PrtOutput(cha, FRONT_SLOT) before returning. Its code replaces
            ' the read code in rc and is not displayed.
            If rc <> 0 Then
                ' si e' verificato un errore
                ' scrive il buffer su stampante
                rc = PrtOutput(cha, FRONT_SLOT)
                Me.Cursor = Cursors.Default
                Exit Sub
            Else
                If Len(ReadStr) = 0 Then
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
                ' scrive sulla statusbar
                sbStart.Items("sbLAST").Text = "Result: " & Microsoft.VisualBasic.Left(ReadStr, ream.ll)
                ' The file receives the status bar text including the "Result: " prefix, so each
                ' line written to Output_File starts with it.
                sbStart.Refresh()
                ' scrive sul file Output_File
                Variabili.Write_File(Output_File, sbStart.Items("sbLAST").Text)

                ' scrive il buffer su stampante
                rc = PrtOutput(cha, FRONT_SLOT)
                ' In RFID mode the data is shown in a modal message after PrtOutput has already
                ' been called.
                If vertical = "RFID" Then
                    Dim RFIDMsg As String
                    RFIDMsg = "RFID reading result:" & vbCrLf & Microsoft.VisualBasic.Left(ReadStr, ream.ll)
                    PublicFunc.ShowMsg(RFIDMsg, Me, MsgBoxStyle.OkOnly)
                End If
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
        End If
    End Sub


    ''' <summary>
    ''' Uses the same guard, settings, feeder check and stripe setup as the read handler. The data
    ''' comes from Magn_Numbers, or from frmRFIDStr when the box is empty in RFID mode.
    ''' </summary>
    Private Sub Magnetic_Write_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Magnetic_Write.Click
        Dim WriteStr, sValue, sEntry, sSect As String
        Dim status As Integer
        Dim st As Short
        Dim res As Integer
        Dim vertical As String


        If Me.Cursor = Cursors.Default Then

            Me.Cursor = Cursors.WaitCursor


            ' Init status bar
            sbStart.Items("sbINFO").Text = "Starting..."
            sbStart.Items("sbREPLY").Text = ""
            sbStart.Items("sbLAST").Text = ""
            sbStart.Refresh()

            ' Set default
            st = PrtSet(cha, set1)
            If CheckCommErr(st) Then
                'si e' verificato un errore bloccante
                ' esco senza fare niente
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            ' Set print mode (passbook)
            PrtADF(cha, DOC_FEEDER_TYPE.ADF_RESET)
            ' chiede lo stato del carrello
            If PrtGetADFStatus(cha, status) = 0 Then
                ' c'e' stipso
                If status <> 0 Then
                    ' no, c'e' stipso: errore
                    sbStart.Items("sbINFO").Text = "ADF error"
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
            End If

            sSect = "MAG_REC"
            sEntry = "PASSBOOK_H_V"
            sValue = "V"
            ' WriteStr first serves as the 32-character INI buffer and is then overwritten with
            ' the user data.
            WriteStr = StrDup(32, Chr(0))
            res = GetPrivateProfileString(sSect, sEntry, sValue, WriteStr, Len(WriteStr), MyPath & My.Application.Info.AssemblyName & ".INI")
            vertical = Microsoft.VisualBasic.Left(WriteStr, res)

            ' magnetic data to write
            WriteStr = Magn_Numbers.Text

            ' frmRFIDStr is shown modally (style 1) with this form as owner, and its RFIDStr value
            ' becomes the data. Me.Refresh repaints the form once the dialog closes.
            If Len(WriteStr) = 0 And vertical = "RFID" Then
                VB6.ShowForm(frmRFIDStr, 1, Me)
                WriteStr = frmRFIDStr.RFIDStr
                Me.Refresh()
            End If

            ' Still empty here means either a non-RFID mode with a blank box or an empty dialog
            ' result. The handler stops before any stripe setup, so the device is never configured
            ' for an empty write.
            If Len(WriteStr) = 0 Then
                PublicFunc.ShowMsg("No data to write." & vbCrLf & "Please insert some data and retry.", Me, MsgBoxStyle.OkOnly)
                Me.Cursor = Cursors.Default

                Exit Sub
            End If

            ' Get magnetic ribbon wishied position
            magnh.ty = 2
            ' As in the read handler, these magnh values are used only when op_out.strip is 3.
            magnh.di = 0
            magnh.du = 0
            magnh.re = 16
            magnh.eos = 0
            magnh.wi = 200
            ' scrittura sul/dal passbook
            ' scrive orizzontale
            If op_out.strip = 1 Then
                ' The strip and density choice matches Magnetic_Read_Click, so a change in one
                ' handler normally belongs in the other too.
                magnv.ret = 16
                magnv.den = 0
                rc = MagnSetV(cha, magnv)
            ElseIf op_out.strip = 2 Then
                magnv.ret = 16
                If vertical = "RFID" Then
                    '16 richiede fermata cartuccia alla matericola
                    magnv.den = 0
                Else
                    '3 cartuccia sempre all'interno
                    magnv.den = 2
                End If
                rc = MagnSetV(cha, magnv)
            ElseIf op_out.strip = 3 Then
                rc = MagnSetH(cha, magnh)
            End If

            ' A setup failure ends the handler before MagnWrite, with the decoded code in sbREPLY.
            If rc <> 0 Then
                ' si e' verificato un errore
                ' scrive sulla statusbar
                sbStart.Items("sbINFO").Text = ""
                sbStart.Items("sbREPLY").Text = Demo_Getrc(rc)
                Me.Cursor = Cursors.Default
                ' esce
                Exit Sub
            Else
                ' scrive sullastatusvbar
                sbStart.Items("sbINFO").Text = "Waiting..."
                sbStart.Refresh()
            End If


            ' MagnWrite receives the text and its length as counted by Len; a 20-character entry
            ' passes 20.
            rc = MagnWrite(cha, WriteStr, Len(WriteStr))

            ' scrive sullastatusvbar
            sbStart.Items("sbINFO").Text = ""
            sbStart.Refresh()

            ' Same trace format as the read handler, under a MAGNETICWRITE label.
            If Variabili.FInfo.Trace = 1 Then
                Trace_File.Trace_Msg = " " & vbCrLf
                Trace_File.Trace_Msg = Trace_File.Trace_Msg & "------ MAGNETICWRITE Function exit with value = "
                Trace_File.Trace_Msg = Trace_File.Trace_Msg & Val(CStr(rc)) & vbCrLf
                '  scrive il buffer in TraceFile
                Trace_File.Write_TraceFile("Pr2E_Demo_TraceFile.dbg", Trace_File.Trace_Msg)
            End If

            ' Unlike the read path, there is no branch on rc: PrtOutput runs whether or not the
            ' write succeeded.
            sbStart.Items("sbREPLY").Text = Demo_Getrc(rc)


            ' scrive il buffer su stampante
            rc = PrtOutput(cha, FRONT_SLOT)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
    End Sub


    ''' <summary>
    ''' Sets ZoomMode, then places a zoom box under the current pointer in every picAcqImg element
    ''' from LBound to UBound.
    ''' </summary>
    Public Sub mnuSelect_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSelect.Click
        Dim index As Short
        Dim Temp_Point As Point

        ZoomMode = ZOOM_MODE.ZoomSel

        ' get the position of the mouse and set the zoom box accordingly
        For index = picAcqImg.LBound() To picAcqImg.UBound()
            ' PointToClient converts the screen pointer position into this box's coordinates. With
            ' the pointer at screen (500,300) and the box's client origin at (400,250),
            ' SetZoomBoxMP gets (100,50).
            Temp_Point = picAcqImg(index).PointToClient(Windows.Forms.Cursor.Position)
            SetZoomBoxMP(index, Temp_Point.X, Temp_Point.Y)
        Next

    End Sub

    ''' <summary>
    ''' Same as mnuSelect_Click except that ZoomMode becomes ZoomIn.
    ''' </summary>
    Public Sub mnuZoomIn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuZoomIn.Click
        Dim index As Short
        Dim Temp_Point As Point

        ZoomMode = ZOOM_MODE.ZoomIn

        ' get the position of the mouse and set the zoom box accordingly
        For index = picAcqImg.LBound() To picAcqImg.UBound()
            Temp_Point = picAcqImg(index).PointToClient(Windows.Forms.Cursor.Position)
            SetZoomBoxMP(index, Temp_Point.X, Temp_Point.Y)
        Next

    End Sub

    ''' <summary>
    ''' Same as mnuSelect_Click except that ZoomMode becomes ZoomOut.
    ''' </summary>
    Public Sub mnuZoomOut_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuZoomOut.Click
        Dim index As Short
        Dim Temp_Point As Point

        ZoomMode = ZOOM_MODE.ZoomOut

        ' get the position of the mouse and set the zoom box accordingly
        For index = picAcqImg.LBound() To picAcqImg.UBound()
            Temp_Point = picAcqImg(index).PointToClient(Windows.Forms.Cursor.Position)
            SetZoomBoxMP(index, Temp_Point.X, Temp_Point.Y)
        Next

    End Sub


    ''' <summary>
    ''' CheckedChanged fires for the button being cleared and for the one being set; the Checked
    ''' test lets only the newly selected button act. With Option Strict Off, eventSender.Checked is
    ''' resolved at run time. The Tag is saved as DOC_PRINT/BC_TYPE.
    ''' </summary>
    Private Sub optBCType_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optBCType.CheckedChanged
        Dim sValue, sEntry, sSect As String
        Dim Index As Short

        If eventSender.Checked Then
            Index = optBCType.GetIndex(eventSender)
            sSect = "DOC_PRINT"
            sEntry = "BC_TYPE"
            sValue = optBCType(Index).Tag
            WritePrivateProfileString(sSect, sEntry, sValue, MyPath & My.Application.Info.AssemblyName & ".INI")

            ' The Code128 charset frame is enabled only for a CODE128 tag.
            If optBCType(Index).Tag = "CODE128" Then
                frmCode128Charset.Enabled = True
            Else
                frmCode128Charset.Enabled = False
            End If

            ' Loads a sample of the length each type expects: 12 digits for UPCA, 8 for UPCE and
            ' EAN8, 13 for EAN13, and 20 for the others. A tag not listed here leaves txtBCString
            ' as it was.
            Select Case optBCType(Index).Tag
                Case "UPCA"
                    txtBCString.Text = "012345678901"
                Case "UPCE"
                    txtBCString.Text = "01234567"
                Case "EAN13"
                    txtBCString.Text = "0123456789012"
                Case "CODE39"
                    txtBCString.Text = "01234567899876543210"
                Case "CODABAR"
                    txtBCString.Text = "01234567899876543210"
                Case "INTERLEAVED"
                    txtBCString.Text = "01234567899876543210"
                Case "INDUSTRIAL"
                    txtBCString.Text = "01234567899876543210"
                Case "EAN8"
                    txtBCString.Text = "01234567"
                Case "CODE128"
                    txtBCString.Text = "01234567899876543210"
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Saves the selected charset Tag as DOC_PRINT/CODE128_CHARSET; no other control changes.
    ''' </summary>
    Private Sub optCode128Charset_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optCode128Charset.CheckedChanged
        Dim sValue, sEntry, sSect As String
        Dim Index As Short

        If eventSender.Checked Then
            Index = optCode128Charset.GetIndex(eventSender)
            sSect = "DOC_PRINT"
            sEntry = "CODE128_CHARSET"
            sValue = optCode128Charset(Index).Tag
            WritePrivateProfileString(sSect, sEntry, sValue, MyPath & My.Application.Info.AssemblyName & ".INI")
        End If
    End Sub

    ''' <summary>
    ''' Nothing is written to the INI here; the only effect is enabling cmdApply.
    ''' </summary>
    Private Sub optFCIS_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optFCIS.CheckedChanged
        If eventSender.Checked Then
            Dim Index As Short = optFCIS.GetIndex(eventSender)
            cmdApply.Enabled = True
        End If
    End Sub


    ''' <summary>
    ''' Same pattern as optFCIS: a new selection only enables cmdApply.
    ''' </summary>
    Private Sub optFColor_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optFColor.CheckedChanged
        If eventSender.Checked Then
            Dim Index As Short = optFColor.GetIndex(eventSender)
            cmdApply.Enabled = True
        End If
    End Sub


    ''' <summary>
    ''' Same pattern: a new selection only enables cmdApply.
    ''' </summary>
    Private Sub optFMovement_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optFMovement.CheckedChanged
        If eventSender.Checked Then
            Dim Index As Short = optFMovement.GetIndex(eventSender)
            cmdApply.Enabled = True
        End If
    End Sub


    ''' <summary>
    ''' Same pattern: a new selection only enables cmdApply.
    ''' </summary>
    Private Sub optMICRPos_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optMICRPos.CheckedChanged
        If eventSender.Checked Then
            Dim Index As Short = optMICRPos.GetIndex(eventSender)
            cmdApply.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Same pattern: a new selection only enables cmdApply.
    ''' </summary>
    Private Sub optMICRType_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optMICRType.CheckedChanged
        If eventSender.Checked Then
            Dim Index As Short = optMICRType.GetIndex(eventSender)
            cmdApply.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Saves the Tag as MAG_REC/PASSBOOK_H_V, which the read and write handlers read, then loads
    ''' five settings from keys prefixed with the tag. Tag "H", for example, reads H_TOP with a
    ''' default of 22 and H_PASSBOOK_W with a default of 159. V and RFID share the defaults 23 and
    ''' 194 but keep separate keys.
    ''' </summary>
    Private Sub optPassbookHorVert_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optPassbookHorVert.CheckedChanged
        Dim PictureBox As Windows.Forms.PictureBox
        Dim sValue, sEntry, sSect As String
        Dim LineHMax, TopMax As Integer
        Dim Index As Short
        Dim Tag As Object


        If eventSender.Checked Then
            Index = optPassbookHorVert.GetIndex(eventSender)
            sSect = "MAG_REC"
            sEntry = "PASSBOOK_H_V"
            sValue = optPassbookHorVert(Index).Tag
            WritePrivateProfileString(sSect, sEntry, sValue, MyPath & My.Application.Info.AssemblyName & ".INI")

            Tag = optPassbookHorVert(Index).Tag
            ' For a tag other than V, RFID or H, both limits stay 0 and become the INI defaults.
            If Tag = "V" OrElse Tag = "RFID" Then
                LineHMax = 194
                TopMax = 23
            ElseIf Tag = "H" Then
                LineHMax = 159
                TopMax = 22
            End If

            ' NumericUpDown.Value throws when the number is outside the control's Minimum to
            ' Maximum, so stored INI values must fall within those bounds.
            udTop.Value = GetPrivateProfileInt("MAG_REC", optPassbookHorVert(Index).Tag & "_TOP", TopMax, MyPath & My.Application.Info.AssemblyName & ".INI")
            udLineH.Value = GetPrivateProfileInt("MAG_REC", optPassbookHorVert(Index).Tag & "_LINE_H", 42, MyPath & My.Application.Info.AssemblyName & ".INI")
            udPassbookW.Value = GetPrivateProfileInt("MAG_REC", optPassbookHorVert(Index).Tag & "_PASSBOOK_W", LineHMax, MyPath & My.Application.Info.AssemblyName & ".INI")
            ' The integer maps onto the CheckState enum: 0 is Unchecked, 1 is Checked and 2 is
            ' Indeterminate.
            chkNoMagStripe.CheckState = GetPrivateProfileInt("MAG_REC", optPassbookHorVert(Index).Tag & "_NO_MAG_STRIPE", 0, MyPath & My.Application.Info.AssemblyName & ".INI")
            udLineNumber.Value = GetPrivateProfileInt("MAG_REC", optPassbookHorVert(Index).Tag & "_LINE_NUMBER", 1, MyPath & My.Application.Info.AssemblyName & ".INI")

            ' Only pictures whose Tag matches stay visible, and RFID reuses the V picture.
            ' Choosing RFID shows the boxes tagged "V" and hides those tagged "H".
            For Each PictureBox In picPassbook
                If PictureBox.Tag = optPassbookHorVert(Index).Tag Or (PictureBox.Tag = "V" And optPassbookHorVert(Index).Tag = "RFID") Then
                    PictureBox.Visible = True
                Else
                    PictureBox.Visible = False
                End If
            Next

        End If
    End Sub


    ''' <summary>
    ''' Unlike the other groups, this one enables cmdApply1.
    ''' </summary>
    Private Sub optPNS_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optPNS.CheckedChanged
        If eventSender.Checked Then
            Dim Index As Short = optPNS.GetIndex(eventSender)
            cmdApply1.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Saves the Tag as MICR_REC/PROC_MODE. RA and RVA call cmbFormsVisible, and any other mode
    ''' hides cmbForms.
    ''' </summary>
    Private Sub optProcMode_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optProcMode.CheckedChanged
        Dim sValue, sEntry, sSect As String
        Dim Index As Short

        If eventSender.Checked Then
            Index = optProcMode.GetIndex(eventSender)
            sValue = optProcMode(Index).Tag
            sSect = "MICR_REC"
            sEntry = "PROC_MODE"
            WritePrivateProfileString(sSect, sEntry, sValue, MyPath & My.Application.Info.AssemblyName & ".INI")

            Select Case sValue
                Case "RA", "RVA"
                    cmbFormsVisible()
                Case Else
                    cmbForms.Visible = False
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Same pattern: a new selection only enables cmdApply.
    ''' </summary>
    Private Sub optRCIS_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optRCIS.CheckedChanged
        If eventSender.Checked Then
            Dim Index As Short = optRCIS.GetIndex(eventSender)
            cmdApply.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Same pattern: a new selection only enables cmdApply.
    ''' </summary>
    Private Sub optRColor_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optRColor.CheckedChanged
        If eventSender.Checked Then
            Dim Index As Short = optRColor.GetIndex(eventSender)
            cmdApply.Enabled = True
        End If
    End Sub


    ''' <summary>
    ''' Same pattern: a new selection only enables cmdApply.
    ''' </summary>
    Private Sub optRMovement_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optRMovement.CheckedChanged
        If eventSender.Checked Then
            Dim Index As Short = optRMovement.GetIndex(eventSender)
            cmdApply.Enabled = True
        End If
    End Sub
End Class
