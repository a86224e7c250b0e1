Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.IO
Partial Friend Class frmStart
    Inherits System.Windows.Forms.Form

    Private previousWindowState As System.Windows.Forms.FormWindowState

    'Event procedure for cmdProcess control.
    Private Sub cmdProcess_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdProcess.Click
        Dim sSelectedMode, sRearPresence As String
        Dim LastOperation_CMD As Short
        Dim RearPresence As Short
        Dim ADFStatus As Integer
        Dim ADFError, Ksize As Short
        Dim MICR_AUTT As Boolean

        Dim nLen, K, nK As Integer

        Dim MICR_Read, MICR_Cont, MICR_Type, MICR_Pos, MICR_kStr, Proc_Mode As String
        Dim Stato_File, Mas_Outfile As String

        ' This guards against re-entry. While a command runs the cursor is the wait cursor, and a
        ' click let through by DoEvents during the data loop leaves here without doing anything.
        If Me.Cursor Is Cursors.Default Then
        Else
            Exit Sub
        End If

        ' Every early exit must set the cursor back to Default, or the guard above blocks all
        ' later clicks.
        Me.Cursor = Cursors.WaitCursor

        '.... PRT SETTINGS
        If CheckCommErr(PrtSet(cha, set1)) Then
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        'UPGRADE_WARNING: Couldn't resolve default property of object ModeInfo(ActiveModeIdx).Name_Renamed. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        sSelectedMode = ModeInfo(ActiveModeIdx).Name_Renamed

        If sSelectedMode = "IMG_ACQ" OrElse sSelectedMode = "OPT_REC" Then
            '.... PERFORM ANALYSIS
            AnalizeBmp()

            'Reset last command result.
            'UPGRADE_WARNING: Couldn't resolve default property of object sbStart(2). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            sbStart.Items("sbREPLY").Text = ""
            'UPGRADE_WARNING: Couldn't resolve default property of object sbStart(3). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            sbStart.Items("sbLAST").Text = ""

        ElseIf sSelectedMode = "MICR_REC" Then

            'UPGRADE_WARNING: Couldn't resolve default property of object sbStart(1). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            sbStart.Items("sbINFO").Text = "Starting..."
            'UPGRADE_WARNING: Couldn't resolve default property of object sbStart(2). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            sbStart.Items("sbREPLY").Text = ""
            'UPGRADE_WARNING: Couldn't resolve default property of object sbStart(3). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            sbStart.Items("sbLAST").Text = ""
            sbStart.Refresh()

            ' Only the value 1 enables the ADF, and a missing key counts as 0.
            If GetPrivateProfileInt("SETTINGS", "ADF", 0, MyPath & My.Application.Info.AssemblyName & ".INI") = 1 Then
                PrtADF(cha, DOC_FEEDER_TYPE.ADF_SET) 'Enable ADF control.
            Else
                PrtADF(cha, DOC_FEEDER_TYPE.ADF_RESET) 'Disable ADF control.
            End If

