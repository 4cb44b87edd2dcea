Partial Public Class FRMEFSPES
    Inherits FRM__CHIL

    ''' <summary>
    ''' Builds and writes the supply header line: 1897 characters plus the closing "A", 1898 in
    ''' total. Every field is fixed-width, so a changed length moves everything after it.
    ''' </summary>
    Public Overridable Sub InserisciRecordA()
        Try
            'preparo la riga
            strRiga = "A"

            'codice fornitura dati
            strRiga += New String(" ", 14)
            strRiga += "NSP00"

            'tipo trasmissione
            strRiga += IIf(oCleSpes.nDatiA4 = 0, "01", "10").ToString

            'codice fiscale
            If oCleSpes.nDatiA4 = 1 Then
                ' Strings.Left of the value plus 16 spaces pads short values and truncates long
                ' ones to exactly 16. For example, an 11-digit partita IVA gets 5 trailing blanks.
                strRiga += Strings.Left(oCleSpes.strDatiB52 & New String(" ", 16), 16)
            Else
                ' A blank or all-space partita IVA counts as missing, and the taxpayer's codice
                ' fiscale is used instead.
                If oCleSpes.strDatiB41.Trim() <> "" Then
                    strRiga += Strings.Left(oCleSpes.strDatiB41 & New String(" ", 16), 16)
                Else
                    strRiga += Strings.Left(oCleSpes.strDatiB2 & New String(" ", 16), 16)
                End If
            End If

            'libera
            strRiga += New String(" ", 483)

            'numero record C trasmessi (4 numerico)
            strRiga += New String("0", 4)

            'numero record D trasmessi (4 numerico)
            strRiga += New String("0", 4)

            'libera
            strRiga += New String(" ", 100)

            'libera
            strRiga += New String(" ", 1068)

            'libera
            strRiga += New String(" ", 200)

            strRiga += "A"

            ScriviRigaInFile()

            ' Set only after the write call returns. If an exception occurs, the flag keeps its
            ' previous value.
            bRecordA = True

        Catch ex As Exception
            ' Errors are logged and not rethrown, so the caller sees no exception and only the
            ' flag tells it whether the record was written.
            Dim strErrore As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub InserisciRecordB(bAnnullamento As Boolean)
        Try
            'preparo la riga
            strRiga = "B"

            'codice fiscale del soggetto obbligato
            strRiga += Strings.Left(oCleSpes.strDatiB2 & New String(" ", 16), 16)

            'identificativo della forma giuridica del contribuente (7 numerico)
            strRiga += New String("0", 7)

            'identificativo progressivo della serie del contribuente (1 numerico, '1')
            strRiga += "1"

            'identificativo progressivo di quadro FA o FE (3 spazi)
            strRiga += New String(" ", 3)

            'denominazione (campo obbligatorio solo per contribuenti diversi dalle persone fisiche) (25 spazi)
            strRiga += New String(" ", 25)

            'libera (20 spazi)
            strRiga += New String(" ", 20)

            'software house (11 numerico)
            strRiga += "01234567890"

            'libera (5 spazi)
            strRiga += New String(" ", 5)

            'tipo comunicazione (3, 100 invio, 010 sostituzione, 001 annullamento)
            Select Case strTipocom
                ' Any strTipocom other than O, S or A appends nothing, so the line comes out three
                ' characters short and every later field shifts left. Callers must set one of
                ' these three codes.
                Case "O" : strRiga += "100"
                Case "S" : strRiga += "010"
                Case "A" : strRiga += "001"
            End Select

            'progressivo protocollo di trasmissione telematica (17 numerico)
            strRiga += Strings.Right(New String("0", 17) & strProtcom.ToString(), 17)

            'progressivo del documento (6 numerico)
            strRiga += Strings.Right(New String("0", 6) & lProtdoc.ToString(), 6)

            'identificativo modello (2 numerico)
            '00 annullamento
            '10 modello A
            '01 modello B
            If bAnnullamento = True Then
                ' A cancellation writes model "00" and all-zero section flags, whatever strFormato
                ' and the section fields hold.
                strRiga += "00"
            Else
                ' Likewise, a strFormato other than A or B appends nothing and shifts the rest of
                ' the record by two.
                Select Case strFormato
                    Case "A" : strRiga += "10"
                    Case "B" : strRiga += "01"
                End Select
            End If

            'presenza quadri (12 numerico, obbligatorio)
            '1 presenza quadro, 0 assenza quadro
            '1^ digit quadro FA
            '2^ digit quadro SA
            '3^ digit quadro BL
            '4^ digit quadro FE
            '5^ digit quadro FR
            '6^ digit quadro NE
            '7^ digit quadro NR
            '8^ digit quadro DF
            '9^ digit quadro FN
            '10^ digit quadro SE
            '11^ digit quadro TU
            If bAnnullamento = True Then
                strRiga += New String("0", 12)
            Else
                ' Only an exact "S" sets a flag. Lower case, blank or Nothing all give "0".
                strRiga += IIf(strQuadroFA = "S", "1", "0").ToString
                strRiga += IIf(strQuadroSA = "S", "1", "0").ToString
                strRiga += IIf(strQuadroBL = "S", "1", "0").ToString
                strRiga += IIf(strQuadroFE = "S", "1", "0").ToString
                strRiga += IIf(strQuadroFR = "S", "1", "0").ToString
                strRiga += IIf(strQuadroNE = "S", "1", "0").ToString
                strRiga += IIf(strQuadroNR = "S", "1", "0").ToString
                strRiga += IIf(strQuadroDF = "S", "1", "0").ToString
                strRiga += IIf(strQuadroFN = "S", "1", "0").ToString
                strRiga += IIf(strQuadroSE = "S", "1", "0").ToString
                strRiga += IIf(strQuadroTU = "S", "1", "0").ToString
                ' Outside a cancellation, the twelfth digit is always "1".
                strRiga += "1"
            End If

            'codice operatività (11 spazi)
            strRiga += Strings.Left(oCleSpes.strDatiB27 & New String(" ", 11), 11)

            'numero progressivo (6 numerico)
            strRiga += Strings.Left(oCleSpes.strDatiB28 & New String(" ", 6), 6)

            'numero identificativo consorzio (12 spazi)
            strRiga += Strings.Left(oCleSpes.strDatiB29 & New String(" ", 12), 12)

            'codice fiscale dichiarante (12 spazi)
            strRiga += Strings.Left(oCleSpes.strDatiB30 & New String(" ", 12), 12)

            'denominazione dichiarante (50 spazi)
            strRiga += Strings.Left(oCleSpes.strDatiB31 & New String(" ", 50), 50)

            'comune della sede legale dichiarante (24 spazi)
            strRiga += Strings.Left(oCleSpes.strDatiB32 & New String(" ", 24), 24)

            'sigla della provincia la cui sede legale e' percinente al dichiarante (20 spazi)
            strRiga += Strings.Left(oCleSpes.strDatiB33 & New String(" ", 20), 20)

            'identificativo sesso (1): M masc., F fem.
            If oCleSpes.nDatiB34 <> -1 Then
                ' A value of -1 means not set and gives a blank. 0 gives M, and any other value
                ' gives F.
                strRiga += IIf(oCleSpes.nDatiB34 = 0, "M", "F").ToString
            Else
                strRiga += New String(" ", 1)
            End If

            'data di nascita (numerico in formato gg/mm/aaaa)
            If oCleSpes.strDatiB35.Trim() <> "" Then
                ' Written as ddmmyyyy: 5 March 1980 becomes "05031980". A blank date gives eight
                ' zeros.
                strRiga += Strings.Right("0" & CLN__STD.NTSCStr(CLN__STD.NTSCDate(oCleSpes.strDatiB35).Day), 2) & Strings.Right("0" & CLN__STD.NTSCStr(CLN__STD.NTSCDate(oCleSpes.strDatiB35).Month), 2) & CLN__STD.NTSCStr(CLN__STD.NTSCDate(oCleSpes.strDatiB35).Year)
            Else
                strRiga += New String("0", 8)
            End If

            'comune di nascita (40 spazi)
            strRiga += Strings.Left(oCleSpes.strDatiB36 & New String(" ", 40), 40)

            'provincia di nascita (2 spazi)
            strRiga += Strings.Left(oCleSpes.strDatiB37 & New String(" ", 2), 2)

            'telefono (60 spazi)
            strRiga += Strings.Left(CLN__STD.NTSCStr(oCleSpes.strDatiB38) & New String(" ", 60), 60)

            'anno di imposta 
            strRiga += CLN__STD.NTSCStr(nAnno)

            'periodo d'imposta da
            Select Case nMese
                ' A month of 0 gives two blanks, 1 to 12 gives the month as two digits, and 13 to
                ' 16 map to quarters: 15 - 13 = 2 gives "T3". Any other value appends nothing and
                ' shifts later fields.
                Case 0 : strRiga += New String(" ", 2)
                Case 1 To 12 : strRiga += Strings.Right("0" & nMese.ToString(), 2)
                Case Else
                    Select Case nMese - 13
                        Case 0 : strRiga += "T1"
                        Case 1 : strRiga += "T2"
                        Case 2 : strRiga += "T3"
                        Case 3 : strRiga += "T4"
                    End Select
            End Select

            'Partita IVA (16 spazi)
            strRiga += Strings.Left(oCleSpes.strDatiB41 & New String(" ", 16), 16)

            'Codice carica (2 numerico, da 00 a 12)
            strRiga += oCleSpes.strDatiB42

            'Data inizio attività ( o inizio della variazione della partita IVA) in formato gg/mm/aaaa (numerico)
            If oCleSpes.strDatiB43.Trim <> "" Then
                strRiga += Strings.Right("0" & CLN__STD.NTSCStr(CLN__STD.NTSCDate(oCleSpes.strDatiB43).Day), 2) & Strings.Right("0" & CLN__STD.NTSCStr(CLN__STD.NTSCDate(oCleSpes.strDatiB43).Month), 2) & CLN__STD.NTSCStr(CLN__STD.NTSCDate(oCleSpes.strDatiB43).Year)
            Else : strRiga += New String("0", 8)
            End If

            'Data cessazione attività (o cessazione della variazione della partita IVA) in formato gg/mm/aaaa (numerico)
            If oCleSpes.strDatiB44.Trim <> "" Then
                strRiga += Strings.Right("0" & CLN__STD.NTSCStr(CLN__STD.NTSCDate(oCleSpes.strDatiB44).Day), 2) & Strings.Right("0" & CLN__STD.NTSCStr(CLN__STD.NTSCDate(oCleSpes.strDatiB44).Month), 2) & CLN__STD.NTSCStr(CLN__STD.NTSCDate(oCleSpes.strDatiB44).Year)
            Else : strRiga += New String("0", 8)
            End If

            'denominazione del contribuente (24 spazi)
            strRiga += Strings.Left(oCleSpes.strDatiB45 & New String(" ", 24), 24)

            'comune della sede legale del contribuente (20 spazi)
            strRiga += Strings.Left(oCleSpes.strDatiB46 & New String(" ", 20), 20)

            'Flag identificativo di sesso (1): M maschile, F femminile
            If oCleSpes.bDatiSelTab = True Then
                ' The taxpayer's sex is written only when both flags are set; otherwise the field
                ' is left blank.
                If oCleSpes.bDatiPersonaFisica = True Then
                    strRiga += IIf(oCleSpes.nDatiB47 = 0, "M", "F").ToString
                Else : strRiga += New String(" ", 1)
                End If
            Else : strRiga += New String(" ", 1)
            End If

            'data di nascita del contribuente espressa in formato gg/mm/aaaa (8 numerico)
            If oCleSpes.strDatiB48.Trim <> "" Then
                strRiga += Strings.Right("0" & CLN__STD.NTSCStr(CLN__STD.NTSCDate(oCleSpes.strDatiB48).Day), 2) & Strings.Right("0" & CLN__STD.NTSCStr(CLN__STD.NTSCDate(oCleSpes.strDatiB48).Month), 2) & CLN__STD.NTSCStr(CLN__STD.NTSCDate(oCleSpes.strDatiB48).Year)
            Else : strRiga += New String("0", 8)
            End If

            'comune di nascita del contribuente (40 spazi)
            strRiga += Strings.Left(oCleSpes.strDatiB49 & New String(" ", 40), 40)

            'provincia di nascita del contribuente (2 spazi)
            strRiga += Strings.Left(oCleSpes.strDatiB50 & New String(" ", 2), 2)

            'telefono del contribuente (60 spazi)
            strRiga += Strings.Left(oCleSpes.strDatiB51 & New String(" ", 60), 60)

            'modalità di presentazione (5 numerico)
            If oCleSpes.nDatiA4 = 0 Then
                ' This branch must fill the same 31 characters as the other branch (16 + 5 + 1 + 1
                ' + 8), so every later field keeps its position whichever branch runs.
                strRiga += New String(" ", 16)
                strRiga += New String("0", 5)
                strRiga += "0"
                strRiga += " "
                strRiga += New String("0", 8)
            Else
                'codice fiscale del dichiarante 
                strRiga += Strings.Left(oCleSpes.strDatiB52 & New String(" ", 16), 16)

                'numero di riquadri riempiti cartaceo (5)
                strRiga += Strings.Right(New String("0", 5) & oCleSpes.strDatiB53, 5)

                'tipologie firmatari (1 numerico, 1 contribuente, 2 mediatore, 3 incaricato)
                strRiga += oCleSpes.nDatiB54.ToString()

                'carica del firmatario (1 spazio)
                strRiga += " "

                'data dell'impegno a trasmette in formato gg/mm/aaaa (8 num - solo telematica)
                strRiga += Strings.Right("0" & CLN__STD.NTSCStr(CLN__STD.NTSCDate(oCleSpes.strDatiB56).Day), 2) & Strings.Right("0" & CLN__STD.NTSCStr(CLN__STD.NTSCDate(oCleSpes.strDatiB56).Month), 2) & CLN__STD.NTSCStr(CLN__STD.NTSCDate(oCleSpes.strDatiB56).Year)

            End If

            'libera
            strRiga += New String(" ", 1258)

            'libera (20 spazi)
            strRiga += New String(" ", 20)

            'libera
            strRiga += New String(" ", 18)
            strRiga += "A"

            ScriviRigaInFile()

            ' Set only when the whole line was built and written.
            bRecordB = True

        Catch ex As Exception
            ' Logged and swallowed like record A; bRecordB stays unchanged on failure.
            Dim strErrore As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Starts a new C or D line in strRiga and writes only its 89-character header. The caller
    ''' appends the FA fields and writes the line out.
    ''' </summary>
    Public Overridable Sub InserisciRecordC_D(strTipo As String)
        Try
            'preparo la riga
            strRiga = strTipo

            'codice fiscale del soggetto obbligato
            strRiga += Strings.Left(oCleSpes.strDatiB2 & New String(" ", 16), 16)

            'numero progressivo modello (8 numerico parte da 1 incrementa di 1)
            nQuadro += 1
            ' nQuadro is incremented before use, so the first record gets "00000001". This method
            ' never resets it; reset it before starting a new file.
            strRiga += Strings.Right(New String("0", 8) & CLN__STD.NTSCStr(nQuadro), 8)

            'identificativo progressivo del quadro (in bianco come da specifiche)
            strRiga += New String(" ", 3)

            'denominazione (campo obbligatorio solo per i soggetti diversi dalle persone fisiche) in bianco come da specifiche
            strRiga += New String(" ", 25)

            'comuni (in bianco come da specifiche)
            strRiga += New String(" ", 20)

            'software house (valorizzato dai produttori di software. Se si lascia in bianco, la struttura che riceve i modelli dichiarativi lo deve valorizzare obbligatoriamente come specificato dalla software house stessa.)
            strRiga += "01234567890"

            'libera
            strRiga += New String(" ", 5)

            'Valorizzazione dei totali parziali (parte da 0 e incrementa di 1 ogni record).
            Select Case strTipo
                ' Any strTipo other than C or D is written but counted in neither total.
                Case "C" : nCountRecordC += 1
                Case "D" : nCountRecordD += 1
            End Select
        Catch ex As Exception
            Dim strErrore As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Appends to strRiga the element of a text field: code quadro + section (3) + field (3) and the
    ''' value left-aligned in 16 characters; a longer text goes on in more elements with the same
    ''' code, each starting with "+". A blank value adds nothing.
    ''' </summary>
    Public Overridable Sub RitornaRiga(ByVal strQuadro As String, ByVal strSezione As String, ByVal strCampo As String, ByVal strValore As String)
        Dim strCodice As String
        Try
            strValore = CLN__STD.NTSCStr(strValore).Trim
            If strValore = "" Then Exit Sub
            strCodice = strQuadro & Strings.Right("000" & strSezione, 3) & Strings.Right("000" & strCampo, 3)
            strRiga += strCodice & Strings.Left(strValore & New String(" ", 16), 16)
            strValore = Mid(strValore, 17)
            Do While strValore <> ""
                strRiga += strCodice & Strings.Left("+" & strValore & New String(" ", 16), 16)
                strValore = Mid(strValore, 16)
            Loop
        Catch ex As Exception
            Dim strErrore As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Replaces grave and acute vowels, upper and lower case, with the plain vowel, as FRMEFDATI does;
    ''' the result is also left in strOut.
    ''' </summary>
    Public Overridable Function ConvCaratteriSpeciali(ByVal strIn As String) As String
        strOut = ""
        For i As Integer = 1 To Len(strIn)
            Select Case Mid(strIn, i, 1)
                Case "À", "Á" : strOut += "A"
                Case "È", "É" : strOut += "E"
                Case "Ì", "Í" : strOut += "I"
                Case "Ò", "Ó" : strOut += "O"
                Case "Ù", "Ú" : strOut += "U"
                Case "à", "á" : strOut += "a"
                Case "è", "é" : strOut += "e"
                Case "ì", "í" : strOut += "i"
                Case "ò", "ó" : strOut += "o"
                Case "ù", "ú" : strOut += "u"
                Case Else : strOut += Mid(strIn, i, 1)
            End Select
        Next
        Return strOut
    End Function

    ''' <summary>
    ''' Appends to the strRiga that InserisciRecordC_D started, without writing it out. Each field
    ''' is an "FA00" + strSezione + three-digit code key followed by a 16-character value. Numbers
    ''' are right-aligned with spaces and text is left-aligned.
    ''' </summary>
    Public Overridable Sub InserisciRecordC_FA(strSezione As String, dtrT As DataRow)
        Try
            ' A summary row writes field 003 with the value "1" instead of a counterparty id.
            ' Otherwise the partita IVA (001) wins, and the codice fiscale (002) is used only when
            ' the partita IVA is blank.
            If CLN__STD.NTSCStr(dtrT("sp_riepilogativo")) = "S" Then
                strRiga += "FA00" & strSezione & "003" & Strings.Right(New String(" ", 16) & "1", 16)
            Else
                If CLN__STD.NTSCStr(dtrT("sp_pariva")).Trim <> "" Then
                    strRiga += "FA00" & strSezione & "001" & Strings.Left(CLN__STD.NTSCStr(dtrT("sp_pariva")) & New String(" ", 16), 16)
                Else
                    strRiga += "FA00" & strSezione & "002" & Strings.Left(CLN__STD.NTSCStr(dtrT("sp_codfis")) & New String(" ", 16), 16)
                End If
            End If

            'Numero di operatori e corrispettivi giornalieri cumulati
            If CLN__STD.NTSCInt(dtrT("sp_opattive")) > 0 Then
                strRiga += "FA00" & strSezione & "004" & Strings.Right(New String(" ", 16) & CLN__STD.NTSCStr(dtrT("sp_opattive")), 16)
            End If

            If CLN__STD.NTSCInt(dtrT("sp_oppassive")) > 0 Then
                strRiga += "FA00" & strSezione & "005" & Strings.Right(New String(" ", 16) & CLN__STD.NTSCStr(dtrT("sp_oppassive")), 16)
            End If

            If CLN__STD.NTSCStr(dtrT("sp_nolleas")).Trim <> "" Then
                strRiga += "FA00" & strSezione & "006" & Strings.Left(CLN__STD.NTSCStr(dtrT("sp_nolleas")) & New String(" ", 16), 16)
            End If

            ' Active amounts are written only when the active operation count is positive. Zero
            ' amounts are left out entirely, not written as zero.
            If CLN__STD.NTSCInt(dtrT("sp_opattive")) > 0 Then
                ' Each amount goes through NTSCInt, so it is emitted as a whole number with no
                ' decimal part.
                If CLN__STD.NTSCDec(dtrT("sp_imponibatt")) <> 0 Then strRiga += "FA00" & strSezione & "007" & Strings.Right(New String(" ", 16) & CLN__STD.NTSCInt(dtrT("sp_imponibatt")).ToString, 16)
                If CLN__STD.NTSCDec(dtrT("sp_impostaatt")) <> 0 Then strRiga += "FA00" & strSezione & "008" & Strings.Right(New String(" ", 16) & CLN__STD.NTSCInt(dtrT("sp_impostaatt")).ToString, 16)
                If CLN__STD.NTSCDec(dtrT("sp_ivanonespatt")) <> 0 Then strRiga += "FA00" & strSezione & "009" & Strings.Right(New String(" ", 16) & CLN__STD.NTSCInt(dtrT("sp_ivanonespatt")).ToString, 16)
                If CLN__STD.NTSCDec(dtrT("sp_imponibvaratt")) <> 0 Then strRiga += "FA00" & strSezione & "010" & Strings.Right(New String(" ", 16) & CLN__STD.NTSCInt(dtrT("sp_imponibvaratt")).ToString, 16)
                If CLN__STD.NTSCDec(dtrT("sp_impvaratt")) <> 0 Then strRiga += "FA00" & strSezione & "011" & Strings.Right(New String(" ", 16) & CLN__STD.NTSCInt(dtrT("sp_impvaratt")).ToString, 16)
            End If

            If CLN__STD.NTSCInt(dtrT("sp_oppassive")) > 0 Then
                If CLN__STD.NTSCDec(dtrT("sp_imponibpass")) <> 0 Then strRiga += "FA00" & strSezione & "012" & Strings.Right(New String(" ", 16) & CLN__STD.NTSCInt(dtrT("sp_imponibpass")).ToString, 16)
                If CLN__STD.NTSCDec(dtrT("sp_impostapass")) <> 0 Then strRiga += "FA00" & strSezione & "013" & Strings.Right(New String(" ", 16) & CLN__STD.NTSCInt(dtrT("sp_impostapass")).ToString, 16)
                If CLN__STD.NTSCDec(dtrT("sp_ivanonesppass")) <> 0 Then strRiga += "FA00" & strSezione & "014" & Strings.Right(New String(" ", 16) & CLN__STD.NTSCInt(dtrT("sp_ivanonesppass")).ToString, 16)
                If CLN__STD.NTSCDec(dtrT("sp_imponibvarpass")) <> 0 Then strRiga += "FA00" & strSezione & "015" & Strings.Right(New String(" ", 16) & CLN__STD.NTSCInt(dtrT("sp_imponibvarpass")).ToString, 16)
                If CLN__STD.NTSCDec(dtrT("sp_impvarpass")) <> 0 Then strRiga += "FA00" & strSezione & "016" & Strings.Right(New String(" ", 16) & CLN__STD.NTSCInt(dtrT("sp_impvarpass")).ToString, 16)
            End If

            ' Counted once per row, even when only the identifier field was appended.
            nCountFA += 1
        Catch ex As Exception
            ' An exception is logged and not rethrown. Fields appended before the failure stay in
            ' strRiga, and nCountFA is not incremented.
            Dim strErrore As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub
End Class
