Partial Public Class CLEEFSPES

#Region " Numerazione "
    ''' <summary>Sets the run numerator of every company back to 1 (the current company always gets one).</summary>
    Public Sub AzzeraNumeratore()
        Try
            Db.Execute("UPDATE spnumera SET nu_progr = 1")
            Db.Execute("INSERT OR IGNORE INTO spnumera (codditt, nu_progr) VALUES (@p0, 1)", Ditta)
        Catch ex As Exception
            GestError(ex, Nothing, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>Proposes in lIdelab the first run number of the company, from the numerator up, that no run uses; strMessageNumerazione says which numbers were skipped.</summary>
    Public Function ProponiProgressivo() As Boolean
        Try
            strMessageNumerazione = ""
            Dim nPrimo As Integer = Math.Max(1, NTSCInt(Db.ExecuteScalar("SELECT nu_progr FROM spnumera WHERE codditt = @p0", Ditta)))
            Dim nProgr As Integer = nPrimo
            Do While NTSCInt(Db.ExecuteScalar("SELECT COUNT(*) FROM spelab WHERE codditt = @p0 AND spt_idelab = @p1", Ditta, nProgr)) > 0
                nProgr += 1
            Loop
            If nProgr <> nPrimo Then
                strMessageNumerazione = "Attenzione!" & vbCrLf & "I numeri di elaborazione da |" & nPrimo & "| a |" & (nProgr - 1) & "| sono già utilizzati." & vbCrLf & "Viene proposto il numero |" & nProgr & "|."
            End If
            lIdelab = nProgr
            Return True
        Catch ex As Exception
            GestError(ex, Nothing, "", oApp.InfoError, oApp.ErrorLogFile, True)
            Return False
        End Try
    End Function
#End Region

#Region " Estrazione "
    ''' <summary>
    ''' The company's VAT movements registered in year nAnno, with the columns strColonne of moviva (alias m), of the
    ''' VAT code tabciva (ci), of the reason tabcaus (ca) and of the account anagra (an). bEstratti True gives the
    ''' movements the extraction takes, False the others (the "registrazioni escluse"). nUsa (CLU__SPES.EnOpzEstr):
    ''' ANNO takes the VAT codes whose 'Tipo Iva' is not out of scope (F) and that are not 'Esente pro-rata',
    ''' ELENCHI those whose 'Elenchi Iva' is S.
    ''' </summary>
    Protected Function MovimentiIva(ByVal strColonne As String, ByVal nAnno As Integer, ByVal nUsa As Integer, ByVal bEstratti As Boolean) As DataTable
        Dim strRegola As String = "IFNULL(ci.tb_tipoiva, '') <> 'F' AND IFNULL(ci.tb_esprorata, 'N') <> 'S'"
        If nUsa = CLU__SPES.EnOpzEstr.ELENCHI Then strRegola = "IFNULL(ci.tb_elenchi, 'N') = 'S'"
        Return Db.OpenRecordset("SELECT " & strColonne & " FROM moviva m LEFT JOIN tabciva ci ON ci.tb_codciva = m.mi_codiva " &
                                "LEFT JOIN tabcaus ca ON ca.tb_codcaus = m.mi_causale LEFT JOIN anagra an ON an.codditt = m.codditt AND an.an_conto = m.mi_contocf " &
                                "WHERE m.codditt = @p0 AND m.mi_datreg >= @p1 AND m.mi_datreg < @p2 AND " & If(bEstratti, "", "NOT ") & "(" & strRegola & ") " &
                                "ORDER BY m.mi_datreg, m.mi_numreg, m.mi_riga", Ditta, nAnno & "-01-01", (nAnno + 1) & "-01-01")
    End Function

    ''' <summary>
    ''' Extracts the VAT movements of year nNuspAnno into dsShared (SPTESTATE, SPRIGHE) for the data chosen in
    ''' FRMEFNUSP: one row per document and section (the VAT lines of a registration are summed), one header per
    ''' section and counterparty with its totals. dttTestata is left without rows: the form adds the run header.
    ''' </summary>
    Public Function EstraiDati() As Boolean
        Try
            '**** Nuova elaborazione vuota
            NuoveTabelle()
            dttTestata.Rows.Clear()
            Dim dtT As DataTable = dsShared.Tables("SPTESTATE"), dtR As DataTable = dsShared.Tables("SPRIGHE")
            Dim dicTestate As New Dictionary(Of String, DataRow), dicRighe As New Dictionary(Of String, DataRow)
            Dim dicConti As Dictionary(Of Integer, DataRow) = DatiAnagrafici(nNuspAnno)
            Dim dicStati As New Dictionary(Of Integer, DataRow)
            For Each s As DataRow In Db.OpenRecordset("SELECT * FROM tabstat").Rows
                dicStati(NTSCInt(s("tb_codstat"))) = s
            Next

            Dim dttMov As DataTable = MovimentiIva("m.*, IFNULL(ci.tb_tipoiva, 'I') AS xx_tipoiva, IFNULL(ci.tb_revcharge, 'N') AS xx_revchiva, IFNULL(ci.tb_autofatt, 'N') AS xx_autfattiva, " &
                                                   "IFNULL(ca.tb_tipodoc, 'F') AS xx_tipodoc, IFNULL(ca.tb_revcharge, 'N') AS xx_revchcaus, IFNULL(ca.tb_autofatt, 'N') AS xx_autfattcaus", nNuspAnno, nNuspUsa, True)
            For Each m As DataRow In dttMov.Rows
                Dim nConto As Integer = NTSCInt(m("mi_contocf"))
                If Not dicConti.ContainsKey(nConto) Then Continue For
                Dim a As DataRow = dicConti(nConto)
                Dim bAcquisto As Boolean = (NTSCStr(m("mi_tregiva")) = "A")
                Dim strTipdoc As String = If(NTSCStr(m("mi_tregiva")) = "C", "C", NTSCStr(m("xx_tipodoc")))
                Dim strTipopbl As String = ""
                Dim strQuadroMov As String = QuadroMovimento(m, a, bAcquisto, strTipdoc, dicStati, strTipopbl)
                If strQuadroMov = "" Then Continue For

                Dim strPariva As String = NTSCStr(a("an_pariva")).Trim, strCodfis As String = NTSCStr(a("an_codfis")).Trim.ToUpper
                Dim strId As String = IdentificativoCF(strPariva, strCodfis, nConto)
                Dim strPicfok As String = PicfOk(strPariva, strCodfis)

                '---- Testata della controparte nel quadro
                If Not dicTestate.ContainsKey(strQuadroMov & "|" & strId) Then
                    Dim t As DataRow = dtT.NewRow
                    t("codditt") = Ditta : t("spt_idelab") = lIdelab : t("spt_quadro") = strQuadroMov : t("spt_idencf") = strId : t("spt_tipopbl") = strTipopbl
                    CompilaAnagraficaTestata(t, a)
                    dtT.Rows.Add(t)
                    dicTestate(strQuadroMov & "|" & strId) = t
                End If

                '---- Riga del documento: le righe Iva di una registrazione si sommano
                Dim strChiave As String = strQuadroMov & "|" & NTSCDate(m("mi_datreg")).ToString("yyyyMMdd") & "|" & NTSCInt(m("mi_numreg"))
                Dim strFlcee As String = NTSCStr(m("mi_flcee")).Trim
                Dim r As DataRow
                If dicRighe.ContainsKey(strChiave) Then
                    r = dicRighe(strChiave)
                Else
                    r = dtR.NewRow
                    r("codditt") = Ditta : r("sp_idelab") = lIdelab : r("sp_progr") = dtR.Rows.Count + 1 : r("sp_quadro") = strQuadroMov : r("sp_idencf") = strId
                    r("sp_conto") = nConto : r("sp_pariva") = strPariva : r("sp_codfis") = strCodfis
                    r("sp_tipmov") = NTSCStr(m("mi_tregiva")) : r("sp_tipdoc") = strTipdoc : r("sp_datdoc") = m("mi_datdoc") : r("sp_datreg") = m("mi_datreg")
                    r("sp_alfdoc") = NTSCStr(m("mi_alfdoc")) : r("sp_numdoc") = NTSCInt(m("mi_numdoc"))
                    r("sp_ivanonesp") = "N" : r("sp_revcharge") = "N" : r("sp_autfatt") = "N"
                    r("sp_nolleas") = If(strFlcee.Length = 1 AndAlso "ABCDE".Contains(strFlcee), strFlcee, " ")
                    r("sp_tipopbl") = strTipopbl : r("sp_datregpn") = m("mi_datreg") : r("sp_numregpn") = NTSCInt(m("mi_numreg"))
                    r("sp_opattiveman") = 0 : r("sp_oppassiveman") = 0
                    r("sp_riepilogativo") = "N" : r("sp_insmanuale") = "N" : r("sp_ftfg") = "N" : r("sp_picfok") = strPicfok
                    r("xx_descr1") = NTSCStr(a("an_descr1"))
                    For Each c As String In importi
                        r("sp_" & c) = 0D
                    Next
                    dtR.Rows.Add(r)
                    dicRighe(strChiave) = r
                End If
                Dim bNonEsp As Boolean = (NTSCStr(m("xx_tipoiva")) = "N" OrElse NTSCStr(m("xx_tipoiva")) = "E")
                If bNonEsp Then r("sp_ivanonesp") = "S"
                If NTSCStr(m("xx_revchiva")) = "S" OrElse NTSCStr(m("xx_revchcaus")) = "S" Then r("sp_revcharge") = "S"
                If NTSCStr(m("xx_autfattiva")) = "S" OrElse NTSCStr(m("xx_autfattcaus")) = "S" Then r("sp_autfatt") = "S"

                '---- Importi: vendite nelle colonne *att, acquisti nelle *pass (i servizi resi ai non residenti in sp_impserv)
                Dim strLato As String = If(bAcquisto, "pass", "att")
                Dim strImponib As String = "sp_imponib" & strLato, strImposta As String = "sp_imposta" & strLato
                If strQuadroMov = "BL" AndAlso strFlcee = "S" AndAlso Not bAcquisto Then
                    strImponib = "sp_impserv"
                ElseIf strTipdoc = "N" Then
                    strImponib = "sp_imponibvar" & strLato : strImposta = "sp_impvar" & strLato
                ElseIf bNonEsp Then
                    strImponib = "sp_ivanonesp" & strLato
                End If
                r(strImponib) = NTSCDec(r(strImponib)) + NTSCDec(m("mi_imponib"))
                r(strImposta) = NTSCDec(r(strImposta)) + NTSCDec(m("mi_imposta"))
            Next

            '**** Importi in unita' di euro (troncati o arrotondati) e totali delle testate
            For Each r As DataRow In dtR.Rows
                For Each c As String In importi
                    If bNuspArrotondamentoDifetto Then
                        r("sp_" & c) = Decimal.Truncate(NTSCDec(r("sp_" & c)))
                    Else
                        r("sp_" & c) = Math.Round(NTSCDec(r("sp_" & c)), 0, MidpointRounding.AwayFromZero)
                    End If
                Next
            Next
            For Each t As DataRow In dtT.Rows
                CalcolaTotaliTestata(t)
            Next
            dsShared.AcceptChanges()
            Return True
        Catch ex As Exception
            GestError(ex, Nothing, "", oApp.InfoError, oApp.ErrorLogFile, True)
            Return False
        End Try
    End Function

    ''' <summary>The section of movement m (account a) for the data chosen in FRMEFNUSP, "" when none; strTipopbl gets the BL operation type.</summary>
    Private Function QuadroMovimento(ByVal m As DataRow, ByVal a As DataRow, ByVal bAcquisto As Boolean, ByVal strTipdoc As String, ByVal dicStati As Dictionary(Of Integer, DataRow), ByRef strTipopbl As String) As String
        Dim bSenzaFattura As Boolean = (strTipdoc = "C")
        Dim bServizi As Boolean = (NTSCStr(m("mi_flcee")).Trim = "S")
        Dim dtReg As Date = NTSCDate(m("mi_datreg"))
        Dim nStato As Integer = NTSCInt(a("an_stato"))
        Dim bResidente As Boolean = (nStato = 0 OrElse nStato = 86)
        Dim bRSM As Boolean = (nStato = 37)
        Dim bBlackList As Boolean = Not bResidente AndAlso Not bRSM AndAlso dicStati.ContainsKey(nStato) AndAlso NTSCStr(dicStati(nStato)("tb_blacklist")) = "S"
        Dim bPersonaFisica As Boolean = (NTSCStr(a("an_codfis")).Trim.Length = 16)
        strTipopbl = ""

        '---- OPERAZIONI LEGATE AL TURISMO: senza fattura, con persone fisiche non residenti
        If bNuspTurismo AndAlso bSenzaFattura AndAlso Not bResidente AndAlso bPersonaFisica Then Return "TU"
        '---- BLACK LIST: le controparti dei paesi black list, nel mese o trimestre richiesto
        If bBlackList Then
            If Not bNuspBlackList OrElse Not NelPeriodo(dtReg, nNuspMeseBL) Then Return ""
            strTipopbl = "A"
            Return "BL"
        End If
        '---- ACQUISTI SAN MARINO: gli acquisti da San Marino solo da qui, nel mese richiesto
        If bRSM AndAlso bAcquisto Then Return If(bNuspAcquistiRSM AndAlso NelPeriodo(dtReg, nNuspMeseSE), "SE", "")
        '---- SPESOMETRO: le vendite a San Marino solo se richieste
        If Not bNuspSpesometro OrElse (bRSM AndAlso Not bNuspVenditeRSM) Then Return ""
        If Not bResidente Then
            If strNuspFormato = "A" Then
                strTipopbl = If(bAcquisto AndAlso bServizi, "C", "B")
                Return "BL"
            End If
            If Not bAcquisto Then Return "FN"
            Return If(bServizi, "SE", "")
        End If
        If bSenzaFattura Then
            If strNuspFormato = "A" Then Return If(bPersonaFisica, "SA", "")
            Return "DF"
        End If
        If strNuspFormato = "A" Then Return "FA"
        If strTipdoc = "N" Then Return If(bAcquisto, "NR", "NE")
        Return If(bAcquisto, "FR", "FE")
    End Function

    ''' <summary>True when date dt falls in month nMese (1-12) or quarter nMese (13 = January-March ... 16 = October-December); 0 is the whole year.</summary>
    Private Shared Function NelPeriodo(ByVal dt As Date, ByVal nMese As Integer) As Boolean
        If nMese >= 13 Then Return (dt.Month - 1) \ 3 = nMese - 13
        Return nMese = 0 OrElse dt.Month = nMese
    End Function
#End Region

#Region " Controlli "
    ''' <summary>
    ''' Writes to the host's log folder (strNomeFileLOG) the headers whose VAT number or fiscal code fails the
    ''' check, the FA/FE/FR/NE/NR headers with neither and the SA/DF headers without a fiscal code; True when it wrote any.
    ''' </summary>
    Public Function ScriviLogPostEstrazione() As Boolean
        Dim lstRighe As New List(Of String)
        Try
            For Each t As DataRow In dsShared.Tables("SPTESTATE").Select("", "spt_quadro, spt_idencf")
                Dim strQ As String = NTSCStr(t("spt_quadro"))
                Dim strPariva As String = NTSCStr(t("spt_pariva")).Trim, strCodfis As String = NTSCStr(t("spt_codfis")).Trim
                Dim strIntestazione As String = "Quadro " & strQ & " - conto " & NTSCStr(t("spt_conto")) & " " & NTSCStr(t("xx_conto")) & ": "
                If strPariva <> "" AndAlso Not oApp.CheckCfpi(2, strPariva) Then lstRighe.Add(strIntestazione & "partita iva '" & strPariva & "' errata")
                If strCodfis <> "" AndAlso Not oApp.CheckCfpi(3, strCodfis) Then lstRighe.Add(strIntestazione & "codice fiscale '" & strCodfis & "' errato")
                If strPariva = "" AndAlso strCodfis = "" AndAlso Array.IndexOf({"FA", "FE", "FR", "NE", "NR"}, strQ) >= 0 Then lstRighe.Add(strIntestazione & "partita iva e codice fiscale mancanti")
                If strCodfis = "" AndAlso (strQ = "SA" OrElse strQ = "DF") Then lstRighe.Add(strIntestazione & "codice fiscale mancante")
            Next
            strNomeFileLOG = IO.Path.Combine(IO.Path.GetDirectoryName(oApp.ErrorLogFile), "SPESOMETRO_" & Ditta & "_" & lIdelab & ".log")
            If lstRighe.Count = 0 Then Return False
            lstRighe.Insert(0, "Spesometro - ditta " & Ditta & " - elaborazione " & lIdelab & " - " & Now.ToString & " - dati incongruenti:")
            IO.File.WriteAllLines(strNomeFileLOG, lstRighe)
            Return True
        Catch ex As Exception
            GestError(ex, Nothing, "", oApp.InfoError, oApp.ErrorLogFile, True)
            Return False
        End Try
    End Function

    ''' <summary>True when the current run is one of ACQUISTI SAN MARINO (it has no TU section).</summary>
    Public Function IsAcquistiRSM() As Boolean
        Try
            If bNew Then Return bNuspAcquistiRSM
            If dttTestata.Rows.Count = 0 Then Return False
            '---- Hanno un mese solo BLACK LIST (prima del 2015), ACQUISTI SAN MARINO e annullamento
            With dttTestata.Rows(0)
                Return NTSCInt(.Item("spt_mese")) > 0 AndAlso NTSCStr(.Item("spt_tipocom")) <> "A" AndAlso NTSCStr(.Item("spt_quadrobl")) <> "S" AndAlso NTSCStr(.Item("spt_quadrotu")) <> "S"
            End With
        Catch ex As Exception
            GestError(ex, Nothing, "", oApp.InfoError, oApp.ErrorLogFile, True)
            Return False
        End Try
    End Function
#End Region

End Class
