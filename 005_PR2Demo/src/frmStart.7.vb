Option Strict Off
Option Explicit On

Imports PRColorSmooth
Imports System.Runtime.InteropServices

Partial Friend Class frmStart
	Inherits System.Windows.Forms.Form

#Region "Codice generato da Progettazione Windows Form"
#End Region

    ''' <summary>
    ''' Scans once, or repeatedly while the feeder reports sheets. Close_Application is True on
    ''' return when the feeder check or a scan failed.
    ''' </summary>
    Private Sub DoScan(ByVal ADFMode As ADF_MODE, Optional ByVal ADFLoop As ADF_LOOP = ADF_LOOP.ADFLoopInside)
        Dim LDocFound As Short
        Dim LADFStatus As Integer
        Dim LNewAcqIdx As Integer

        '---------------------------------------------------------------------
        'abilitazione caricatore:
        '- ADFModeEnabled: se esiste la costante ADF ad 1 allora il caricatore viene
        '  abilitato, se tale costante non esiste (o ha un valore diverso)
        '  il caricatore non viene abilitato
        '- ADFModeDisabled: caricatore disabilitato, ovvero modalita` di scasionamento manuale,
        '  forzata tramite opzione in mascherina, chiamando la funzione PrtADF(0) non si interviene
        '  sui settaggi memorizzati
        '- ADFModeIgnored: come ADFModeEnabled, ma non viene richiamata la funzione PrtADF
        '  quindi non si interviene sulle impostazioni memorizzate per il caricatore
        '---------------------------------------------------------------------
        'Per il parametro ADF sono ADF_MODE.ADFModeEnabled e ADF_MODE.ADFModeIgnore

        '---------------------------------------------------------------------
        'La chiusura del ciclo di acquisizione puo` avvenire:
        '- all'interno della funzione PrtGetImage tramite il raggiungimento
        '  del timeout (default 30 sec. ca.) oppure perche` si sono esaurite
        '  le pagine da acquisire, cio` e` valido solo per lo scanner con
        '  caricatore fogli. Questo comportamento e` forzabile usando il
        '  parametro ADF_LOOP.ADFLoopInside
        '- all'esterno della funzione (nel programma) andando a controllare
        '  lo stato del caricore tramite la funzione PrtGetADFStatus, questo
        '  comportamento e` forzabile usando il parametro ADF_LOOP.ADFLoopOutside
        '
        'Per fare funzionare il caricatore del PR2E e` preferibile utilizzare la
        '  modalita` ADF_LOOP.ADFLoopOutside
        '---------------------------------------------------------------------

        Close_Application = False

        ' Status items are looked up by their Name, so these strings must match the names of the
        ' status strip items.
        sbStart.Items.Item("sbREPLY").Text = ""
        sbStart.Items.Item("sbINFO").Text = "Starting..."
        sbStart.Refresh()

        '----------------
        'attivazione ADF
        '----------------
        '
        'controllo attivazione/disattivazione caricatore
        If ADFMode <> ADF_MODE.ADFModeIgnore Then
            Dim bADFOn As Boolean
            ' Only ADFModeEnabled turns the feeder on. ADFModeDisabled falls through to the reset
            ' branch.
            bADFOn = (ADFMode = ADF_MODE.ADFModeEnabled)

            ' VB's And is not short-circuit, so the INI file is read even when bADFOn is False. A
            ' missing key reads as 0 and resets the feeder.
            If bADFOn And (GetPrivateProfileInt("SETTINGS", "ADF", 0, MyPath & My.Application.Info.AssemblyName & ".INI") = 1) Then

                'obbligatorio con cui gestisce il caricatore come controllato dall'utente
                PrtADF(cha, DOC_FEEDER_TYPE.ADF_SET)

                'se e` abilitato con opzione di avanzamento doppio foglio
                Select Case GetPrivateProfileInt("SETTINGS", "DOUBLE_FEED", 0, MyPath & My.Application.Info.AssemblyName & ".INI")
                    ' Only a DOUBLE_FEED value of exactly 1 selects the first setup. Any other
                    ' value, including a missing key, selects the second.
                    Case 1
                        PrtSetupDoubleFeed(cha, 1, 0, 0, 0) 'ogni comando di scansione viene effettuato su di un foglio
                    Case Else
                        PrtSetupDoubleFeed(cha, 0, 0, 0, 0) 'ogni comando di scansione viene effettuato su due fogli
                End Select
            Else

                'se non e` attivato il caricatore non si lascia il controllo all'utente per il caricatore
                PrtADF(cha, DOC_FEEDER_TYPE.ADF_RESET)

                'se non e` attivato l'ADF, in questo caso si effettua il test sullo stato del caricatore
                If ADFMode = ADF_MODE.ADFModeDisabled Then

                    ' Manual mode cannot proceed while the feeder is still set. A failed status
                    ' query clears the info text and stops with Close_Application set.
                    If CheckCommErr(PrtGetADFStatus(cha, LADFStatus)) = 0 Then
                        If LADFStatus = DOC_FEEDER_TYPE.ADF_SET Then
                            sbStart.Items.Item("sbINFO").Text = "Task not manageable with ADF"

                            'procedura di chiusura
                            Close_Application = True

                            Exit Sub
                        End If
                    Else
                        sbStart.Items.Item("sbINFO").Text = ""

                        'procedura di chiusura
                        Close_Application = True

                        Exit Sub
                    End If
                End If
            End If
        End If

        ' Scan settings are prepared once, before the loop, and every pass of the loop reuses
        ' them.
        Call SetScanVar()

        ' The inside loop clears earlier documents and numbers from zero. The outside loop appends
        ' after the AcqDocsCount documents already held.
        If ADFLoop = ADF_LOOP.ADFLoopInside Then
            Call ClearDocs()
            LNewAcqIdx = 0
        Else
            LNewAcqIdx = AcqDocsCount
        End If

        ' Each pass performs one scan, so the loop always runs at least once.
        Do

            ' A model other than these two skips the scan call, and the pass still goes on to load
            ' images.
            Select Case PR2Model

                Case PR2_MODEL.PR2M_PR2E

                    call Pr2_Tipo.Pr2EScanner_Scan(Scan_Img_Type, Scan_Img_Type_Rear, Format_Type, Txt_Left, Txt_Width, Txt_Top, Txt_Height, sbStart, Scan_Mode, Me)

                Case PR2_MODEL.PR2M_PR2PLUS

                    call Pr2_Tipo.Pr2EScanner_Scan_Plus(Scan_Img_Type, Scan_Img_Type_Rear, Format_Type, Txt_Left, Txt_Width, Txt_Top, Txt_Height, sbStart, Scan_Mode, Me)

            End Select

            '-----------------------------------
            '>>> esecuzione dopo la scansione
            '-----------------------------------
            '
            'se la procedura di scanzione fallisce allora si deve
            'ritornare al menu principale
            '
            '
            If Not Close_Application Then
                'incremento dell'ultimo elemento inserito (nuovo) nella collezione degli elementi acquisiti
                LNewAcqIdx += 1

            'allarga la griglia con la nuova immagine da inserire
                Select Case PR2Model
                    ' ReDim Preserve may change only the last dimension. If the tab count differed
                    ' from the previous scan, this raises an error. The third document gives
                    ' bounds (TabCount - 1, 2).
                    Case PR2_MODEL.PR2M_PR2PLUS
                        ReDim Preserve AcqImgLoad(tsImgAcq.TabCount - 1, LNewAcqIdx - 1)

                        'caricamento delle immagini appena acquisite nelle varie tab
                        'e se settato con ciclo automatico per il taglio dell'area di
                        'interesse allora viene salvato col nome modificato dal taglio
                        Select Case Scan_Mode

                            ' The file names come from fixed character buffers, cut at the first
                            ' Chr(0). A buffer with no Chr(0) makes IndexOf return -1, and
                            ' Substring then throws.
                            Case SCAN_MODE_TYPE.PR_DUPLEX 'scanner a due lati
                                '-------------------------
                                'Immagine fronte degli scanner a duplex
                                '-------------------------
                                If GetPrivateProfileInt("SCAN_SETTINGS", "DESKEW", 0, MyPath & My.Application.Info.AssemblyName & ".INI") = 1 Then
                                    'Applica Crop Automatico

                                    BmpCrop(New String(Pr2E_Scan.rdscaFR_BmpName_PLUS.nameF).Substring(0, Array.IndexOf(Pr2E_Scan.rdscaFR_BmpName_PLUS.nameF, Chr(0))))

                                    'carica l'immagine ritagliata
                                    LoadAcqImg(LNewAcqIdx - 1, tsImgAcq.TabPages.IndexOf(tbFront), CStr(New String(Pr2E_Scan.rdscaFR_BmpName_PLUS.nameF).Substring(0, Array.IndexOf(Pr2E_Scan.rdscaFR_BmpName_PLUS.nameF, Chr(0)))))
                                Else
                                    ' Without the DESKEW setting the file is loaded as scanned.
                                    ' With it, BmpCrop first rewrites the file, so the cropped
                                    ' file is what gets loaded.
                                    LoadAcqImg(LNewAcqIdx - 1, tsImgAcq.TabPages.IndexOf(tbFront), CStr(New String(Pr2E_Scan.rdscaFR_BmpName_PLUS.nameF).Substring(0, Array.IndexOf(Pr2E_Scan.rdscaFR_BmpName_PLUS.nameF, Chr(0)))))
                                    ' Mouse cropping is enabled only for an image that was not
                                    ' cropped automatically.
                                    MouseCropEnabled(tsImgAcq.TabPages.IndexOf(tbFront)) = True ' Enable MouseCrop
                                End If

                                ' The rear side reads the DESKEW setting again, on its own.
                                If GetPrivateProfileInt("SCAN_SETTINGS", "DESKEW", 0, MyPath & My.Application.Info.AssemblyName & ".INI") = 1 Then
                                    'Applica Crop Automatico

                                    BmpCrop(New String(Pr2E_Scan.rdscaFR_BmpName_PLUS.nameR).Substring(0, Array.IndexOf(Pr2E_Scan.rdscaFR_BmpName_PLUS.nameR, Chr(0))))

                                    'carica l'immagine ritagliata
                                    LoadAcqImg(LNewAcqIdx - 1, tsImgAcq.TabPages.IndexOf(tbRear), CStr(New String(Pr2E_Scan.rdscaFR_BmpName_PLUS.nameR).Substring(0, Array.IndexOf(Pr2E_Scan.rdscaFR_BmpName_PLUS.nameR, Chr(0)))))
                                Else
                                    LoadAcqImg(LNewAcqIdx - 1, tsImgAcq.TabPages.IndexOf(tbRear), CStr(New String(Pr2E_Scan.rdscaFR_BmpName_PLUS.nameR).Substring(0, Array.IndexOf(Pr2E_Scan.rdscaFR_BmpName_PLUS.nameR, Chr(0)))))
                                    MouseCropEnabled(tsImgAcq.TabPages.IndexOf(tbRear)) = True ' Enable MouseCrop
                                End If

                            ' Selects the rear tab before loading, so the new image goes to the
                            ' visible tab.
                            Case SCAN_MODE_TYPE.PR_SINGLE_REAR 'scanner lato posteriore
                                '-------------------------
                                'Immagine retro degli scanner a duplex
                                '-------------------------
                                'seleziona il TAB da processare come primario
                                tsImgAcq.SelectedTab = tbRear

                                If GetPrivateProfileInt("SCAN_SETTINGS", "DESKEW", 0, MyPath & My.Application.Info.AssemblyName & ".INI") = 1 Then
                                    'Applica Crop Automatico

                                    BmpCrop(New String(Pr2E_Scan.rdscaFR_BmpName_PLUS.nameR).Substring(0, Array.IndexOf(Pr2E_Scan.rdscaFR_BmpName_PLUS.nameR, Chr(0))))

                                    'carica l'immagine ritagliata
                                    LoadAcqImg(LNewAcqIdx - 1, tsImgAcq.TabPages.IndexOf(tbRear), CStr(New String(Pr2E_Scan.rdscaFR_BmpName_PLUS.nameR).Substring(0, Array.IndexOf(Pr2E_Scan.rdscaFR_BmpName_PLUS.nameR, Chr(0)))))
                                Else
                                    LoadAcqImg(LNewAcqIdx - 1, tsImgAcq.TabPages.IndexOf(tbRear), CStr(New String(Pr2E_Scan.rdscaFR_BmpName_PLUS.nameR).Substring(0, Array.IndexOf(Pr2E_Scan.rdscaFR_BmpName_PLUS.nameR, Chr(0)))))
                                    MouseCropEnabled(tsImgAcq.TabPages.IndexOf(tbRear)) = True ' Enable MouseCrop
                                End If

                            Case SCAN_MODE_TYPE.PR_SINGLE_FRONT 'scanner lato anteriore
                                '-------------------------
                                'Immagine fronte degli scanner a duplex
                                '-------------------------
                                'seleziona il TAB da processare come primario
                                tsImgAcq.SelectedTab = tbFront

                                If GetPrivateProfileInt("SCAN_SETTINGS", "DESKEW", 0, MyPath & My.Application.Info.AssemblyName & ".INI") = 1 Then
                                    'Applica Crop Automatico

                                    BmpCrop(New String(Pr2E_Scan.rdscaFR_BmpName_PLUS.nameF).Substring(0, Array.IndexOf(Pr2E_Scan.rdscaFR_BmpName_PLUS.nameF, Chr(0))))

                                    'carica l'immagine ritagliata
                                    LoadAcqImg(LNewAcqIdx - 1, tsImgAcq.TabPages.IndexOf(tbFront), CStr(New String(Pr2E_Scan.rdscaFR_BmpName_PLUS.nameF).Substring(0, Array.IndexOf(Pr2E_Scan.rdscaFR_BmpName_PLUS.nameF, Chr(0)))))
                                Else
                                    LoadAcqImg(LNewAcqIdx - 1, tsImgAcq.TabPages.IndexOf(tbFront), CStr(New String(Pr2E_Scan.rdscaFR_BmpName_PLUS.nameF).Substring(0, Array.IndexOf(Pr2E_Scan.rdscaFR_BmpName_PLUS.nameF, Chr(0)))))
                                    MouseCropEnabled(tsImgAcq.TabPages.IndexOf(tbFront)) = True ' Enable MouseCrop
                                End If

                        End Select

                    ' For the PR2E every scan loads into document index 0, and AcqImgLoad is not
                    ' resized here.
                    Case PR2_MODEL.PR2M_PR2E
                        '----------------------------
                        'Immagine fronte degli scanner a duplex
                        '----------------------------
                        Select Case Scan_Mode

                            Case SCAN_MODE_TYPE.PR_DUPLEX 'scanner a due lati
                                'Carica Fronte e Retro
                                LoadAcqImg(0, tsImgAcq.TabPages.IndexOf(tbFront), CStr(New String(Pr2E_Scan.rdscaFR.fin.nameF).Substring(0, Array.IndexOf(Pr2E_Scan.rdscaFR.fin.nameF, Chr(0)))))
                                MouseCropEnabled(tsImgAcq.TabPages.IndexOf(tbFront)) = True ' Enable MouseCrop

                                'carica l'immagine scannerizzata del lato RETRO
                                LoadAcqImg(0, tsImgAcq.TabPages.IndexOf(tbRear), CStr(New String(Pr2E_Scan.rdscaFR.fin.nameR).Substring(0, Array.IndexOf(Pr2E_Scan.rdscaFR.fin.nameR, Chr(0)))))
                                MouseCropEnabled(tsImgAcq.TabPages.IndexOf(tbRear)) = True ' Enable MouseCrop


                                ' The last-file label is set only in the DOC_PRINT mode. It shows
                                ' the whole front buffer, including any characters after the
                                ' Chr(0).
                                If ModeInfo(ActiveModeIdx).Name_Renamed = "DOC_PRINT" Then
                                    sbStart.Items.Item("sbLAST").Text = "File: " & New String(Pr2E_Scan.rdscaFR.fin.nameF)
                                End If

                            Case SCAN_MODE_TYPE.PR_SINGLE_REAR 'scanner lato posteriore
                                LoadAcqImg(0, tsImgAcq.TabPages.IndexOf(tbRear), CStr(New String(Pr2E_Scan.rdscaFR.fin.nameR).Substring(0, Array.IndexOf(Pr2E_Scan.rdscaFR.fin.nameR, Chr(0)))))
                                MouseCropEnabled(tsImgAcq.TabPages.IndexOf(tbRear)) = True ' Enable MouseCrop

                                'seleziona il TAB da processare come primario
                                tsImgAcq.SelectedTab = tbRear

                            Case SCAN_MODE_TYPE.PR_SINGLE_FRONT 'scanner lato anteriore
                                LoadAcqImg(0, tsImgAcq.TabPages.IndexOf(tbFront), CStr(New String(Pr2E_Scan.rdscaFR.fin.nameF).Substring(0, Array.IndexOf(Pr2E_Scan.rdscaFR.fin.nameF, Chr(0)))))
                                MouseCropEnabled(tsImgAcq.TabPages.IndexOf(tbFront)) = True ' Enable MouseCrop

                                'seleziona il TAB da processare come primario
                                tsImgAcq.SelectedTab = tbFront

                        End Select
                End Select

            Else
                ' After a failed scan the result of the document test is not used, and the loop
                ' always ends.
                If (PrtTestDoc(cha, LDocFound) = 0) Then
                    'do nothing
                End If
                Exit Do
            End If

            'gestione end by adf
            If ADFLoop = ADF_LOOP.ADFLoopInside Then

                ' The loop repeats only when all four hold: the status call returns 0, the feeder
                ' is ADF_SET, the document test returns 0, and a document is found. Any other
                ' outcome, including the outside loop, ends it after this single pass.
                If (PrtGetADFStatus(cha, LADFStatus) = 0) Then
                    If LADFStatus = DOC_FEEDER_TYPE.ADF_SET Then
                        If PrtTestDoc(cha, LDocFound) = 0 Then
                            If LDocFound <> 0 Then
                                'continua il loop di acquisizione
                            Else
                                'fine del loop ADF (nessun documento presente)
                                Exit Do
                            End If
                        Else
                            'esce subito per errore
                            Exit Do
                        End If
                    Else
                        'fine del loop ADF (l'utente controlla direttamente)
                        Exit Do
                    End If

                Else
                    'esce subito per errore
                    Exit Do
                End If
            Else
                'esce subito per controllo dall'utente
                Exit Do
            End If
        Loop

    End Sub

End Class
