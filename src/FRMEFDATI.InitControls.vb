' Sets up the input controls of a form for a communication whose fields are coded A4 and B2 to
' B56, and links the form to its entity object. InitControls gives each control a translated
' caption and its settings, then attaches lookup lists to the birth town and province boxes, then
' runs the script hook. InitEntity stores the entity and subscribes the form's
' GestisciEventiEntity handler to the entity's RemoteEvent.
Imports DevExpress.XtraEditors.Controls


Partial Public Class FRMEFDATI
    Inherits SytaVan.FRM__CHIL

#Region " Dichiarazioni "

#End Region

#Region " InitControls "

    ''' <summary>
    ''' Every setup call gets its caption from oApp.Tr, which takes a numeric key and the Italian
    ''' text as a fallback. The integer argument is the field length: for example 11 for the VAT
    ''' number, 16 for fiscal codes and 2 for a province abbreviation.
    ''' </summary>
    Public Overridable Sub InitControls()
        Try

            ' Check boxes take two values, "S" for checked and "N" for unchecked. The option
            ' buttons further down take only "S".
            Me.ckStampaModello.NTSSetParam(Me.oMenu, oApp.Tr(Me, 130244015023519917, "Stampa modello a video"), "S", "N")
            Me.ckStampaQuadri.NTSSetParam(Me.oMenu, oApp.Tr(Me, 130269279701785190, "Stampa dettaglio quadri"), "S", "N")
            ' opA4_0 and opA4_1 are the two choices for who sends the communication. Each stores
            ' "S" when selected.
            Me.opA4_0.NTSSetParam(Me.oMenu, oApp.Tr(Me, 129352398116325786, "Soggetti che inviano le proprie dichiarazioni"), "S")
            Me.opA4_1.NTSSetParam(Me.oMenu, oApp.Tr(Me, 129352398134312916, "C.A.F./Commercialista"), "S")
            Me.edB27.NTSSetParam(Me.oMenu, oApp.Tr(Me, 129352378120733684, "Partita Iva"), 11, True)
            Me.edB2.NTSSetParam(Me.oMenu, oApp.Tr(Me, 130244129730286747, "Codice Fiscale del soggetto obbligato"), 16, True)
            Me.edB28.NTSSetParamTabe(Me.oMenu, oApp.Tr(Me, 129352378453969136, "Codice attività"), 60, True)
            Me.edB29.NTSSetParam(Me.oMenu, oApp.Tr(Me, 129352379160226724, "Telefono - Prefisso e numero"), 12, True)
            Me.edB30.NTSSetParam(Me.oMenu, oApp.Tr(Me, 129352379178967678, "Fax - Prefisso e numero"), 12, True)
            Me.edB31.NTSSetParam(Me.oMenu, oApp.Tr(Me, 129352378783649764, "Indirizzo di posta elettronica"), 50, True)
            Me.edB32.NTSSetParam(Me.oMenu, oApp.Tr(Me, 129352380448117974, "Cognome"), 24, True)
            Me.edB33.NTSSetParam(Me.oMenu, oApp.Tr(Me, 129352380535963144, "Nome"), 20, True)
            ' The filer's sex is a pair of option buttons. The second person's sex uses the same
            ' pattern at opB47_0 and opB47_1.
            Me.opB34_0.NTSSetParam(Me.oMenu, oApp.Tr(Me, 129352381093016781, "Maschio"), "S")
            Me.opB34_1.NTSSetParam(Me.oMenu, oApp.Tr(Me, 129352381186409241, "Femmina"), "S")
            ' Date boxes take only a caption and the True flag, with no length.
            Me.edB35.NTSSetParam(Me.oMenu, oApp.Tr(Me, 128595426236250000, "Data di nascita"), True)
            Me.edB36.NTSSetParam(Me.oMenu, oApp.Tr(Me, 129352381347658686, "Comune o stato estero di nascita"), 40, True)
            Me.edB37.NTSSetParam(Me.oMenu, oApp.Tr(Me, 129352384243015098, "Provincia (sigla) del comune di nascita"), 2, True)
            Me.edB38.NTSSetParam(Me.oMenu, oApp.Tr(Me, 129352384741071332, "Denominazione o ragione sociale"), 60, True)
            ' ckSelTab is the only control set up with an empty caption text.
            Me.ckSelTab.NTSSetParam(Me.oMenu, oApp.Tr(Me, 130244015377361629, ""), "S", "N")
            Me.edB41.NTSSetParam(Me.oMenu, oApp.Tr(Me, 129352390069459528, "Codice Fiscale"), 16, True)
            ' The combo box takes only its caption, without oMenu, unlike the other controls.
            Me.cbB42.NTSSetParam(oApp.Tr(Me, 129352391156024688, "Codice carica"))
            Me.edB43.NTSSetParam(Me.oMenu, oApp.Tr(Me, 130244015951827047, "Data di inizio procedura"), True)
            Me.edB44.NTSSetParam(Me.oMenu, oApp.Tr(Me, 130244015969757423, "Data di fine procedura"), True)
            Me.edB45.NTSSetParam(Me.oMenu, oApp.Tr(Me, 129352391684432766, "Cognome"), 24, True)
            Me.edB46.NTSSetParam(Me.oMenu, oApp.Tr(Me, 129352391897661306, "Nome"), 20, True)
            Me.opB47_0.NTSSetParam(Me.oMenu, oApp.Tr(Me, 129352392759793626, "Maschio"), "S")
            Me.opB47_1.NTSSetParam(Me.oMenu, oApp.Tr(Me, 129352392776940966, "Femmina"), "S")
            Me.edB48.NTSSetParam(Me.oMenu, oApp.Tr(Me, 129352392199507221, "Data di nascita"), True)
            Me.edB49.NTSSetParam(Me.oMenu, oApp.Tr(Me, 129352392389602476, "Comune o stato estero di nascita"), 40, True)
            Me.edB50.NTSSetParam(Me.oMenu, oApp.Tr(Me, 129352392876016656, "Provincia (sigla) di nascita"), 2, True)
            Me.edB51.NTSSetParam(Me.oMenu, oApp.Tr(Me, 129352393756399761, "Denominazione"), 24, True)
            Me.edB52.NTSSetParam(Me.oMenu, oApp.Tr(Me, 129352395664656531, "Codice fiscale dell'intermediario"), 16, True)
            Me.edB53.NTSSetParam(Me.oMenu, oApp.Tr(Me, 129352395973054761, "Numero di iscrizione all'albo dei C.A.F."), 5, True)
            Me.opB54_0.NTSSetParam(Me.oMenu, oApp.Tr(Me, 130250255588579512, "Comunicazione predisposta dal soggetto obbligato"), "S")
            Me.opB54_1.NTSSetParam(Me.oMenu, oApp.Tr(Me, 130250255859166074, "Comunicazione predisposta dall'intermediario"), "S")
            Me.edB56.NTSSetParam(Me.oMenu, oApp.Tr(Me, 129352396407958566, "Data dell'impegno"), True)
            ' The folder path box and both e-mail address boxes pass 0 as their length, unlike the
            ' fixed-size fields above.
            Me.edPath.NTSSetParam(Me.oMenu, oApp.Tr(Me, 129352398939622701, "NOME CARTELLA CONTENENTE IL FILE TELEMATICO GENERATO"), 0, True)
            Me.ckZipFile.NTSSetParam(Me.oMenu, oApp.Tr(Me, 130288931737720720, "Comprimi il/i file(s) generato/i"), "S", "N")
            Me.ckInviaEmail.NTSSetParam(Me.oMenu, oApp.Tr(Me, 129352399981968096, "INVIO DEL FILE TELEMATICO TRAMITE E-MAIL"), "S", "N")
            Me.edEmail1.NTSSetParam(Me.oMenu, oApp.Tr(Me, 129352399432852851, "Indirizzo principale"), 0, True)
            Me.edEmail2.NTSSetParam(Me.oMenu, oApp.Tr(Me, 129352399669214676, "Secondo indirizzo (facoltativo)"), 0, True)
            ' The filer's birth town and province look up in ZOOMCOMUNI, while the second person's
            ' look up in ZOOMTABSTAT. The cast calls NTSSetParamZoom through the NTSTextBox
            ' type.
            CType(Me.edB36, NTSTextBox).NTSSetParamZoom("ZOOMCOMUNI")
            ' The town and province boxes of the same person use the same lookup list.
            CType(Me.edB37, NTSTextBox).NTSSetParamZoom("ZOOMCOMUNI")
            CType(Me.edB49, NTSTextBox).NTSSetParamZoom("ZOOMTABSTAT")
            CType(Me.edB50, NTSTextBox).NTSSetParamZoom("ZOOMTABSTAT")


            ' The script hook runs last, after every control has its settings and lookups, so a
            ' script can change or override them.
            Me.NTSScriptExec("InitControls", Me, Nothing)
        Catch ex As Exception
            ' Any exception from the setup calls is passed to CLN__STD.GestError with the
            ' application's error info and log file. It is not re-thrown, so the form stays open.
            Dim strErr As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

#End Region

#Region " InitEntity "

    ''' <summary>
    ''' Keeps the entity reference in oCleSpes and subscribes to its RemoteEvent. Each call adds one
    ''' more handler to the entity passed in.
    ''' </summary>
    Public Overridable Sub InitEntity(ByRef cleSpes As CLEEFSPES)
        Me.oCleSpes = cleSpes
        AddHandler Me.oCleSpes.RemoteEvent, AddressOf GestisciEventiEntity
    End Sub

#End Region

End Class