StartMicrRead:

            ' This is reset for each document, because the ADF loop jumps back here.
            MICR_AUTT = False

            'UPGRADE_WARNING: Couldn't resolve default property of object miset.re. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            miset.re = 3
            'UPGRADE_WARNING: Couldn't resolve default property of object miset.sd. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            miset.sd = 0

            'UPGRADE_WARNING: Couldn't resolve default property of object miset.aut. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            miset.aut = 0

            ' The buffer is 32 NULs and the call returns the number of characters copied, so Left
            ' trims the padding. Longer values are truncated.
            MICR_Type = StrDup(32, Chr(0))
            nLen = GetPrivateProfileString("MICR_REC", "MICR_TYPE", "CMC7", MICR_Type, Len(MICR_Type), MyPath & My.Application.Info.AssemblyName & ".INI")
            MICR_Type = VB.Left(MICR_Type, nLen)
            ' Any other MICR_TYPE matches no case, and miset.fo keeps whatever value it had.
            Select Case MICR_Type
                Case "CMC7"
                    'UPGRADE_WARNING: Couldn't resolve default property of object miset.fo. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    miset.fo = 2
                Case "E13B"
                    'UPGRADE_WARNING: Couldn't resolve default property of object miset.fo. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    miset.fo = 1
            End Select

            ' MICR SETTINGS
            If CheckCommErr(micrset(cha, miset)) Then
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            MICR_Cont = StrDup(32, Chr(0))
            nLen = GetPrivateProfileString("PNS_SETTINGS", "PNS_SELECTED", "STD", MICR_Cont, Len(MICR_Cont), MyPath & My.Application.Info.AssemblyName & ".INI")
            MICR_Cont = VB.Left(MICR_Cont, nLen)
            ' The BPU position is joined into the key. For example, PNS_SELECTED=BPU with
            ' MICR_POS=V gives "BPU-V". A selection other than STD or a known BPU key matches no
            ' case below, and nothing is read.
            If MICR_Cont = "BPU" Then
                MICR_Pos = StrDup(32, Chr(0))
                nLen = GetPrivateProfileString("MICR_REC", "MICR_POS", "STD", MICR_Pos, Len(MICR_Pos), MyPath & My.Application.Info.AssemblyName & ".INI")
                MICR_Cont = MICR_Cont & "-" & VB.Left(MICR_Pos, nLen)
            End If

            ' sequence to acquire data for each field of the MICR...
            Select Case MICR_Cont
                Case "BPU-B" 'Bottone
                    'UPGRADE_WARNING: Couldn't resolve default property of object sbStart(1). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    sbStart.Items("sbINFO").Text = "Waiting for document..."
                    sbStart.Refresh()
                    rc = PrtInput(cha, 1) 'Inizializzazione lettura intestazione assegni

                    'UPGRADE_WARNING: Couldn't resolve default property of object sbStart(1). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    sbStart.Items("sbINFO").Text = "Reading..."
                    sbStart.Refresh()

                    'message to show during processing...
                    chars = e & "}s" 'message == "Reading..."

                    'READ MICR INTENSITIES
                    esc.fcha = 115 'return only MICR intensities...
                    esc.lcha = 0 'unused...
                    esc.ncha = 20 'maximum bytes to return from escape function...
                    esc.tim = 20000 'maximum escape function processing time...

                    ' execute DrvEscape1 function...(READ INTENSITIES)
                    rc = DrvEscape1(cha, chars, 0, bufr, esc)

                    'UPGRADE_WARNING: Couldn't resolve default property of object sbStart(1). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    sbStart.Items("sbINFO").Text = ""
                    'UPGRADE_WARNING: Couldn't resolve default property of object sbStart(2). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    sbStart.Items("sbREPLY").Text = Demo_Getrc(rc)
                    sbStart.Refresh()

                    ' Any nonzero code resets the printer and ends the command.
                    If rc Then
                        Printer_Reset()
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    End If

                    ' This skips the first two characters and drops the last one. For example, ll
                    ' = 20 keeps characters 3 to 19, which is 17 characters.
                    MICR_Read = VB.Mid(bufr.buf, 3, bufr.ll - 3)
                    'UPGRADE_WARNING: Couldn't resolve default property of object sbStart(3). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    sbStart.Items("sbLAST").Text = MICR_Read
                    sbStart.Refresh()
                    ShowMsg("MICR recognition result:" & vbCrLf & MICR_Read, Me, vbOKOnly)

                Case "BPU-V" 'Vertical

                    'UPGRADE_WARNING: Couldn't resolve default property of object sbStart(1). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    sbStart.Items("sbINFO").Text = "Waiting for cheque..."
                    sbStart.Refresh()
                    rc = PrtInput(cha, 1) 'Inizializzazione lettura intestazione assegni

                    'UPGRADE_WARNING: Couldn't resolve default property of object sbStart(1). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    sbStart.Items("sbINFO").Text = "Reading..."
                    sbStart.Refresh()

                    'message to show during processing...
                    chars = e & "}t" 'message == "Reading..."

                    'READ MICR INTENSITIES
                    esc.fcha = 115 'return only MICR intensities...
                    esc.lcha = 0 'unused...
                    esc.ncha = 20 'maximum bytes to return from escape function...
                    esc.tim = 20000 'maximum escape function processing time...

                    ' execute DrvEscape1 function...(READ INTENSITIES)
                    rc = DrvEscape1(cha, chars, 0, bufr, esc)

                    'UPGRADE_WARNING: Couldn't resolve default property of object sbStart(1). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    sbStart.Items("sbINFO").Text = ""
                    'UPGRADE_WARNING: Couldn't resolve default property of object sbStart(2). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    sbStart.Items("sbREPLY").Text = Demo_Getrc(rc)
                    sbStart.Refresh()

                    If rc Then
                        Printer_Reset()
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    End If

                    MICR_Read = VB.Mid(bufr.buf, 3, bufr.ll - 3)
                    'UPGRADE_WARNING: Couldn't resolve default property of object sbStart(3). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    sbStart.Items("sbLAST").Text = MICR_Read
                    sbStart.Refresh()
                    ShowMsg("MICR recognition result:" & vbCrLf & MICR_Read, Me, vbOKOnly)

                Case "STD", "BPU-STD"

                    'UPGRADE_WARNING: Couldn't resolve default property of object sbStart(1). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    sbStart.Items("sbINFO").Text = "Reading..."
                    sbStart.Refresh()
                    MICR_kStr = StrDup(32, Chr(0))
                    nLen = GetPrivateProfileString("MICR_READ", "DATA_READ", "N", MICR_kStr, Len(MICR_kStr), MyPath & My.Application.Info.AssemblyName & ".INI")
                    MICR_kStr = VB.Left(MICR_kStr, nLen)

                    ' Without DATA_READ=Y there is exactly one read and no data files are written.
                    ' With Y, NUM_READ sets the number of reads, and a value of 0 or less runs no
                    ' read at all.
                    nK = 1
                    If MICR_kStr = "Y" Then
                        nK = GetPrivateProfileInt("MICR_READ", "NUM_READ", 1, MyPath & My.Application.Info.AssemblyName & ".INI")
                        sRearPresence = StrDup(64, Chr(0))
                        nLen = GetPrivateProfileString("MICR_READ", "REF_STR", "N", sRearPresence, Len(sRearPresence), MyPath & My.Application.Info.AssemblyName & ".INI")
                        sRearPresence = VB.Left(sRearPresence, nLen)
                    End If

                    Do While nK > 0
                        ' DEFINE PARAMETERS USED TO SYNCHRONOUSLY READ MICR WITH MICRREAD FUNCTION...
                        ream.ll = 50 'MICR STRING BUFFER LENGTH...

                        ' The string length must match ream.ll. The reply is cut at the first NUL.
                        MICR_Read = New String(" "c, 50)
                        rc = 0
                        rc = micrread(cha, MICR_Read, ream)

                        Dim charZeroLoc As Integer = MICR_Read.IndexOf(ChrW(0))
                        If charZeroLoc >= 0 Then
                            MICR_Read = MICR_Read.Substring(0, charZeroLoc)
                        End If

                        If Variabili.FInfo.Trace = 1 Then
                            'TRACE WRITING...
                            Trace_File.Trace_Msg = " " & vbCrLf
                            Trace_File.Trace_Msg = Trace_File.Trace_Msg & "- MICRREAD Function exit with value = "
                            Trace_File.Trace_Msg = Trace_File.Trace_Msg & Val(CStr(rc)) & vbCrLf
                            Trace_File.Write_TraceFile("Pr2E_Demo_TraceFile.dbg", Trace_File.Trace_Msg)
                        End If

                        'UPGRADE_WARNING: Couldn't resolve default property of object sbStart(1). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        sbStart.Items("sbINFO").Text = ""
                        'UPGRADE_WARNING: Couldn't resolve default property of object sbStart(2). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        sbStart.Items("sbREPLY").Text = Demo_Getrc(rc)
                        'UPGRADE_WARNING: Couldn't resolve default property of object sbStart(3). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        sbStart.Items("sbLAST").Text = MICR_Read
                        sbStart.Refresh()

                        If MICR_kStr = "Y" Then
                            'UPGRADE_WARNING: Couldn't resolve default property of object sbStart(1). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                            sbStart.Items("sbINFO").Text = "Starting MICR data read..."
                            sbStart.Refresh()

                            K = 0

                            ' STORE ESCAPE COMMAND 
                            chars = e & "}w"  'variabile in cui sono memorizzati i tipi di comando che dovranno essere eseguiti nella modalità che sarà settata con parametro nmode

                            ' STORE PARAMETERS NEEDED DURING ESCAPE EXECUTION 
                            esc.fcha = 0 'not used in this escape...
                            esc.lcha = 0 'not used in this escape...
                            'UPGRADE_WARNING: Couldn't resolve default property of object esc.ncha. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                            esc.ncha = 80

                            ' MAXIMUM ESCAPE PROCESSING TIME IN MILLISECONDS
                            'UPGRADE_WARNING: Couldn't resolve default property of object esc.tim. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                            esc.tim = 5000 ' 5 seconds...

                            'Definisco i risultati possibili per READ MICR
                            '....OK _RC_OK
                            '....OK_RefStr
                            '....KO_RefStr
                            '....OK_RC_xxxxxx
                            '....KO_ RC_yyyyyy
                            Mas_Outfile = "OK"
                            ' Against the reference string REF_STR, a mismatch marks the file name
                            ' KO-RefStr.
                            If MICR_Read <> sRearPresence Then
                                Mas_Outfile = "KO-RefStr"
                            End If
                            If rc = 0 Then
                                Stato_File = "OK"
                            Else
                                Stato_File = Demo_Getrc(rc)
                                ' This keeps the text after the first colon and the space that
                                ' follows it. For example, "A: B" gives "KO-B".
                                Stato_File = "KO-" & Stato_File.Substring(Stato_File.IndexOf(":") + 2)
                            End If
                            ' Names look like OK_OK_dd-MM-yyyy_HH-mm-ss. Two reads with the same
                            ' outcome in the same second share one name, and the later files
                            ' overwrite the earlier ones because append is False.
                            Mas_Outfile &= "_" & Stato_File & "_" & Date.Now.ToString("dd-MM-yyyy_HH-mm-ss")

                            ' The .mag file holds the codeline and the reference, and it is
                            ' overwritten when the name repeats.
                            Using wr As StreamWriter = New StreamWriter(MyPath & Mas_Outfile & ".mag", False)
                                wr.WriteLine("[MagCodeline]")
                                wr.WriteLine("FileFormat=1")
                                wr.WriteLine("Codeline = " & MICR_Read)
                                wr.WriteLine("Reference = " & sRearPresence)
                                wr.Close()
                            End Using

                            Using wr As StreamWriter = New StreamWriter(MyPath & Mas_Outfile & ".mas", False)
                                ' execute DrvEscape1 function...(READ MICR Vector)
                                Do

                                    ' The length is cleared before each call, so a call that
                                    ' returns no data adds nothing to the file or to K.
                                    bufr.ll = 0
                                    LastOperation_CMD = DrvEscape1(cha, chars, CInt("-1"), bufr, esc)

                                    ' Each byte is written as its decimal code, one per line.
                                    For i As Integer = 0 To bufr.ll - 1
                                        wr.WriteLine(Asc(bufr.buf(i)))
                                    Next

                                    ' Only the first call sends the escape command; later calls
                                    ' pass an empty command and keep collecting the rest of the
                                    ' data, until 6800 bytes in total or the first nonzero return.
                                    chars = ""

                                    K = K + bufr.ll

                                    'UPGRADE_WARNING: Couldn't resolve default property of object sbStart(1). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                                    sbStart.Items("sbINFO").Text = "Reading MICR data..." & Str(K) & " bytes"
                                    'UPGRADE_WARNING: Couldn't resolve default property of object sbStart(2). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                                    sbStart.Items("sbREPLY").Text = Demo_Getrc(LastOperation_CMD)
                                    ' DoEvents keeps the status text live during long transfers,
                                    ' and the cursor guard stops nested clicks.
                                    System.Windows.Forms.Application.DoEvents()

                                Loop While K < 6800 And LastOperation_CMD = 0
                                wr.Close()

                            End Using


                            'UPGRADE_WARNING: Couldn't resolve default property of object sbStart(1). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                            sbStart.Items("sbINFO").Text = ""
                            sbStart.Refresh()

                        End If

                        nK = nK - 1

                    Loop

                    ' Only the STD paths reach this line with a nonzero rc, because the BPU paths
                    ' return on any error.
                    If rc = 802 Or rc = 813 Then
                        'sorter MICR read problem.
                        MICR_AUTT = True
                        rc = PrtOutput(cha, 9)   ' eject document to rear output.
                    End If

            End Select

            ' This is written for every MICR mode, including the BPU ones.
            Call Write_File(MyPath & "MICR Result.txt", MICR_Read)

            ' After return codes 802 or 813 the document has already gone to the rear output, so
            ' validation, rescan and the eject below are all skipped.
            If Not MICR_AUTT Then
                Proc_Mode = StrDup(32, Chr(0))
                nLen = GetPrivateProfileString("MICR_REC", "PROC_MODE", "R", Proc_Mode, Len(Proc_Mode), MyPath & My.Application.Info.AssemblyName & ".INI")
                Proc_Mode = VB.Left(Proc_Mode, nLen)

                ' R, the default, only reads. RV prints, RVA prints and then rescans, and RA only
                ' rescans.
                If Proc_Mode = "RV" Or Proc_Mode = "RVA" Or Proc_Mode = "RA" Then
                    'Validate or mark "VALIDATED".
                    If Proc_Mode = "RV" Or Proc_Mode = "RVA" Then

                        'UPGRADE_WARNING: Couldn't resolve default property of object sbStart(1). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        sbStart.Items("sbINFO").Text = "Validating..."
                        sbStart.Refresh()

                        rc = PrtPosMetricV(cha, 76, 200)
                        Select Case MICR_Cont
                            Case "BPU-V"
                                rc = PrtPosMetricH(cha, 76, 35)

                            Case Else
                                rc = PrtPosMetricH(cha, 76, 700)
                        End Select

                        rc = PrtSetAttrib(cha, 100, 0)

                        MICR_kStr = "VALIDATED"
                        Ksize = Len(MICR_kStr)
                        ' The length passed counts the text plus the two characters of vbCrLf.
                        rc = PrtWrite(cha, MICR_kStr & vbCrLf, Ksize + 2)
                        rc = PrtSetAttrib(cha, 100, 1)

                        Select Case MICR_Cont
                            Case "BPU-V"
                                rc = PrtPosMetricV(cha, 76, 250)
                                rc = PrtPosMetricH(cha, 76, 190)

                            Case Else
                                rc = PrtPosMetricH(cha, 76, 850)
                        End Select


                        ' Today becomes text in the current culture's short date format, so Ksize
                        ' varies with the locale.
                        MICR_kStr = Today
                        Ksize = Len(MICR_kStr)
                        rc = PrtWrite(cha, MICR_kStr & vbCrLf, Ksize + 2)

                        ' The codeline is printed only outside BPU-V.
                        Select Case MICR_Cont
                            Case "BPU-V"
                            Case Else
                                rc = PrtPosMetricH(cha, 76, 600)

                                MICR_kStr = MICR_Read
                                Ksize = Len(MICR_kStr)
                                rc = PrtWrite(cha, MICR_kStr & vbCrLf, Ksize + 2)

                        End Select

                        'UPGRADE_WARNING: Couldn't resolve default property of object sbStart(1). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        sbStart.Items("sbINFO").Text = ""
                        'UPGRADE_WARNING: Couldn't resolve default property of object sbStart(2). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        sbStart.Items("sbREPLY").Text = Demo_Getrc(rc)

                    End If

                    If Proc_Mode = "RVA" Or Proc_Mode = "RA" Then
                        'Analize again and send to insert of application.
                        DoNotEjectPaper = True
                        DoScan(ADF_MODE.ADFModeIgnore, frmStart.ADF_LOOP.ADFLoopOutside)
                        DoNotEjectPaper = False

                        ' This takes the slot of the last acquired document, so AcqDocsCount must
                        ' be at least 1 after DoScan.
                        AcqDocsStr(AcqDocsCount - 1) = MICR_Read

                        If Variabili.Close_Application = True Then
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If

                        InfoUpdate(ActiveModeIdx)
                        tsImgAcq.SelectedTab = tbRear
                        ' The rear image is preferred, with a fall back to the front when this
                        ' document has no rear image.
                        If AcqImgLoad(tsImgAcq.SelectedIndex, GetActiveDocIdx) Is Nothing Then tsImgAcq.SelectedTab = tbFront

                        AnalizeBmp()
                    End If
                End If

                ' The eject goes to the ADF stacker only while the ADF frame is enabled.
                If frmADF.Enabled Then
                    rc = PrtOutput(cha, 8)  ' eject document to ADF stacker.
                Else
                    rc = PrtOutput(cha, FRONT_SLOT)  ' eject document.
                End If
            End If

            If frmADF.Enabled Then
                If CheckCommErr(PrtGetADFStatus(cha, ADFStatus)) Then
                Else
                    'ADFStatus = 1 = adf is there.
                    'ADFStatus = 4 = adf ejected...
                    If ADFStatus = 1 Then
                        ADFError = PrtTestDoc(cha, RearPresence)
                        If CheckCommErr(ADFError) = 0 Then
                            If RearPresence = 0 Then
                            Else
                                ' Each new document in the ADF repeats the whole read, settings
                                ' included. There is no count limit; the loop ends only when the
                                ' status, the test or the presence check stops it.
                                GoTo StartMicrRead 'TO MAKE A MICR LOOP...
                            End If
                        Else
                        End If
                    End If
                End If
            End If

        Else

        End If
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' This crops or copies the shown image, runs form recognition with the selected template, and
    ''' reloads the image if the engine reports a positive angle. It then shows the filtered
    ''' results.
    ''' </summary>
    Private Sub AnalizeBmp()
        Dim I, nDoc, rc, nResult, K As Integer
        Dim errstring As String
        Dim sRes, Error_str, Model As String

        'UPGRADE_WARNING: Couldn't resolve default property of object sbStart(1). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        sbStart.Items("sbINFO").Text = "Initializing..."
        sbStart.Refresh()

        nDoc = GetActiveDocIdx()

        'SAVE IMAGE
        If ZBRect(tsImgAcq.SelectedIndex).Visible Then

            ' The crop box is in display coordinates, and dividing by the tab's scale gives image
            ' pixels. For example, with scale 0.5 a left edge of 100 becomes 200. Clone throws if
            ' the rectangle falls outside the bitmap.
            Dim rect As New Rectangle(CInt(ZBRect(tsImgAcq.SelectedIndex).Left / fScale(tsImgAcq.SelectedIndex)), CInt(ZBRect(tsImgAcq.SelectedIndex).Top / fScale(tsImgAcq.SelectedIndex)), CInt(ZBRect(tsImgAcq.SelectedIndex).Width / fScale(tsImgAcq.SelectedIndex)), CInt(ZBRect(tsImgAcq.SelectedIndex).Height / fScale(tsImgAcq.SelectedIndex)))
            Dim cropedImage As Bitmap = DirectCast(AcqImgLoad(tsImgAcq.SelectedIndex, nDoc), Bitmap).Clone(rect, AcqImgLoad(tsImgAcq.SelectedIndex, nDoc).PixelFormat)
            ' ToProcess.bmp is overwritten on every run, and it is the file opened for recognition
            ' below.
            cropedImage.Save(MyPath & "ToProcess.bmp", Imaging.ImageFormat.Bmp)
            cropedImage.Dispose()
        Else
            AcqImgLoad(tsImgAcq.SelectedIndex, nDoc).Save(MyPath & "ToProcess.bmp", Imaging.ImageFormat.Bmp)
        End If

        'UPGRADE_WARNING: Couldn't resolve default property of object sbStart(1). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        sbStart.Items("sbINFO").Text = "Processing..."
        sbStart.Refresh()

        'EasyView Initialize
        rc = EasyView_Init(0)
        If rc Then GoTo AnalizeBmp_Exit
        'EasyView Create
        I = EasyView_Create()
        If I = 0 Then GoTo AnalizeBmp_Exit

        'EasyView Process
        rc = EasyView_Process(I, "SETKEY2=<LICENSE_KEY>")
        If rc Then GoTo AnalizeBmp_Exit

        rc = EasyView_SetFormPath(I, MyPath & "Modelli")
        If rc Then GoTo AnalizeBmp_Exit

        Model = cmbForms.SelectedItem.ToString
        If Model.IndexOf("<") >= 0 Then
            ' This cuts from one character before "<". For example, "Invoice <desc>" gives
            ' "Invoice".
            Model = Model.Substring(0, Model.IndexOf("<") - 1)
        End If
        rc = EasyView_LoadForm(I, Model)
        If rc Then GoTo AnalizeBmp_Exit

        rc = EasyView_SetAnalizeMode(I, 2)
        If rc Then GoTo AnalizeBmp_Exit

        rc = EasyView_Open(I, MyPath & "ToProcess.bmp")
        If rc Then GoTo AnalizeBmp_Exit

        rc = EasyView_SetFormName(I, Model)
        If rc Then GoTo AnalizeBmp_Exit

        'UPGRADE_WARNING: Couldn't resolve default property of object sbStart(1). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        sbStart.Items("sbINFO").Text = "Recognizing..."
        sbStart.Refresh()

        nResult = EasyView_Analize(I, 0)

        sRes = New String(Chr(0), 256)
        ' Only these result codes fetch the result string. With any other code sRes stays all NUL
        ' and becomes empty at the Else below.
        If nResult = 0 Or nResult = 7 Or nResult = 8 Or nResult = 14 Then

            'UPGRADE_WARNING: Couldn't resolve default property of object sbStart(1). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            sbStart.Items("sbINFO").Text = "Getting result..."
            sbStart.Refresh()

            EasyView_GetResult(I, sRes, sRes.Length)
            sRes = sRes.Substring(0, sRes.IndexOf(Chr(0)))

            Dim startOfAngle As Integer = sRes.IndexOf("ANGLE=")
            If startOfAngle >= 0 Then
                ' Val reads only the leading number. For example, "ANGLE=12.5,BC1D=..." gives
                ' 12.5. Zero or negative angles do not trigger a reload.
                Dim value As Double = Val(sRes.Substring(startOfAngle + 6))
                If value > 0 Then
                    're-analize BMP rotated
                    'UPGRADE_WARNING: Couldn't resolve default property of object sbStart(1). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    sbStart.Items("sbINFO").Text = "Loading rotated image..."
                    sbStart.Refresh()
                    rc = EasyView_SetImageName(I, MyPath & "EasyView.bmp")
                    If rc = 0 Then
                        rc = EasyView_SetCompMode(I, -10)
                        If rc = 0 Then
                            rc = EasyView_Save(I)
                            If rc = 0 Then
                                ' The rotated image replaces the shown one. Cropping is switched
                                ' off because any crop rectangle was drawn on the unrotated image.
                                LoadAcqImg(nDoc, CShort(tsImgAcq.SelectedIndex), MyPath & "EasyView.bmp")
                                Me.Refresh()
                                'Disable of Mouse Cropping
                                MouseCropEnabled(tsImgAcq.SelectedIndex) = False
                            End If
                        End If
                    End If
                End If
            End If
            Call Write_File(MyPath & "Barcode Result.txt", "Result: " & sRes)

        Else
            sRes = sRes.Substring(0, sRes.IndexOf(Chr(0)))
        End If

        Error_str = New String(Chr(0), 256)
        EasyView_GetErrorString(I, nResult, Error_str, Error_str.Length)
        Error_str = Error_str.Substring(0, Error_str.IndexOf(Chr(0)))
        ' With OCR_SHOW_ALL=1 the engine's error text and every raw item are shown unfiltered.
        If GetPrivateProfileInt("OPT_REC", "OCR_SHOW_ALL", 0, MyPath & My.Application.Info.AssemblyName & ".INI") = 1 Then
            errstring = "Recognition result:" & vbCrLf & vbCrLf & Error_str & vbCrLf & vbCrLf
        Else
            errstring = "Recognition result:" & vbCrLf & vbCrLf
        End If

        Dim Errs() As String
        Errs = sRes.Split(",")

        Dim pfx As String = ""
        For K = 0 To Errs.Length - 1

            If GetPrivateProfileInt("OPT_REC", "OCR_SHOW_ALL", 0, MyPath & My.Application.Info.AssemblyName & ".INI") = 1 Then
                errstring = errstring & Errs(K) & vbCrLf
            Else
                ' Items containing "Bad" are dropped. An item with no "=" inherits the last known
                ' prefix; for example, "BC1D=123,456" shows "BC1D=123" and then "BC1D=456". An
                ' unknown prefix clears pfx, so bare items that follow it get no prefix.
                If Errs(K).IndexOf("Bad") >= 0 Then
                Else
                    If Errs(K).IndexOf("=") >= 0 Then
                        pfx = Errs(K).Substring(0, Errs(K).IndexOf("=") + 1)
                        Select Case pfx
                            Case "BC1D=", "BC2D="
                            Case "OCRA=", "OCRB="
                            Case "CMC7=", "E13B="
                            Case Else
                                pfx = ""
                        End Select
                        errstring = errstring & Errs(K) & vbCrLf
                    Else
                        errstring = errstring & pfx & Errs(K) & vbCrLf
                    End If
                End If
            End If
        Next

        ShowMsg(errstring, Me, vbOKOnly)

        Me.Refresh()

' The success path also ends here, so the status bar shows the text for the last rc.
AnalizeBmp_Exit:
        Error_str = New String(Chr(0), 256)
        'UPGRADE_WARNING: Couldn't resolve default property of object sbStart(0). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        EasyView_GetErrorString(I, rc, Error_str, VB.Len(Error_str))
        Error_str = Error_str.Substring(0, Error_str.IndexOf(Chr(0)))
        sbINFO.Text = Error_str
        sbStart.Refresh()
        ' The instance is destroyed before the library is freed.
        rc = EasyView_Destroy(I)
        rc = EasyView_Free()
    End Sub

End Class
