Option Strict Off
Option Explicit On

Imports System.Windows.Forms
Imports System.Drawing
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraBars

Partial Public Class FRMEFDATI
    Inherits SytaVan.FRM__CHIL

#Region "Codice generato da Progettazione Windows Form"

#End Region

#Region "Eventi/Comandi del programma"
	
    Public Overridable Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Try
            Dim vMsgRit As System.Windows.Forms.DialogResult
            Dim vRitorno As String

            ' When CheckSelection fails the handler stops before any prompt, so no setting is
            ' saved and nothing is copied to oCleSpes.
            If CheckSelection() = False Then Exit Sub

            If ckInviaEmail.Checked = False Then
                vMsgRit = oApp.MsgBoxInfoYesNo_DefYes(oApp.Tr(Me, 129355247849316139, "Confermare la generazione del file telematico?"))
            Else
                ' Only one address is shown when the second is blank or matches the first,
                ' ignoring case and surrounding spaces. The pipes around each address make stray
                ' spaces visible to the user.
                If edEmail2.Text.Trim = "" Or edEmail1.Text.Trim.ToLower = edEmail2.Text.Trim.ToLower Then
                    vMsgRit = oApp.MsgBoxInfoYesNo_DefYes(oApp.Tr(Me, 129358597245613308, "Generare e spedire il file telematico all'indirizzo di posta elettronica:" & vbCrLf _
                                                        & " --> |" & edEmail1.Text & "|?"))
                Else
                    vMsgRit = oApp.MsgBoxInfoYesNo_DefYes(oApp.Tr(Me, 129358598634645498, "Generare e spedire il file telematico ai seguenti indirizzi di posta elettronica:" & vbCrLf _
                                                    & " --> |" & edEmail1.Text & "|" & vbCrLf _
                                                    & " --> |" & edEmail2.Text & "|" & vbCrLf _
                                                    & "Proseguire?"))
                End If
            End If

            ' Only an explicit No stops here. Any other dialog result goes on to generation.
            If vMsgRit = Windows.Forms.DialogResult.No Then Exit Sub

            ' Fields are uppercased before being saved and copied. For example, edB52 is stored in
            ' the recent settings already in uppercase.
            edB27.Text = edB27.Text.ToUpper
            edB2.Text = edB2.Text.ToUpper

            edB32.Text = edB32.Text.ToUpper
            edB33.Text = edB33.Text.ToUpper

            edB37.Text = edB37.Text.ToUpper

            edB41.Text = edB41.Text.ToUpper

            edB45.Text = edB45.Text.ToUpper
            edB46.Text = edB46.Text.ToUpper

            edB50.Text = edB50.Text.ToUpper

            edB52.Text = edB52.Text.ToUpper

            ' Trim, then ensure a trailing backslash, so "C:\Out" becomes "C:\Out\". An empty path
            ' becomes "\".
            edPath.Text = edPath.Text.Trim
            If Strings.Right(edPath.Text, 1) <> "\" Then
                edPath.Text += "\"
            End If

            'salvo il path, il flag dell'invio email, l'indirizzo di posta
            oMenu.SaveSettingBus("BSEFSPES", "RECENT", ".", "opA4", IIf(opA4_0.Checked = True, "0", "1").ToString, " ", "NS.", "SSS", "...")
            oMenu.SaveSettingBus("BSEFSPES", "RECENT", ".", "edB52", edB52.Text, " ", "NS.", "SSS", "...")
            oMenu.SaveSettingBus("BSEFSPES", "RECENT", ".", "edB53", edB53.Text, " ", "NS.", "SSS", "...")
            ' This saves "1"/"2", the same pair assigned to nDatiB54, while opA4 saves "0"/"1".
            ' Checkboxes are stored as "-1"/"0".
            oMenu.SaveSettingBus("BSEFSPES", "RECENT", ".", "opB54", IIf(opB54_0.Checked = True, "1", "2").ToString, " ", "NS.", "SSS", "...")
            oMenu.SaveSettingBus("BSEFSPES", "RECENT", ".", "Path", edPath.Text, " ", "NS.", "SSS", "...")
            oMenu.SaveSettingBus("BSEFSPES", "RECENT", ".", "InviaEMail", IIf(ckInviaEmail.Checked = True, "-1", "0").ToString, " ", "NS.", "SSS", "...")
            oMenu.SaveSettingBus("BSEFSPES", "RECENT", ".", "ZipFile", IIf(ckZipFile.Checked = True, "-1", "0").ToString, " ", "NS.", "SSS", "...")
            oMenu.SaveSettingBus("BSEFSPES", "RECENT", ".", "EMail1", edEmail1.Text, " ", "NS.", "SSS", "...")
            oMenu.SaveSettingBus("BSEFSPES", "RECENT", ".", "EMail2", edEmail2.Text, " ", "NS.", "SSS", "...")

            oCleSpes.strDatiB27 = CStr(edB27.Text)
            oCleSpes.strDatiB2 = CStr(edB2.Text)
            oCleSpes.strDatiB28 = CStr(edB28.Text)

            oCleSpes.strDatiB29 = edB29.Text
            oCleSpes.strDatiB30 = edB30.Text
            oCleSpes.strDatiB31 = edB31.Text

            ' 0 means opA4_0 is selected and 1 means the other option, matching the value saved as
            ' "opA4".
            oCleSpes.nDatiA4 = NTSCInt(IIf(opA4_0.Checked = True, "0", "1"))

            oCleSpes.strDatiB32 = ConvCaratteriSpeciali(edB32.Text.Trim)
            oCleSpes.strDatiB33 = ConvCaratteriSpeciali(edB33.Text.Trim)
            ' The -1 tells the consumer that B34 was not applicable, as distinct from the 0/1
            ' choices.
            If opB34_0.Enabled Then 'Se l'opzione FlagB34 è abilitata lo salvo
                oCleSpes.nDatiB34 = NTSCInt(IIf(opB34_0.Checked = True, "0", "1"))
            Else 'altrimenti lo setto a -1
                oCleSpes.nDatiB34 = -1
            End If
            oCleSpes.strDatiB35 = CStr(edB35.Text.Trim)
            oCleSpes.strDatiB36 = ConvCaratteriSpeciali(edB36.Text.Trim)
            oCleSpes.strDatiB37 = edB37.Text.Trim
            oCleSpes.strDatiB38 = ConvCaratteriSpeciali(edB38.Text.Trim)

            oCleSpes.bDatiSelTab = ckSelTab.Checked
            ' PersonaFisica is passed as True only when ckSelTab is also checked. Otherwise it is
            ' forced to False whatever the checkbox shows.
            oCleSpes.bDatiPersonaFisica = False
            If ckSelTab.Checked Then
                oCleSpes.bDatiPersonaFisica = ckPersonaFisica.Checked
            End If
            oCleSpes.strDatiB41 = CStr(edB41.Text)
            ' SelectedValue is the "cod" column from CaricaCombo, a two-digit code such as "02",
            ' not the description text.
            oCleSpes.strDatiB42 = NTSCStr(cbB42.SelectedValue)
            oCleSpes.strDatiB41 = CStr(edB41.Text)
            oCleSpes.strDatiB43 = CStr(edB43.Text)
            oCleSpes.strDatiB44 = CStr(edB44.Text)
            oCleSpes.strDatiB45 = ConvCaratteriSpeciali(edB45.Text.Trim)
            oCleSpes.strDatiB46 = ConvCaratteriSpeciali(edB46.Text.Trim)
            oCleSpes.nDatiB47 = NTSCInt(IIf(opB47_0.Checked = True, "0", "1"))
            oCleSpes.strDatiB48 = edB48.Text.Trim
            oCleSpes.strDatiB49 = ConvCaratteriSpeciali(edB49.Text.Trim)
            oCleSpes.strDatiB50 = edB50.Text.Trim
            oCleSpes.strDatiB51 = ConvCaratteriSpeciali(edB51.Text.Trim)
            oCleSpes.strDatiB52 = edB52.Text.Trim
            oCleSpes.strDatiB53 = edB53.Text.Trim
            oCleSpes.nDatiB54 = NTSCInt(IIf(opB54_0.Checked = True, 1, 2))

            oCleSpes.strDatiB56 = CStr(edB56.Text)

            ' The path is already trimmed and ends with a backslash at this point.
            oCleSpes.strDatiPath = edPath.Text.Trim
            oCleSpes.bDatiInviaEmail = ckInviaEmail.Checked
            oCleSpes.bDatiZipFile = ckZipFile.Checked
            oCleSpes.strDatiEmail1 = edEmail1.Text.Trim
            oCleSpes.strDatiEmail2 = edEmail2.Text.Trim

            oCleSpes.bDatiStampaModello = ckStampaModello.Checked
            oCleSpes.bDatiStampaQuadri = ckStampaQuadri.Checked

            'annullato (false - continuare):
            oCleSpes.bDatiAnnullato = False
            Me.Close()

        Catch ex As Exception
            Dim sTmp As String = ""
            ' Errors are logged and the form stays open. oCleSpes may already be partly filled.
            sTmp = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub cmdAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAnnulla.Click
        Try
            ' The default answer is No, so pressing Enter keeps the dialog open.
            If oApp.MsgBoxInfoYesNo_DefNo(oApp.Tr(Me, 130244888902661262, "Annullare la generazione" & _
                                        IIf(ckInviaEmail.Checked = True, oApp.Tr(Me, 130244889944683696, "/invio "), " ").ToString & _
                          "del file telematico?")) = Windows.Forms.DialogResult.No Then Exit Sub

            Me.Close()
        Catch ex As Exception
            Dim sTmp As String = ""
            sTmp = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub cmdPath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPath.Click
        Try
            FolderBrowserDialog1.ShowNewFolderButton = True
            If FolderBrowserDialog1.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                ' SelectedPath normally has no trailing backslash. cmdOK_Click adds it before
                ' saving.
                edPath.Text = FolderBrowserDialog1.SelectedPath
            End If

        Catch ex As Exception
            Dim sTmp As String = ""
            sTmp = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Sub

