' Builds the fixed-width telematic files of a spesometro communication from the rows kept by
' oCleSpes, either as a data transmission split over as many files as needed or as a single
' cancellation file that refers to the last communication sent, and then optionally prints, zips
' and mails them. GeneraFile drives the whole run: it validates and saves the data, collects
' options through the FRMEFDATI dialog, writes A and B header records, packs source rows into C or
' D records by section code, and closes each file with E and Z records. It then patches the file
' numbering and rewrites every file with its lines in a fixed order. The steps share form fields
' such as strRiga, strNomFile, dttFiles and the bRecordA/bRecordB flags, and ScriviRigaInFile
' takes no argument, so strRiga must hold the finished record before each call. InviaEMail runs
' last and sends the results using the mail settings of the application's configuration.
Imports System.IO

Partial Public Class FRMEFSPES
    Inherits FRM__CHIL

    ''' <summary>
    ''' With bAnnullamento False it validates, saves and writes all rows of the chosen
    ''' communication, starting a new file whenever the per-file line limit is reached; with True it
    ''' writes one file of A, B and Z records keyed on the last communication sent. Every early Exit
    ''' Sub still passes through the Finally block, which disposes the dialogs and the working
    ''' tables.
    ''' </summary>
    Public Overridable Sub GeneraFile(ByVal bAnnullamento As Boolean)

        ' Both stay Nothing until their dialog is created; several paths exit before either dialog
        ' exists, which is why the Finally block disposes each one only when it was assigned.
        Dim frmDati As FRMEFDATI
        Dim frmEfSesp As FRMEFSESP

        ' A fresh instance is created and passed to each dialog's Init call.
        Dim oCleClDp As CLE__CLDP

        ' Upper bound of lines per output file; the main loop closes a file once
        ' nNumeroRighePerFile equals this value minus two.
        Dim nMaxRighePerFile As Integer

        ' Shared counter for the slot-packing loops, the reordering loops, the zip copy and the
        ' message builder; each use starts its own For, so none of these loops may be nested
        ' inside another that also uses nConta2.
        Dim nConta2 As Integer
        ' Index into the analytic TU or aggregated BL rows; it is also advanced inside its own For
        ' loop so that up to three TU details go into one record.
        Dim nConta3 As Integer

        ' Company-level setting read from the BSEFSPES options with 40000 as default; with that
        ' default a file is closed once 39998 lines have been counted.
        nMaxRighePerFile = CLN__STD.NTSCInt(oMenu.GetSettingBusDitt(DittaCorrente, "BSEFSPES", "OPZIONI", ".", "NumeroRighePerFile", "40000", " ", "40000"))

        ' Row pointer of the main loop; the packing loops advance it past the rows they consume,
        ' so the next pass of the For starts on the first row not yet written.
        Dim nIndice As Integer = 0
        nConta2 = 0
        Dim strQuadro As String = ""
        Dim strConto As String = ""
        ' Layout selector taken from spt_formato of the saved header: "A" mostly writes C records,
        ' "B" mostly D records; it stays "A" when the header query returns no row.
        Dim strLetturaRecord As String = "A"
        ' Section code of the previous row, compared with each new row so that nQuadro is zeroed
        ' when the section changes.
        Dim strQuadroPrecedente As String = ""


        ' Result of DataTable.Select while the lines of each file are put in order.
        Dim dttRighe() As DataRow = Nothing


        ' First holds the header row, so that spt_formato can be read, and is then cleared and
        ' refilled by RitornaRigheGenFile with the rows to write; the packing loops only join rows
        ' that are adjacent and share sp_quadro, so the order of this result decides how records
        ' are filled.
        Dim dttSPTESTATE As New DataTable
        ' Filled on demand the first time a BL row is met in layout B, or a TU row in layout A.
        Dim dttRigheBLAggregate As New DataTable
        Dim dttRigheTUAnalitiche As New DataTable

        ' Per-file work tables for the reordering pass: dttRigheDaInviare holds every line with
        ' its sort keys, dttRigheOrdinate the lines in their final order before the file is
        ' rewritten.
        Dim dttRigheOrdinate As New DataTable
        Dim dttRigheDaInviare As New DataTable


        ' Set on the first BL row in layout B or TU row in layout A, so that their detail rows are
        ' written only once even when several source rows carry that section.
        Dim bBLTrovato As Boolean = False
        Dim bTUTrovato As Boolean = False

        Try

            If bAnnullamento Then

                ' Cancellation path: a header for the cancellation is saved and all data checks
                ' are skipped; if the user later aborts FRMEFDATI or the reseller check fails,
                ' CancellaSPTESTATE_Annullamento removes this header again.
                oCleSpes.SalvaSPTESTATE_Annullamento()

                'ASSEGNAZIONE DELL'IMPORTANTISSIMA VARIABILE 'lIdelab' 
                'PER LO 'SPESOMETRO di ANNULLAMENTO INVIO DEI DATI' 
                'PASSANDO COME 'chiave' IL CONTENUTO DELL'ULTIMO SPESOMETRO INVIATO...
                oCleSpes.lIdelab = oCleSpes.lNuspIdelab

            Else

                'SE VIENE CHIAMATA LA PROCEDURA 'GENERAZIONE DEL FILE'DIRETTAMENTE 
                'DALL'INTERNO DELLO SPESOMETRO,
                'NON BISOGNA CHIAMARE LA MASCHERA DI SCELTA DELLO SPESOMETRO...
                If Not (pnSpes.Visible) Then

                    ' A hidden pnSpes means the call did not come from an open communication, so
                    ' the user picks one in FRMEFSESP, which works on oCleSpes through InitEntity
                    ' and reports back through bSespAnnullato and lSespIdelab.
                    frmEfSesp = CType(NTSNewFormModal("FRMEFSESP"), FRMEFSESP)
                    oCleClDp = New CLE__CLDP
                    frmEfSesp.Init(oMenu, oCleClDp, DittaCorrente, Nothing)
                    frmEfSesp.InitEntity(oCleSpes)
                    frmEfSesp.ShowDialog()

                    ' Nothing has been saved or written yet at this point, so leaving after a
                    ' cancelled choice needs no cleanup.
                    If oCleSpes.bSespAnnullato Then
                        Exit Sub
                    Else
                        'ASSEGNAZIONE DELL'IMPORTANTISSIMA VARIABILE 'lIdelab' 
                        'PER LO 'SPESOMETRO di FILE TELEMATICO DEI DATI' 
                        'PASSANDO COME 'chiave' IL SUO ID ELABORAZIONE UNIVOCO...
                        oCleSpes.lIdelab = oCleSpes.lSespIdelab
                    End If

                Else

                    ' Called from inside the open communication: pending edits are saved first so
                    ' the file reflects what is on screen, and a failed save stops generation.
                    If Not (Salva(True)) Then
                        Exit Sub
                    End If

                End If

                ' These three checks run only for a data transmission, and any of them can stop
                ' the run before a single file is named or written.
                If Not (oCleSpes.GeneraFileCheckNoteCred()) Then

                    'Attenzione!
                    'Sono presenti righe aggregate con note di accredito, nella sezione attivo/passivo, errata.
                    'Per una correzione automatica aprire e risalvare la comunicazione.
                    'Generazione file annullata.
                    oApp.MsgBoxErr(oApp.Tr(Me, 130280391223122855, _
                                           "ATTENZIONE!" & vbCrLf & _
                                           "Sono presenti righe aggregate con note di accredito, nella sezione attivo/passivo, errata." & vbCrLf & _
                                           "Per una correzione automatica aprire e risalvare la comunicazione." & vbCrLf & _
                                           "Generazione file annullata."))
                    Exit Sub
                End If

                ' The section and account shown in the message are the values held in strQuadro
                ' and strConto after the call; DecodificaQuadro turns the section code into its
                ' description.
                If oCleSpes.RigheConIdivaNullo(strQuadro, strConto) Then

                    ' The default button is No, so pressing Enter stops generation; only an
                    ' explicit Yes goes on with rows lacking the identifier.
                    If oApp.MsgBoxInfoYesNo_DefNo(oApp.Tr(Me, 130244998132224730, _
                                                           "Attenzione!" & vbCrLf & _
                                                           "Esistono righe con 'Identificativo Iva' NON indicato." & vbCrLf & _
                                                           "La prima trovata appartiene al quadro:" & vbCrLf & " . '|" & _
                                                           DecodificaQuadro(strQuadro) & "|'" & vbCrLf & _
                                                           "Conto C/F:" & vbCrLf & " . '|" & _
                                                           strConto & "|'" & vbCrLf & _
                                                           "Proseguire ugualmente?")) = DialogResult.No Then
                        Exit Sub
                    End If

                End If

                'SE SONO STATI TROVATI 'ERRORI DI INCONGRUENZE DEI DATI', È NECESSARIO SEGNALARLI 
                'INSERENDOLI IN UNA APPOSITA 'LISTA'...
                If Not (oCleSpes.ScriviLogPreScritturaFile()) Then

                    ' Generation stops on inconsistent data whatever the answer; the question only
                    ' decides whether the log is opened first, and Yes is the default.
                    If oApp.MsgBoxInfoYesNo_DefYes(oApp.Tr(Me, 130245070723266646, _
                                                           "Attenzione!" & vbCrLf & _
                                                           "Esistono dati incongruenti nello spesometro corrente." & vbCrLf & _
                                                           "Generazione/invio file telematico NON possibile." & vbCrLf & _
                                                           "Visualizzare il file di LOG con l'elenco dei dati non corretti?")) = DialogResult.Yes Then
                        ' Process.Start on a document path opens it with the program the shell
                        ' associates with its extension.
                        System.Diagnostics.Process.Start(oCleSpes.strNomeFileLOG)
                    End If
                    Exit Sub

                End If

            End If

            ' Modal options dialog used on both paths; it works on oCleSpes directly and reports
            ' through fields such as bDatiAnnullato, bDatiZipFile, bDatiInviaEmail and
            ' strDatiPath, while its check boxes ckStampaModello and ckStampaQuadri are read after
            ' it closes.
            frmDati = CType(NTSNewFormModal("FRMEFDATI"), FRMEFDATI)

            oCleClDp = New CLE__CLDP
            frmDati.Init(oMenu, oCleClDp, DittaCorrente, Nothing)

            frmDati.InitEntity(oCleSpes)

            frmDati.ShowDialog()

            'PER 'ABORTIRE' DALLA STAMPA...
            If oCleSpes.bDatiAnnullato Then
                ' Aborting the options dialog on the cancellation path also removes the header
                ' stored by SalvaSPTESTATE_Annullamento, so no cancellation header is left behind.
                If bAnnullamento Then
                    oCleSpes.CancellaSPTESTATE_Annullamento()
                End If
                Exit Sub
            End If

            'Chiave Rivenditore/Partner:
            'solo se la ditta corrente è un rivenditore, non genera il file se la ditta
            'alla quale ci si è collegati è su una partita iva diversa da quella di attivazione
            If (bRivenditore) And (oCleSpes.strDatiB27 <> strAzPiva) Then
                ' Applies only to reseller keys: the run stops when strDatiB27 differs from
                ' strAzPiva, and on the cancellation path the header saved earlier is removed on
                ' the next line.
                oApp.MsgBoxInfo(oApp.Tr(Me, 130275973571726150, _
                                        "ATTENZIONE!" & vbCrLf & _
                                        "CHIAVE RIVENDITORE/PARTNER" & vbCrLf & _
                                        "-- > PARTITA IVA: '|" & strAzPiva & "|'" & vbCrLf & vbCrLf & _
                                        "NON SARA', PERTANTO, POSSIBILE GENERARE L'EVENTUALE FILE TELEMATICO" & vbCrLf & _
                                        "PER AZIENDE CON PARTITA IVA DIVERSA DA QUELLA PRESENTE" & vbCrLf & _
                                        "NELLA CHIAVE DI ATTIVAZIONE."))
                If bAnnullamento Then oCleSpes.CancellaSPTESTATE_Annullamento()
                Exit Sub
            End If

            ' Total of generated files kept on oCleSpes, zeroed before any file of this run is
            ' named.
            oCleSpes.nTotaleFilesGenerati = 0


            '******************************************************************************************************************************************************
            '******************************************************************************************************************************************************
            '*****************
            '**************** PER 'GENERARE I RECORD DI ANNULLAMENTO DEI FILES INVIATI', SI UTILIZZANO 
            '**************** UNA SERIE DI COSE GIA' FATTE 'NELLA GENERAZIONE DEL FILE ORIGINALE'.
            '*****************
            '******************************************************************************************************************************************************
            '******************************************************************************************************************************************************
            If bAnnullamento Then

                ' dttFiles is a form field that lives across calls; the column is added only when
                ' missing, since adding a second "NomeFile" column would raise
                ' DuplicateNameException.
                If dttFiles.Columns.Count = 0 Then
                    dttFiles.Columns.Add("NomeFile", GetType(String))
                End If

                ' The list starts empty so that the PDF, zip, message and mail steps see only this
                ' run's files.
                dttFiles.Clear()
                dttFiles.AcceptChanges()

                ' DeterminaNomeFile sets strNomFile for the cancellation file, and its full path
                ' is recorded in dttFiles before any record is written.
                DeterminaNomeFile(bAnnullamento)

                dttFiles.Rows.Add()
                dttFiles.Rows(dttFiles.Rows.Count - 1)("NomeFile") = oCleSpes.strDatiPath & strNomFile
                dttFiles.AcceptChanges()

                ' The cancellation file carries only A, B and Z records, with no C/D data and no E
                ' record; InserisciRecordB receives True for the cancellation variant.
                InserisciRecordA()

                InserisciRecordB(bAnnullamento)

                InserisciRecordZ()

                ' This single file is neither renumbered nor reordered below, since both steps are
                ' limited to the data transmission.
                ChiudiFile()

            Else

                ' Saves the header of this transmission; a failure stops before any file is named
                ' or created.
                If Not (oCleSpes.SalvaSptestateGeneraFile()) Then
                    Exit Sub
                End If

                ' The header of lIdelab is read only for its record layout; the same table object
                ' is then cleared and reused for the rows.
                oCleSpes.RitornaDatiTestata(oCleSpes.lIdelab, dttSPTESTATE)

                If dttSPTESTATE.Rows.Count > 0 Then
                    strLetturaRecord = CLN__STD.NTSCStr(dttSPTESTATE.Rows(0)("spt_formato"))
                End If

                dttSPTESTATE.Clear()
                dttSPTESTATE.Dispose()

                'CON LA TECNICA SEGUENTE FACCIO RITORNARE TUTTE LE RIGHE PER ESSERE 
                'QUI MANEGGIATE ED ELABORATE PER LA GENERAZIONE DELLE RIGHE DEL FILE TELEMATICO UFFICIALE...
                If Not (oCleSpes.RitornaRigheGenFile(dttSPTESTATE)) Then
                    ' A False result from RitornaRigheGenFile is treated as an empty communication
                    ' and stops the run.
                    oApp.MsgBoxInfo(oApp.Tr(Me, 130265750607143952, _
                                            "Attenzione!" & vbCrLf & _
                                            "Lo spesometro risulta vuoto." & vbCrLf & _
                                            "Procedere con l'estrazione dei dati e riprovare."))
                    Exit Sub
                End If

                'CREAZIONE DATASET SECONDARI PER 'ORDINAMENTO APPOSITO' DELLE RIGHE DEI FILES...
                dttRigheDaInviare.Columns.Add("Quadro", GetType(String))
                ' Column order matters: RigaFile is column 2, which the reordering loops read
                ' through Item(2).
                dttRigheDaInviare.Columns.Add("Progressivo", GetType(Integer))
                dttRigheDaInviare.Columns.Add("RigaFile", GetType(String))
                dttRigheDaInviare.Columns.Add("Lettera", GetType(String))
                dttRigheDaInviare.AcceptChanges()

                ' Receives the lines of one file in the order in which they are written back.
                dttRigheOrdinate.Columns.Add("RigaFile", GetType(String))
                dttRigheOrdinate.AcceptChanges()

                ' Same preparation as on the cancellation path, because either path may be the
                ' first to run on this form.
                If dttFiles.Columns.Count = 0 Then
                    dttFiles.Columns.Add("NomeFile", GetType(String))
                End If

                dttFiles.Clear()
                dttFiles.AcceptChanges()

                'INIZIO GENERAZIONE RECORD 'VERI'
                AzzeraVariabiliFile()

                ' Main loop over the source rows. Each pass writes at most one main record, the
                ' packing loops may consume following rows, BL and TU details write their own
                ' records, and at the end of each pass the current file may be closed.
                For nIndice = 0 To dttSPTESTATE.Rows.Count - 1

                    ' An empty strNomFile means no file is open: a new name is chosen and its full
                    ' path appended to dttFiles, which later drives renumbering, reordering, zip
                    ' and mail.
                    If strNomFile = "" Then
                        DeterminaNomeFile(bAnnullamento)

                        dttFiles.Rows.Add()
                        dttFiles.Rows(dttFiles.Rows.Count - 1)("NomeFile") = oCleSpes.strDatiPath & strNomFile
                        dttFiles.AcceptChanges()

                    End If

                    ' A and B records are written only while their flags are False, that is once
                    ' per file, provided AzzeraVariabiliFile clears the flags when a file is
                    ' closed.
                    If Not bRecordA Then
                        InserisciRecordA()
                    End If

                    If Not bRecordB Then
                        InserisciRecordB(bAnnullamento)
                    End If

                    '************************************************************************************************************************************
                    '************************************************************************************************************************************
                    Select Case strLetturaRecord
                        ' Layout A: every section except TU starts a record with
                        ' InserisciRecordC_D("C") and the following calls add to it in strRiga; TU
                        ' rows instead become D records built from the analytic table.
                        Case "A"

                            ' nQuadro is zeroed whenever the section code differs from the
                            ' previous row's.
                            If CLN__STD.NTSCStr(dttSPTESTATE.Rows(nIndice)("sp_quadro")) <> strQuadroPrecedente Then
                                nQuadro = 0
                            End If

                            If CLN__STD.NTSCStr(dttSPTESTATE.Rows(nIndice)("sp_quadro")) <> "TU" Then
                                InserisciRecordC_D("C")
                            End If
                            Select Case CLN__STD.NTSCStr(dttSPTESTATE.Rows(nIndice)("sp_quadro"))

                                '**************************************************************************************************************************
                                '**************************************************************************************************************************
                                'RIGA FA
                                Case "FA"
                                    ' FA packs up to three rows per record in slots "1" to "3",
                                    ' taking the next row only while it exists and has the same
                                    ' sp_quadro. With rows FA, FA, FA, FA, SA the first record
                                    ' takes rows 0–2 and leaves nIndice at 2, the next pass starts
                                    ' a new record with row 3 in slot "1", and SA waits for the
                                    ' pass after.
                                    InserisciRecordC_FA("1", dttSPTESTATE.Rows(nIndice))

                                    For nConta2 = 2 To 3
                                        If nIndice + 1 <= dttSPTESTATE.Rows.Count - 1 Then

                                            If CLN__STD.NTSCStr(dttSPTESTATE.Rows(nIndice)("sp_quadro")) = CLN__STD.NTSCStr(dttSPTESTATE.Rows(nIndice + 1)("sp_quadro")) Then
                                                nIndice += 1
                                                InserisciRecordC_FA(nConta2.ToString, dttSPTESTATE.Rows(nIndice))
                                            End If

                                        End If
                                    Next

                                '**************************************************************************************************************************
                                '**************************************************************************************************************************
                                'RIGA SA
                                Case "SA"
                                    ' Same packing with up to ten slots per record: eleven
                                    ' adjacent SA rows give one record of ten rows and one of a
                                    ' single row.
                                    InserisciRecordC_SA("1", dttSPTESTATE.Rows(nIndice))

                                    For nConta2 = 2 To 10
                                        If nIndice + 1 <= dttSPTESTATE.Rows.Count - 1 Then

                                            If CLN__STD.NTSCStr(dttSPTESTATE.Rows(nIndice)("sp_quadro")) = CLN__STD.NTSCStr(dttSPTESTATE.Rows(nIndice + 1)("sp_quadro")) Then
                                                nIndice += 1
                                                InserisciRecordC_SA(nConta2.ToString, dttSPTESTATE.Rows(nIndice))
                                            End If

                                        End If
                                    Next

                                '**************************************************************************************************************************
                                '**************************************************************************************************************************
                                'RIGA TU ANALITICA DI UN DETERMINATO QUADRO
                                Case "TU"
                                    ' On the first TU row all analytic TU details are fetched and
                                    ' written at once; later TU rows of the main table only set
                                    ' the flag again and write nothing.
                                    If Not bTUTrovato Then
                                        If oCleSpes.RitornaRigheTUAnalitiche(dttRigheTUAnalitiche) Then
                                            ' Up to three analytic rows per D record, with nConta3
                                            ' advanced inside its own loop: seven details give
                                            ' records of 3, 3 and 1 rows. Unlike the main table,
                                            ' the next detail is taken without comparing sections.
                                            For nConta3 = 0 To dttRigheTUAnalitiche.Rows.Count - 1
                                                InserisciRecordC_D("D")

                                                InserisciRecordD_TU("1", dttRigheTUAnalitiche.Rows(nConta3))

                                                For nConta2 = 2 To 3
                                                    If nConta3 + 1 <= dttRigheTUAnalitiche.Rows.Count - 1 Then
                                                        nConta3 += 1
                                                        InserisciRecordD_TU(nConta2.ToString, dttRigheTUAnalitiche.Rows(nConta3))
                                                    End If
                                                Next

                                                '*************************************************************************************************************************************************************
                                                '*************************************************************************************************************************************************************
                                                'QUA SCRIVO LE RIGHE DEL 'D' ACCUMULATO...
                                                If strRiga.Length < 1898 Then
                                                    ' Every written line is made exactly 1898 characters
                                                    ' long: a 1500-character strRiga gets 398 spaces
                                                    ' before its last character is replaced below.
                                                    strRiga = strRiga & "".PadLeft(1898 - strRiga.Length)
                                                End If

                                                ' Left(…, 1897) plus "A" puts "A" in position 1898
                                                ' whatever the length, so a longer strRiga loses
                                                ' everything past position 1897.
                                                strRiga = Microsoft.VisualBasic.Left(strRiga, 1897) & "A"

                                                ' Each analytic record is written here because the
                                                ' main loop's own write is skipped for TU rows in
                                                ' layout A.
                                                ScriviRigaInFile()
                                                '*************************************************************************************************************************************************************
                                                '*************************************************************************************************************************************************************

                                            Next

                                        End If
                                        ' Emptied once used; the flag set below keeps the table
                                        ' from being queried again in this call.
                                        dttRigheTUAnalitiche.Clear()
                                        dttRigheTUAnalitiche.Dispose()
                                    End If
                                    bTUTrovato = True


                                ' BL rows in layout A take one row per record, with no packing
                                ' loop.
                                Case "BL"
                                    InserisciRecordC_BL(dttSPTESTATE.Rows(nIndice))

                            End Select


                            '**************************************************************************************************************************
                            '**************************************************************************************************************************

                        Case "B"

                            ' Layout B zeroes nQuadro on a change of section in the same way.
                            If CLN__STD.NTSCStr(dttSPTESTATE.Rows(nIndice)("sp_quadro")) <> strQuadroPrecedente Then
                                nQuadro = 0
                            End If

                            ' Layout B: every section except BL starts a D record; BL rows are
                            ' written as C records from the aggregated detail table instead.
                            If CLN__STD.NTSCStr(dttSPTESTATE.Rows(nIndice)("sp_quadro")) <> "BL" Then
                                InserisciRecordC_D("D")
                            End If
                            Select Case CLN__STD.NTSCStr(dttSPTESTATE.Rows(nIndice)("sp_quadro"))


                                '**************************************************************************************************************************
                                '**************************************************************************************************************************
                                'RIGA FE
                                Case "FE"
                                    ' FE packs up to six adjacent rows of the same section per
                                    ' record, so seven FE rows give records of six and one.
                                    InserisciRecordD_FE("1", dttSPTESTATE.Rows(nIndice))

                                    For nConta2 = 2 To 6
                                        If nIndice + 1 <= dttSPTESTATE.Rows.Count - 1 Then

                                            If CLN__STD.NTSCStr(dttSPTESTATE.Rows(nIndice)("sp_quadro")) = CLN__STD.NTSCStr(dttSPTESTATE.Rows(nIndice + 1)("sp_quadro")) Then
                                                nIndice += 1
                                                InserisciRecordD_FE(nConta2.ToString, dttSPTESTATE.Rows(nIndice))
                                            End If

                                        End If
                                    Next
                                    '**************************************************************************************************************************
                                    '**************************************************************************************************************************

                                '**************************************************************************************************************************
                                '**************************************************************************************************************************
                                'RIGA FR
                                Case "FR"
                                    ' FR follows the same six-slot packing as FE.
                                    InserisciRecordD_FR("1", dttSPTESTATE.Rows(nIndice))

                                    For nConta2 = 2 To 6
                                        If nIndice + 1 <= dttSPTESTATE.Rows.Count - 1 Then

                                            If CLN__STD.NTSCStr(dttSPTESTATE.Rows(nIndice)("sp_quadro")) = CLN__STD.NTSCStr(dttSPTESTATE.Rows(nIndice + 1)("sp_quadro")) Then
                                                nIndice += 1
                                                InserisciRecordD_FR(nConta2.ToString, dttSPTESTATE.Rows(nIndice))
                                            End If

                                        End If
                                    Next
                                    '**************************************************************************************************************************
                                    '**************************************************************************************************************************

                                '**************************************************************************************************************************
                                '**************************************************************************************************************************
                                'RIGA NE
                                Case "NE"
                                    ' NE records hold up to ten rows: twelve adjacent NE rows give
                                    ' records of ten and two.
                                    InserisciRecordD_NE("1", dttSPTESTATE.Rows(nIndice))

                                    For nConta2 = 2 To 10
                                        If nIndice + 1 <= dttSPTESTATE.Rows.Count - 1 Then

                                            If CLN__STD.NTSCStr(dttSPTESTATE.Rows(nIndice)("sp_quadro")) = CLN__STD.NTSCStr(dttSPTESTATE.Rows(nIndice + 1)("sp_quadro")) Then
                                                nIndice += 1
                                                InserisciRecordD_NE(nConta2.ToString, dttSPTESTATE.Rows(nIndice))
                                            End If

                                        End If
                                    Next
                                    '**************************************************************************************************************************
                                    '**************************************************************************************************************************

                                '**************************************************************************************************************************
                                '**************************************************************************************************************************
                                'RIGA NR
                                Case "NR"
                                    ' NR holds up to ten rows per record by the same rule.
                                    InserisciRecordD_NR("1", dttSPTESTATE.Rows(nIndice))

                                    For nConta2 = 2 To 10
                                        If nIndice + 1 <= dttSPTESTATE.Rows.Count - 1 Then

                                            If CLN__STD.NTSCStr(dttSPTESTATE.Rows(nIndice)("sp_quadro")) = CLN__STD.NTSCStr(dttSPTESTATE.Rows(nIndice + 1)("sp_quadro")) Then
                                                nIndice += 1
                                                InserisciRecordD_NR(nConta2.ToString, dttSPTESTATE.Rows(nIndice))
                                            End If

                                        End If
                                    Next
                                    '**************************************************************************************************************************
                                    '**************************************************************************************************************************


                                '**************************************************************************************************************************
                                '**************************************************************************************************************************
                                'RIGA DF
                                Case "DF"
                                    ' DF holds up to ten rows per record.
                                    InserisciRecordD_DF("1", dttSPTESTATE.Rows(nIndice))

                                    For nConta2 = 2 To 10
                                        If nIndice + 1 <= dttSPTESTATE.Rows.Count - 1 Then

                                            If CLN__STD.NTSCStr(dttSPTESTATE.Rows(nIndice)("sp_quadro")) = CLN__STD.NTSCStr(dttSPTESTATE.Rows(nIndice + 1)("sp_quadro")) Then
                                                nIndice += 1
                                                InserisciRecordD_DF(nConta2.ToString, dttSPTESTATE.Rows(nIndice))
                                            End If

                                        End If
                                    Next
                                    '**************************************************************************************************************************
                                    '**************************************************************************************************************************

                                '**************************************************************************************************************************
                                '**************************************************************************************************************************
                                'RIGA FN
                                Case "FN"
                                    ' FN holds up to three rows per record.
                                    InserisciRecordD_FN("1", dttSPTESTATE.Rows(nIndice))

                                    For nConta2 = 2 To 3
                                        If nIndice + 1 <= dttSPTESTATE.Rows.Count - 1 Then

                                            If CLN__STD.NTSCStr(dttSPTESTATE.Rows(nIndice)("sp_quadro")) = CLN__STD.NTSCStr(dttSPTESTATE.Rows(nIndice + 1)("sp_quadro")) Then
                                                nIndice += 1
                                                InserisciRecordD_FN(nConta2.ToString, dttSPTESTATE.Rows(nIndice))
                                            End If

                                        End If
                                    Next
                                    '**************************************************************************************************************************
                                    '**************************************************************************************************************************

                                '**************************************************************************************************************************
                                '**************************************************************************************************************************
                                'RIGA SE
                                Case "SE"
                                    ' SE holds up to three rows per record.
                                    InserisciRecordD_SE("1", dttSPTESTATE.Rows(nIndice))

                                    For nConta2 = 2 To 3
                                        If nIndice + 1 <= dttSPTESTATE.Rows.Count - 1 Then

                                            If CLN__STD.NTSCStr(dttSPTESTATE.Rows(nIndice)("sp_quadro")) = CLN__STD.NTSCStr(dttSPTESTATE.Rows(nIndice + 1)("sp_quadro")) Then
                                                nIndice += 1
                                                InserisciRecordD_SE(nConta2.ToString, dttSPTESTATE.Rows(nIndice))
                                            End If

                                        End If
                                    Next
                                    '**************************************************************************************************************************
                                    '**************************************************************************************************************************

                                '**************************************************************************************************************************
                                '**************************************************************************************************************************
                                'RIGA ANALITICA TU 
                                Case "TU"
                                    ' In layout B, TU rows of the main table are packed three per
                                    ' D record like the other sections and are not read from the
                                    ' analytic table.
                                    InserisciRecordD_TU("1", dttSPTESTATE.Rows(nIndice))

                                    For nConta2 = 2 To 3
                                        If nIndice + 1 <= dttSPTESTATE.Rows.Count - 1 Then

                                            If CLN__STD.NTSCStr(dttSPTESTATE.Rows(nIndice)("sp_quadro")) = CLN__STD.NTSCStr(dttSPTESTATE.Rows(nIndice + 1)("sp_quadro")) Then
                                                nIndice += 1
                                                InserisciRecordD_TU(nConta2.ToString, dttSPTESTATE.Rows(nIndice))
                                            End If

                                        End If
                                    Next
                                    '**************************************************************************************************************************
                                    '**************************************************************************************************************************


                                '**************************************************************************************************************************
                                '**************************************************************************************************************************
                                'RIGA ANALITICA BL 
                                Case "BL"
                                    'Se devo scrivere i dettagli delle righe BL aggregate, devo recuperare
                                    'tutte le righe BL "figlio" e scriverle (tutte), perchè le voci singole
                                    'possono essere anche un avere e variare il calcolo dell'aggregato.
                                    If Not bBLTrovato Then
                                        ' The aggregated BL details are fetched on the first BL
                                        ' row, and each becomes its own C record that is padded
                                        ' and written at once; the main loop's own write is
                                        ' skipped for BL rows in layout B.
                                        If oCleSpes.RitornaRigheBLAggregate(dttRigheBLAggregate) Then
                                            For nConta3 = 0 To dttRigheBLAggregate.Rows.Count - 1
                                                InserisciRecordC_D("C")
                                                InserisciRecordC_BL(dttRigheBLAggregate.Rows(nConta3))

                                                '*************************************************************************************************************************************************************
                                                '*************************************************************************************************************************************************************
                                                If strRiga.Length < 1898 Then
                                                    strRiga = strRiga & "".PadLeft(1898 - strRiga.Length)
                                                End If

                                                strRiga = Microsoft.VisualBasic.Left(strRiga, 1897) & "A"

                                                ScriviRigaInFile()
                                                '*************************************************************************************************************************************************************
                                                '*************************************************************************************************************************************************************

                                            Next
                                        End If
                                        dttRigheBLAggregate.Clear()
                                        dttRigheBLAggregate.Dispose()
                                    End If
                                    ' Set even when no aggregated rows were returned, so the query
                                    ' runs at most once per call.
                                    bBLTrovato = True

                            End Select


                            '**************************************************************************************************************************
                            '**************************************************************************************************************************

                    End Select




                    '************************************************************************************************************************************
                    '************************************************************************************************************************************
                    If (CLN__STD.NTSCStr(dttSPTESTATE.Rows(nIndice)("sp_quadro")) = "BL" And strLetturaRecord = "B") Or _
                       (CLN__STD.NTSCStr(dttSPTESTATE.Rows(nIndice)("sp_quadro")) = "TU" And strLetturaRecord = "A") Then


                    Else
                        '*************************************************************************************************************************************************************
                        '*************************************************************************************************************************************************************
                        If strRiga.Length < 1898 Then
                            ' Reached for every row except BL rows in layout B and TU rows in
                            ' layout A, whose records were already written inside their own loops;
                            ' the same 1898-character rule applies.
                            strRiga = strRiga & "".PadLeft(1898 - strRiga.Length)
                        End If

                        strRiga = Microsoft.VisualBasic.Left(strRiga, 1897) & "A"

                        ' ScriviRigaInFile writes what strRiga holds, so the record must be
                        ' complete at this point.
                        ScriviRigaInFile()
                        '*************************************************************************************************************************************************************
                        '*************************************************************************************************************************************************************

                    End If
                    '************************************************************************************************************************************
                    '************************************************************************************************************************************


                    'QUA BISOGNA CHIUDERE IL FILE E RIDEFINIRLO 
                    'CON UN NOME PROGRESSIVO
                    If nIndice = dttSPTESTATE.Rows.Count - 1 Or _
                       nNumeroRighePerFile = nMaxRighePerFile - 2 Then

                        ' The file is closed after the last source row, or once
                        ' nNumeroRighePerFile equals the limit minus two (39998 with the default);
                        ' E and Z records are appended first, then AzzeraVariabiliFile prepares
                        ' the variables for the next file.
                        InserisciRecordE()

                        InserisciRecordZ()

                        ChiudiFile()

                        'SE E' FINITO IL FILE O L'ULTIMA RIGA DELL'ORDINATO DI PARTENZA
                        AzzeraVariabiliFile()

                    Else
                        ' Remembers the section for the next row's nQuadro test; this assignment
                        ' is skipped on a pass that closes a file.
                        strQuadroPrecedente = CLN__STD.NTSCStr(dttSPTESTATE.Rows(nIndice)("sp_quadro"))
                    End If

                Next

            End If

            ' The PDF of the model is produced from the file list when ckStampaModello was checked
            ' in FRMEFDATI, passing along the state of ckStampaQuadri.
            If frmDati.ckStampaModello.Checked Then

                oCleSpes.GeneraPdf(dttFiles, frmDati.ckStampaQuadri.Checked)

            End If

            'NUMERAZIONE PROGRESSIVA DEI FILES GENERATI (FILE n DI TOTALE)...
            If Not (bAnnullamento) And _
               (dttFiles.Rows.Count > 1) Then

                ' Runs only when the data were split over more than one file: each file is read
                ' whole, its characters 522–529 are replaced by a four-digit file number and a
                ' four-digit total, and the text is written back.
                For nIndice = 0 To dttFiles.Rows.Count - 1
                    ' The file is read with code page 1252 and lr1 is closed before ApriFile
                    ' reopens the same path for the rewrite.
                    lr1 = New System.IO.StreamReader(CLN__STD.NTSCStr(dttFiles.Rows(nIndice)("NomeFile")), System.Text.Encoding.GetEncoding(1252))
                    strRiga = lr1.ReadToEnd
                    lr1.Close()
                    ApriFile(CLN__STD.NTSCStr(dttFiles.Rows(nIndice)("NomeFile")))
                    ' Left(…, 521) keeps characters 1–521, Mid(…, 530) keeps everything from 530
                    ' on, and eight characters go between: for the second of three files the
                    ' zero-padded Right(…, 4) values give "0002" and "0003", so positions 522–529
                    ' read "00020003".
                    strRiga = Microsoft.VisualBasic.Left(strRiga, 521) & Microsoft.VisualBasic.Right(("".PadLeft(4, "0"c) & CLN__STD.NTSCStr(nIndice + 1)), 4) & Microsoft.VisualBasic.Right(("".PadLeft(4, "0"c) & CLN__STD.NTSCStr(dttFiles.Rows.Count)), 4) & Mid(strRiga, 530)
                    ' The whole patched text goes out through a single ScriviRigaInFile call.
                    ScriviRigaInFile()
                    ChiudiFile()
                Next

            End If


            '***********************************************************************************************************************************
            '***********************************************************************************************************************************
            'RIORDINAMENTO DELLE RIGHE DI CIASCUN FILE GENERATO...
            If Not (bAnnullamento) And _
                   (dttFiles.Rows.Count > 0) Then

                ' Each data-transmission file is rewritten with A and B first, then all other
                ' records ordered by letter, progressive and section, then E and Z last.
                strRiga = ""

                For nIndice = 0 To dttFiles.Rows.Count - 1

                    ' Each file is read line by line with code page 1252; ReadLine returns Nothing
                    ' at end of file, which ends the Do loop.
                    lr1 = New System.IO.StreamReader(CLN__STD.NTSCStr(dttFiles.Rows(nIndice)("NomeFile")), System.Text.Encoding.GetEncoding(1252))

                    Do
                        strRiga = lr1.ReadLine
                        If Not (strRiga Is Nothing) Then

                            dttRigheDaInviare.Rows.Add()

                            Select Case Microsoft.VisualBasic.Left(strRiga, 1)

                                ' Header and trailer lines get the fixed Progressivo 99999999 and
                                ' their own letter as Quadro, which keeps them out of the middle
                                ' block and lets the Select filters find them.
                                Case "A", "B", "E", "Z"
                                    dttRigheDaInviare.Rows(dttRigheDaInviare.Rows.Count - 1)("Quadro") = Microsoft.VisualBasic.Left(strRiga, 1)
                                    dttRigheDaInviare.Rows(dttRigheDaInviare.Rows.Count - 1)("Progressivo") = 99999999

                                Case Else
                                    ' For C and D records the section code comes from characters
                                    ' 90–91 and the progressive from characters 18–25, so
                                    ' "00000123" gives 123.
                                    dttRigheDaInviare.Rows(dttRigheDaInviare.Rows.Count - 1)("Quadro") = Mid(strRiga, 90, 2)
                                    dttRigheDaInviare.Rows(dttRigheDaInviare.Rows.Count - 1)("Progressivo") = CLN__STD.NTSCInt(Mid(strRiga, 18, 8))


                            End Select

                            dttRigheDaInviare.Rows(dttRigheDaInviare.Rows.Count - 1)("RigaFile") = strRiga
                            dttRigheDaInviare.Rows(dttRigheDaInviare.Rows.Count - 1)("Lettera") = Microsoft.VisualBasic.Left(strRiga, 1)

                            dttRigheDaInviare.AcceptChanges()

                        End If

                    Loop While strRiga IsNot Nothing

                    lr1.Close()

                    '***************************************************************************************************
                    '***************************************************************************************************
                    'ESTRATTO DELLE RIGHE 'A' e 'B'...
                    dttRighe = dttRigheDaInviare.Select("Progressivo = 99999999 AND (Quadro = 'A' OR Quadro = 'B')", "Quadro, Progressivo")

                    ' A and B lines, picked out by the fixed progressive and sorted by letter so
                    ' that A comes first.
                    For nConta2 = 0 To dttRighe.Length - 1
                        dttRigheOrdinate.Rows.Add()
                        ' Item(2) is the RigaFile column, so only the original line text is
                        ' copied.
                        dttRigheOrdinate.Rows(dttRigheOrdinate.Rows.Count - 1)("RigaFile") = dttRighe(nConta2).Item(2)
                        dttRigheOrdinate.AcceptChanges()
                    Next

                    'CICLO PER LE RIGHE DAL PROGRESSIVO 1 IN POI...
                    dttRighe = dttRigheDaInviare.Select("Progressivo < 99999999", "Lettera, Progressivo, Quadro")

                    ' All data records, sorted by Lettera, then progressive, then section: every C
                    ' line comes before every D line, and equal progressives fall into section
                    ' order.
                    For nConta2 = 0 To dttRighe.Length - 1
                        dttRigheOrdinate.Rows.Add()
                        dttRigheOrdinate.Rows(dttRigheOrdinate.Rows.Count - 1)("RigaFile") = dttRighe(nConta2).Item(2)

                        dttRigheOrdinate.AcceptChanges()
                    Next

                    'CICLO PER LE RIGHE E, Z
                    dttRighe = dttRigheDaInviare.Select("Progressivo = 99999999 AND (Quadro = 'E' OR Quadro = 'Z')", "Quadro, Progressivo")

                    ' E and then Z lines close the rewritten file.
                    For nConta2 = 0 To dttRighe.Length - 1
                        dttRigheOrdinate.Rows.Add()
                        dttRigheOrdinate.Rows(dttRigheOrdinate.Rows.Count - 1)("RigaFile") = dttRighe(nConta2).Item(2)
                        dttRigheOrdinate.AcceptChanges()
                    Next
                    '***************************************************************************************************
                    '***************************************************************************************************

                    dttRigheDaInviare.Clear()
                    ' Emptied so that the next file's lines are collected and sorted on their own.
                    dttRigheDaInviare.Dispose()

                    ' The file is reopened and overwritten with the ordered lines; lines that are
                    ' blank after trimming are dropped.
                    ApriFile(CLN__STD.NTSCStr(dttFiles.Rows(nIndice)("NomeFile")))

                    For nConta2 = 0 To dttRigheOrdinate.Rows.Count - 1
                        If CLN__STD.NTSCStr(dttRigheOrdinate.Rows(nConta2)("RigaFile")).Trim <> "" Then
                            strRiga = CLN__STD.NTSCStr(dttRigheOrdinate.Rows(nConta2)("RigaFile"))
                            ScriviRigaInFile()
                        End If
                    Next

                    ChiudiFile()

                    ' dttRigheOrdinate is emptied after each file so every file is rewritten only with
                    ' its own lines.
                    dttRigheOrdinate.Clear()
                    dttRigheOrdinate.Dispose()

                Next
            End If

            '***************************************************
            'GESTIONE GENERAZIONE FILE ZIP
            '***************************************************
            If oCleSpes.bDatiZipFile Then

                ' The temporary folder under strDatiPath is removed with its content and
                ' recreated, so the archive holds only copies of this run's files.
                If Directory.Exists(oCleSpes.strDatiPath & "\ZIP_TEMPORANEA") Then
                    Directory.Delete(oCleSpes.strDatiPath & "\ZIP_TEMPORANEA", True)
                End If
                Directory.CreateDirectory(oCleSpes.strDatiPath & "\ZIP_TEMPORANEA")

                For nConta2 = 0 To dttFiles.Rows.Count - 1
                    ' strOut receives the bare file name, used to place the copy inside the
                    ' temporary folder.
                    strOut = System.IO.Path.GetFileName(CLN__STD.NTSCStr(dttFiles.Rows(nConta2)("NomeFile")))
                    FileCopy(CLN__STD.NTSCStr(dttFiles.Rows(nConta2)("NomeFile")), oCleSpes.strDatiPath & "ZIP_TEMPORANEA\" & strOut)
                Next

                Dim oZip As New CLE__ZIP
                ' The archive named strNomFileZip is created in strDatiPath from the whole
                ' temporary folder, while the generated files stay where they are.
                oZip.Zip(oCleSpes.strDatiPath & strNomFileZip, oCleSpes.strDatiPath & "ZIP_TEMPORANEA")

                ' The temporary copies are deleted once the archive exists.
                If Directory.Exists(oCleSpes.strDatiPath & "\ZIP_TEMPORANEA") Then
                    Directory.Delete(oCleSpes.strDatiPath & "\ZIP_TEMPORANEA", True)
                End If
                oZip = Nothing

            End If


            '*************************************************************************************************************
            '*************************************************************************************************************
            If bAnnullamento Then
                ' From here on strNomFile holds the final message text rather than a file name;
                ' InviaEMail relies on strNomFileZip and dttFiles instead.
                strNomFile = oApp.Tr(Me, 130270088240261657, _
                                    "Generazione file: '|" & strNomFile & "|' terminata.")
            Else
                ' For a data transmission the message lists every full path registered in
                ' dttFiles, one per line.
                strNomFile = oApp.Tr(Me, 130270091973119837, _
                                    "Generazione files:") & vbCrLf

                For nConta2 = 0 To dttFiles.Rows.Count - 1
                    strNomFile &= oApp.Tr(Me, 130270092407882625, _
                                          " . |" & CLN__STD.NTSCStr(dttFiles.Rows(nConta2)("NomeFile")) & "|" & vbCrLf)
                Next nConta2

                strNomFile &= oApp.Tr(Me, 130270093199924757, _
                                      "terminata.")
            End If
            '*************************************************************************************************************
            '*************************************************************************************************************

            oApp.MsgBoxInfo(strNomFile)

            If (oCleSpes.bDatiInviaEmail) And _
               ((oCleSpes.strDatiEmail1.Trim <> "") Or (oCleSpes.strDatiEmail2.Trim <> "")) And _
               (oCleSpes.bDatiStampaModello) And _
               Not (oCleSpes.bDatiStampaQuadri) Then

            Else
                ' The PDF path is kept only when mail is requested with at least one address and
                ' the model was printed without the sections; otherwise it is blanked, so
                ' InviaEMail attaches no PDF.
                oCleSpes.strNamePathFilePDF = ""
            End If

            ' InviaEMail checks the mail option and the addresses itself, so it is called
            ' unconditionally; dttFiles is still filled here because it is cleared only in
            ' Finally.
            InviaEMail(dttFiles)

        Catch ex As Exception

            ' Any error is handled and logged by GestError and is not rethrown; files already
            ' written stay on disk, and Finally still releases the dialogs and tables.
            Dim strErr As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)

        Finally

            ' Runs on every exit, the early Exit Sub paths included; each dialog is disposed only
            ' if it was created.
            If Not (frmEfSesp Is Nothing) Then
                frmEfSesp.Dispose()
            End If
            frmEfSesp = Nothing

            If Not (frmDati Is Nothing) Then
                frmDati.Dispose()
            End If
            frmDati = Nothing

            ' All working tables are cleared and disposed here, dttFiles included, so no file list
            ' carries over to the next call.
            dttSPTESTATE.Clear()
            dttSPTESTATE.Dispose()
            dttRigheBLAggregate.Clear()
            dttRigheBLAggregate.Dispose()
            dttRigheTUAnalitiche.Clear()
            dttRigheTUAnalitiche.Dispose()

            dttFiles.Clear()
            dttFiles.Dispose()

            dttRigheOrdinate.Clear()
            dttRigheOrdinate.Dispose()

        End Try

    End Sub

    ''' <summary>The description of a section (quadro) code; an unknown code is returned as it is.</summary>
    Public Overridable Function DecodificaQuadro(ByVal strQuadro As String) As String
        ' Used in the warning about rows without a VAT identifier, to show the section's
        ' description next to its code.
        Select Case strQuadro
            Case "FA" : Return "FA - Operazioni documentate da fattura esposte in forma aggregata"
            Case "SA" : Return "SA - Operazioni senza fattura esposte in forma aggregata"
            Case "BL" : Return "BL - Operazioni con paesi Black-List/con soggetti non residenti/Acquisti servizi da non residenti"
            Case "FE" : Return "FE - Fatture emesse"
            Case "FR" : Return "FR - Fatture ricevute"
            Case "NE" : Return "NE - Note di variazione emesse"
            Case "NR" : Return "NR - Note di variazione ricevute"
            Case "DF" : Return "DF - Operazioni senza fattura"
            Case "FN" : Return "FN - Operazioni con soggetti non residenti"
            Case "SE" : Return "SE - Acquisti di servizi da non residenti/Acquisti da operatori di San Marino"
            Case "TU" : Return "TU - Operazioni legate al turismo"
        End Select
        Return strQuadro
    End Function

    ''' <summary>
    ''' When FRMEFDATI asked for it, mails the generated files (or their zip) and the PDF of the model
    ''' to one or two addresses, with the program's mail settings (system.net/mailSettings of its
    ''' configuration file; a relative pickup folder is taken inside the program's folder).
    ''' </summary>
    Public Overridable Sub InviaEMail(ByVal dttFiles As DataTable)
        Dim cfgSmtp As System.Net.Configuration.SmtpSection
        Try
            ' With no mail option or no address there is nothing to send; these are the same
            ' conditions GeneraFile tests before deciding whether to keep the PDF path.
            If Not oCleSpes.bDatiInviaEmail Then Exit Sub
            If oCleSpes.strDatiEmail1.Trim = "" And oCleSpes.strDatiEmail2.Trim = "" Then Exit Sub

            ' The settings come from the system.net/mailSettings/smtp section of the application's
            ' configuration, and the SmtpClient is then set up explicitly from them.
            cfgSmtp = CType(System.Configuration.ConfigurationManager.GetSection("system.net/mailSettings/smtp"), System.Net.Configuration.SmtpSection)
            ' Using disposes both the client and the message, which also releases the attachment
            ' files whether sending succeeds or fails.
            Using smtp As New System.Net.Mail.SmtpClient, msg As New System.Net.Mail.MailMessage
                ' DeliveryMethod chooses between a pickup folder and a network server, and only
                ' the settings of the chosen method are copied.
                smtp.DeliveryMethod = cfgSmtp.DeliveryMethod
                If cfgSmtp.DeliveryMethod = System.Net.Mail.SmtpDeliveryMethod.SpecifiedPickupDirectory Then
                    ' Path.Combine returns the configured location unchanged when it is absolute
                    ' and otherwise places it under the application's base folder; CreateDirectory
                    ' does nothing if the folder already exists.
                    smtp.PickupDirectoryLocation = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, cfgSmtp.SpecifiedPickupDirectory.PickupDirectoryLocation)
                    Directory.CreateDirectory(smtp.PickupDirectoryLocation)
                Else
                    smtp.Host = cfgSmtp.Network.Host
                    smtp.Port = cfgSmtp.Network.Port
                    smtp.EnableSsl = cfgSmtp.Network.EnableSsl
                    ' Credentials are set only when a user name is configured; otherwise none are
                    ' assigned.
                    If cfgSmtp.Network.UserName <> "" Then smtp.Credentials = New System.Net.NetworkCredential(cfgSmtp.Network.UserName, cfgSmtp.Network.Password)
                End If

                ' The sender is the configured From address.
                msg.From = New System.Net.Mail.MailAddress(cfgSmtp.From)
                msg.To.Add(oCleSpes.strDatiEmail1.Trim)
                ' The second address is added only when it is filled and differs from the first
                ' ignoring case, so the same mailbox is not listed twice.
                If oCleSpes.strDatiEmail2.Trim <> "" And oCleSpes.strDatiEmail2.Trim.ToLower <> oCleSpes.strDatiEmail1.Trim.ToLower Then
                    msg.To.Add(oCleSpes.strDatiEmail2.Trim)
                End If
                ' The subject names the current company through DittaCorrente; subject and body
                ' both pass 0 as their translation id.
                msg.Subject = oApp.Tr(Me, 0, "Spesometro - file telematico della ditta |" & DittaCorrente & "|")
                msg.Body = oApp.Tr(Me, 0, "In allegato il file telematico della comunicazione polivalente.")

                '**** i file (o il loro zip) e il pdf del modello
                If oCleSpes.bDatiZipFile Then
                    ' With the zip option, the archive built in GeneraFile is attached instead of
                    ' the single files.
                    msg.Attachments.Add(New System.Net.Mail.Attachment(oCleSpes.strDatiPath & strNomFileZip))
                Else
                    ' Otherwise each file registered in dttFiles is attached from its full path.
                    For Each dtrFile As DataRow In dttFiles.Rows
                        msg.Attachments.Add(New System.Net.Mail.Attachment(CLN__STD.NTSCStr(dtrFile("NomeFile"))))
                    Next
                End If
                ' The PDF is attached only when GeneraFile left its path filled.
                If oCleSpes.strNamePathFilePDF <> "" Then
                    msg.Attachments.Add(New System.Net.Mail.Attachment(oCleSpes.strNamePathFilePDF))
                End If

                ' Depending on DeliveryMethod, Send either delivers through the configured host or
                ' drops the message into the pickup folder.
                smtp.Send(msg)
            End Using
        Catch ex As Exception
            ' Mail errors are handled by GestError and do not reach GeneraFile; the generated
            ' files are left as they are.
            Dim strErr As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

End Class