#End Region

    ''' <summary>
    ''' Fills cbB42 with the fixed list of codes. The code in "cod" is what is passed on, and "val"
    ''' is only shown to the user.
    ''' </summary>
    Public Overridable Sub CaricaCombo()
        Dim dTable As New DataTable
        Try
            dTable.Columns.Add("cod", GetType(String))
            dTable.Columns.Add("val", GetType(String))
            ' "00" is the explicit no-code choice, so there is always a selectable row.
            dTable.Rows.Add("00", "00 - (Nessuno)")
            dTable.Rows.Add("01", "01 - Rappresentante legale, negoziale, o di fatto, socio amministratore")
            dTable.Rows.Add("02", "02 - Rappresentante di minore, inabilitato o interdetto, ovvero curatore dell'eredità giacente, amministratore di eredità devoluta sotto condizione sospensiva o in favore di nascituro non ancora concepito, amministratore di sostegno per le persone con limitata capacità di agire")
            dTable.Rows.Add("03", "03 - Curatore fallimentare")
            dTable.Rows.Add("04", "04 - Commissario liquidatore (liquidazione coatta amministrativa ovvero amministrazione straordinaria)")
            dTable.Rows.Add("05", "05 - Commissario giudiziale (amministrazione controllata) ovvero custode giudiziario (custodia giudiziaria), ovvero amministratore giudiziario in qualità di rappresentante dei beni sequestrati")
            dTable.Rows.Add("06", "06 - Rappresentante fiscale di soggetto non residente")
            dTable.Rows.Add("07", "07 - Erede")
            dTable.Rows.Add("08", "08 - Liquidatore (liquidazione volontaria)")
            dTable.Rows.Add("09", "09 - Soggetto tenuto a rappresentare la dichiarazione ai fini IVA per conto del soggetto estinto a seguito di operazioni straordinarie o altre trasformazioni sostanziali soggettive (cessionario d'azienda, società beneficiaria, incorporante, conferitaria, ecc.); ovvero, ai fini delle imposte sui redditi e/o dell'IRAP, rappresentante della sociatà beneficiaria (scissione) o della società risultante dalla fusione o incorporazione")
            dTable.Rows.Add("10", "10 - Rappresentante fiscale di soggetto non residente con le limitazioni di cui all'art. 44, comma 3, del D.L. n. 331/1993")
            dTable.Rows.Add("11", "11 - Soggetto esercente l'attività tutoria del minore o interdetto in relazione alla funzione istituzionale rivestita")
            dTable.Rows.Add("12", "12 - Liquidatore (liquidazione volontaria di ditta individuale - periodo ante messa in liquidazione)")

            ' This marks the rows as unchanged before binding, so the table starts with no pending
            ' edits.
            dTable.AcceptChanges()
            ' DataSource is set before ValueMember and DisplayMember, so the member names refer to
            ' columns already present in the bound table.
            cbB42.DataSource = dTable
            cbB42.ValueMember = "cod"
            cbB42.DisplayMember = "val"
        Catch ex As Exception
            Dim sTmp As String = ""
            sTmp = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub
End Class
