' Collects the extra data needed to generate a telematic file, and optionally to email it, and
' hands that data to oCleSpes when the user confirms. On load the form proposes the company's VAT
' number and fiscal code and the choices stored under the BSEFSPES/RECENT settings. It then runs
' the change and validation handlers directly, so the enabled fields match those values. Those
' handlers enable, or disable and clear, groups of fields depending on the length of edB2 and on
' ckSelTab, ckPersonaFisica, ckInviaEmail and ckStampaModello. Confirming saves the settings,
' copies the fields into oCleSpes and only then clears bDatiAnnullato before closing.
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

#Region "Eventi/Comandi del programma"
	
    ''' <summary>
    ''' Runs only after CheckSelection succeeds and the user answers Yes. On any earlier exit, or on
    ''' an exception caught below, the form stays open and bDatiAnnullato keeps the True set at
    ''' load.
    ''' </summary>
    Public Overridable Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Try
            Dim vMsgRit As System.Windows.Forms.DialogResult

            If CheckSelection() = False Then Exit Sub

            If ckInviaEmail.Checked = False Then
                vMsgRit = oApp.MsgBoxInfoYesNo_DefYes(oApp.Tr(Me, 129355247849316139, "Confermare la generazione del file telematico?"))
            Else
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

            If vMsgRit = Windows.Forms.DialogResult.No Then Exit Sub

            ' The fields are uppercased here as well as in their Validated handlers, because
            ' Validated may not have fired for a field the user never left.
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

            edPath.Text = edPath.Text.Trim
            ' Guarantees a trailing separator, so the path can be joined with a file name. For
            ' example, "C:\Out" becomes "C:\Out\", and "C:\Out\" is left unchanged.
            If Strings.Right(edPath.Text, 1) <> "\" Then
                edPath.Text += "\"
            End If

            'salvo il path, il flag dell'invio email, l'indirizzo di posta
            oMenu.SaveSettingBus("BSEFSPES", "RECENT", ".", "opA4", IIf(opA4_0.Checked = True, "0", "1").ToString, " ", "NS.", "SSS", "...")
            ' The codes written here are the ones FRMEFDATI_Load expects when reading back. opA4
            ' is stored as "0"/"1", opB54 as "1"/"2", and the check boxes as "-1"/"0", which CBool
            ' turns back into True/False.
            oMenu.SaveSettingBus("BSEFSPES", "RECENT", ".", "edB52", edB52.Text, " ", "NS.", "SSS", "...")
            oMenu.SaveSettingBus("BSEFSPES", "RECENT", ".", "edB53", edB53.Text, " ", "NS.", "SSS", "...")
            oMenu.SaveSettingBus("BSEFSPES", "RECENT", ".", "opB54", IIf(opB54_0.Checked = True, "1", "2").ToString, " ", "NS.", "SSS", "...")
            oMenu.SaveSettingBus("BSEFSPES", "RECENT", ".", "Path", edPath.Text, " ", "NS.", "SSS", "...")
            oMenu.SaveSettingBus("BSEFSPES", "RECENT", ".", "InviaEMail", IIf(ckInviaEmail.Checked = True, "-1", "0").ToString, " ", "NS.", "SSS", "...")
            oMenu.SaveSettingBus("BSEFSPES", "RECENT", ".", "ZipFile", IIf(ckZipFile.Checked = True, "-1", "0").ToString, " ", "NS.", "SSS", "...")
            oMenu.SaveSettingBus("BSEFSPES", "RECENT", ".", "EMail1", edEmail1.Text, " ", "NS.", "SSS", "...")
            oMenu.SaveSettingBus("BSEFSPES", "RECENT", ".", "EMail2", edEmail2.Text, " ", "NS.", "SSS", "...")

            oCleSpes.strDatiB27 = edB27.Text
            oCleSpes.strDatiB2 = edB2.Text
            oCleSpes.strDatiB28 = edB28.Text

            oCleSpes.strDatiB29 = edB29.Text
            oCleSpes.strDatiB30 = edB30.Text
            oCleSpes.strDatiB31 = edB31.Text

            ' The value is 0 when opA4_0 is selected and 1 otherwise. The same 0/1 pattern is used
            ' for nDatiB34 and nDatiB47, whereas nDatiB54 uses 1/2.
            oCleSpes.nDatiA4 = NTSCInt(IIf(opA4_0.Checked = True, "0", "1"))

            ' ConvCaratteriSpeciali is applied to the name and denomination fields sent to
            ' oCleSpes. Codes and numbers such as edB35, edB37, edB48 and edB50 are only trimmed.
            oCleSpes.strDatiB32 = ConvCaratteriSpeciali(edB32.Text.Trim)
            oCleSpes.strDatiB33 = ConvCaratteriSpeciali(edB33.Text.Trim)
            ' opB34 is enabled only while edB2 holds 16 characters (see edB2_Validated). For a
            ' denomination, -1 is sent in its place instead of a selected option.
            If opB34_0.Enabled Then 'Se l'opzione FlagB34 è abilitata lo salvo
                oCleSpes.nDatiB34 = NTSCInt(IIf(opB34_0.Checked = True, "0", "1"))
            Else 'altrimenti lo setto a -1
                oCleSpes.nDatiB34 = -1
            End If
            oCleSpes.strDatiB35 = edB35.Text.Trim
            oCleSpes.strDatiB36 = ConvCaratteriSpeciali(edB36.Text.Trim)
            oCleSpes.strDatiB37 = edB37.Text.Trim
            oCleSpes.strDatiB38 = ConvCaratteriSpeciali(edB38.Text.Trim)

            oCleSpes.bDatiSelTab = ckSelTab.Checked
            ' Whether the subject is a natural person counts only when ckSelTab is checked.
            ' Otherwise False is sent, whatever state ckPersonaFisica was left in.
            oCleSpes.bDatiPersonaFisica = False
            If ckSelTab.Checked Then
                oCleSpes.bDatiPersonaFisica = ckPersonaFisica.Checked
            End If
            oCleSpes.strDatiB41 = edB41.Text
            ' The combo is bound in CaricaCombo with ValueMember "cod", so this is the two-digit
            ' code such as "00", not the long description.
            oCleSpes.strDatiB42 = NTSCStr(cbB42.SelectedValue)
            oCleSpes.strDatiB43 = edB43.Text
            oCleSpes.strDatiB44 = edB44.Text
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

            oCleSpes.strDatiB56 = edB56.Text

            oCleSpes.strDatiPath = edPath.Text.Trim
            oCleSpes.bDatiInviaEmail = ckInviaEmail.Checked
            oCleSpes.bDatiZipFile = ckZipFile.Checked
            oCleSpes.strDatiEmail1 = edEmail1.Text.Trim
            oCleSpes.strDatiEmail2 = edEmail2.Text.Trim

            oCleSpes.bDatiStampaModello = ckStampaModello.Checked
            oCleSpes.bDatiStampaQuadri = ckStampaQuadri.Checked

            'annullato (false - continuare):
            oCleSpes.bDatiAnnullato = False
            ' Clearing the cancelled flag is the last step before Close. Any failure in the lines
            ' above is caught first, so the caller still reads the generation as cancelled.
            Me.Close()

        Catch ex As Exception
            Dim sTmp As String = ""
            sTmp = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' The confirmation defaults to No. Closing from here leaves bDatiAnnullato True, as set at
    ''' load. The question mentions sending ("/invio ") only while ckInviaEmail is checked.
    ''' </summary>
    Public Overridable Sub cmdAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAnnulla.Click
        Try
            If oApp.MsgBoxInfoYesNo_DefNo(oApp.Tr(Me, 130244888902661262, "Annullare la generazione" & _
                                        IIf(ckInviaEmail.Checked = True, oApp.Tr(Me, 130244889944683696, "/invio "), " ").ToString & _
                          "del file telematico?")) = Windows.Forms.DialogResult.No Then Exit Sub

            Me.Close()
        Catch ex As Exception
            Dim sTmp As String = ""
            sTmp = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Only fills edPath. Trimming and the trailing backslash are added later, in cmdOK_Click.
    ''' Cancelling the dialog leaves the current path unchanged.
    ''' </summary>
    Public Overridable Sub cmdPath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPath.Click
        Try
            FolderBrowserDialog1.ShowNewFolderButton = True
            If FolderBrowserDialog1.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                edPath.Text = FolderBrowserDialog1.SelectedPath
            End If

        Catch ex As Exception
            Dim sTmp As String = ""
            sTmp = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Sub

    ''' <summary>
    ''' Until Conferma the generation stays cancelled. Proposes the company's VAT number and fiscal
    ''' code and the choices saved by the last Conferma, then sets the fields those govern.
    ''' </summary>
    Public Overridable Sub FRMEFDATI_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' bOnLoading silences Avvisa while the handlers below run on preset values. The
            ' Finally block resets it, even if loading fails.
            bOnLoading = True
            oCleSpes.bDatiAnnullato = True

            InitControls()
            ' The combo must have its data source before a SelectedValue of "00" can select the
            ' first row.
            CaricaCombo()
            cbB42.SelectedValue = "00"

            edB27.Text = oCleSpes.strPartitaIvaAzienda
            edB2.Text = oCleSpes.strCodiceFiscaleAzienda

            '**** Scelte dell'ultima conferma (impostazioni RECENT)
            If LeggiRecent("opA4", "1") = "0" Then opA4_0.Checked = True Else opA4_1.Checked = True
            edB52.Text = LeggiRecent("edB52", "")
            edB53.Text = LeggiRecent("edB53", "")
            If LeggiRecent("opB54", "1") = "1" Then opB54_0.Checked = True Else opB54_1.Checked = True
            edPath.Text = LeggiRecent("Path", "")
            ckInviaEmail.Checked = CBool(LeggiRecent("InviaEMail", "0"))
            ckZipFile.Checked = CBool(LeggiRecent("ZipFile", "0"))
            edEmail1.Text = LeggiRecent("EMail1", "")
            edEmail2.Text = LeggiRecent("EMail2", "")

            ' Setting Text or Checked does not raise Validated, and CheckedChanged is not raised
            ' when the value stays the same. These direct calls therefore make the enabled state
            ' match the loaded values. ckSelTab_CheckedChanged in turn updates the ckPersonaFisica
            ' groups.
            edB2_Validated(Me, Nothing)
            ckSelTab_CheckedChanged(Me, Nothing)
            ckInviaEmail_CheckedChanged(Me, Nothing)
            ckStampaModello_CheckedChanged(Me, Nothing)

            GctlSetRoules()
        Catch ex As Exception
            Dim sTmp As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        Finally
            bOnLoading = False
        End Try
    End Sub

    ''' <summary>
    ''' Reads a per-company value under BSEFSPES/RECENT. strDefault is passed in both default
    ''' positions, so a missing key yields the caller's default.
    ''' </summary>
    Private Function LeggiRecent(ByVal strChiave As String, ByVal strDefault As String) As String
        Return oMenu.GetSettingBusDitt(DittaCorrente, "BSEFSPES", "RECENT", ".", strChiave, strDefault, " ", strDefault)
    End Function

    ''' <summary>Enables the controls, or disables them (and with bPulisci empties their text boxes).</summary>
    Private Sub AbilitaCampi(ByVal bAbilita As Boolean, ByVal bPulisci As Boolean, ByVal ParamArray ctrls() As Control)
        ' Enabling goes through GctlSetVisEnab instead of setting Enabled directly. Disabling sets
        ' Enabled to False and, with bPulisci, empties only NTSTextBox controls. Callers reset
        ' check boxes and combos themselves.
        For Each c As Control In ctrls
            If bAbilita Then
                GctlSetVisEnab(c, False)
            Else
                c.Enabled = False
                If bPulisci AndAlso TypeOf c Is NTSTextBox Then c.Text = ""
            End If
        Next
    End Sub

    Private Sub Avvisa(ByVal lblCampo As NTSLabel, ByVal strMotivo As String)
        ' Only a warning: the entered value is kept, except in edB53_Validated, which clears it.
        If bOnLoading Then Exit Sub
        oApp.MsgBoxInfo(oApp.Tr(Me, 0, "Attenzione!" & vbCrLf & "Il valore in '|" & lblCampo.Text & "|' " & strMotivo & "."))
    End Sub

    Public Overridable Sub FRMEFDATI_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            ' F5 calls Zoom. Marking the key as handled stops further processing of it.
            If e.KeyCode = Keys.F5 Then
                e.Handled = True
                Zoom()
            End If
        Catch ex As Exception
            Dim sTmp As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub ckInviaEmail_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckInviaEmail.CheckedChanged
        Try
            '**** gli indirizzi restano: sono salvati nelle impostazioni
            AbilitaCampi(ckInviaEmail.Checked, False, Label44, edEmail1, Label45, edEmail2)
        Catch ex As Exception
            Dim sTmp As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub ckSelTab_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckSelTab.CheckedChanged
        Try
            ' Clearing here empties the representative's text fields when ckSelTab is unchecked.
            ' The combo and ckPersonaFisica are not text boxes, so they are reset explicitly
            ' below.
            AbilitaCampi(ckSelTab.Checked, True, ckPersonaFisica, LabelB41, edB41, LabelB42, cbB42, LabelB43, edB43, LabelB44, edB44)
            If Not ckSelTab.Checked Then
                cbB42.SelectedValue = "00"
                ckPersonaFisica.Checked = False
            End If
            ' Called directly because, when ckPersonaFisica was already False, resetting it raises
            ' no event. Its two groups also depend on ckSelTab.
            ckPersonaFisica_CheckedChanged(Me, Nothing)
        Catch ex As Exception
            Dim sTmp As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub ckPersonaFisica_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckPersonaFisica.CheckedChanged
        Try
            '**** soggetto tenuto alla comunicazione: persona fisica o denominazione
            AbilitaCampi(ckSelTab.Checked And ckPersonaFisica.Checked, True, Label1, LabelB45, edB45, LabelB46, edB46, fmFrame5, opB47_0, opB47_1, LabelB48, edB48, LabelB49, edB49, LabelB50, edB50)
            AbilitaCampi(ckSelTab.Checked And Not ckPersonaFisica.Checked, True, Label2, LabelB51, edB51)
        Catch ex As Exception
            Dim sTmp As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub ckStampaModello_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckStampaModello.CheckedChanged
        Try
            ' ckStampaQuadri depends on ckStampaModello. Unchecking the model disables
            ' ckStampaQuadri and also unchecks it, so a hidden choice is never sent.
            AbilitaCampi(ckStampaModello.Checked, False, ckStampaQuadri)
            If Not ckStampaModello.Checked Then ckStampaQuadri.Checked = False
        Catch ex As Exception
            Dim sTmp As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>16 characters: a natural person (surname, name, sex, birth); otherwise a denomination.</summary>
    Public Overridable Sub edB2_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles edB2.Validated
        Try
            edB2.Text = edB2.Text.Trim.ToUpper
            ' An invalid code only produces a warning. The length test below still decides the
            ' field groups, and an empty code counts as a denomination.
            If edB2.Text <> "" And Not oApp.CheckCfpi(3, edB2.Text) Then Avvisa(LabelB2, "non e' un codice fiscale valido")
            ' For example, a 16-character code enables the surname, name, sex and birth fields and
            ' disables and clears edB38. An 11-character code does the opposite.
            bPersonaFisica = (edB2.Text.Length = 16)
            AbilitaCampi(bPersonaFisica, True, LabelB32, edB32, LabelB33, edB33, fmFrame3, opB34_0, opB34_1, LabelB35, edB35, LabelB36, edB36, LabelB37, edB37)
            AbilitaCampi(Not bPersonaFisica, True, LabelB38, edB38)
        Catch ex As Exception
            Dim sTmp As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub edB27_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles edB27.Validated
        Try
            edB27.Text = edB27.Text.Trim
            If edB27.Text <> "" And Not oApp.CheckCfpi(2, edB27.Text) Then Avvisa(LabelB27, "non e' una partita IVA valida")
        Catch ex As Exception
            Dim sTmp As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub edB28_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles edB28.Validated
        Try
            edB28.Text = edB28.Text.Trim
            ' For example, "12345" or "12A456" gives a warning but stays in the field. An empty
            ' value is accepted.
            If edB28.Text <> "" And Not (edB28.Text.Length = 6 And edB28.Text.All(AddressOf Char.IsDigit)) Then Avvisa(LabelB28, "deve essere di 6 cifre")
        Catch ex As Exception
            Dim sTmp As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>Prefix and number: only the digits are kept.</summary>
    Public Overridable Sub edB29_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles edB29.Validated, edB30.Validated
        Try
            Dim ed As NTSTextBoxStr = CType(sender, NTSTextBoxStr)
            ' For example, "02-123 456" becomes "02123456". An empty result passes the digit test,
            ' because All is True on an empty string.
            ed.Text = ed.Text.Replace(" ", "").Replace("/", "").Replace("-", "").Replace(".", "")
            If Not ed.Text.All(AddressOf Char.IsDigit) Then Avvisa(IIf(ed Is edB29, LabelB29, LabelB30), "deve contenere solo cifre")
        Catch ex As Exception
            Dim sTmp As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>Names are sent in capitals without accented vowels: the field shows them so.</summary>
    Public Overridable Sub edB32_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles edB32.Validated, edB33.Validated, edB45.Validated, edB46.Validated
        Try
            Dim ed As NTSTextBoxStr = CType(sender, NTSTextBoxStr)
            ' Shared by the four surname and name fields, which are identified through sender.
            ed.Text = ConvCaratteriSpeciali(ed.Text.Trim).ToUpper
        Catch ex As Exception
            Dim sTmp As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub edB41_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles edB41.Validated, edB52.Validated
        Try
            Dim ed As NTSTextBoxStr = CType(sender, NTSTextBoxStr)
            ed.Text = ed.Text.Trim.ToUpper
            ' edB41 and edB52 share the same fiscal code check. The label in the warning is chosen
            ' by comparing sender with edB41.
            If ed.Text <> "" And Not oApp.CheckCfpi(3, ed.Text) Then Avvisa(IIf(ed Is edB41, LabelB41, LabelB52), "non e' un codice fiscale valido")
        Catch ex As Exception
            Dim sTmp As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub edB53_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles edB53.Validated
        Try
            edB53.Text = edB53.Text.Trim
            ' Unlike the other checks, an invalid value is also erased after the warning. For
            ' example, "123456" (six digits) or "12a" ends up as "".
            If edB53.Text <> "" And Not (edB53.Text.Length <= 5 And edB53.Text.All(AddressOf Char.IsDigit)) Then
                Avvisa(LabelB53, "deve essere un numero di al massimo 5 cifre")
                edB53.Text = ""
            End If
        Catch ex As Exception
            Dim sTmp As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Builds the fixed list of representative charge codes from "00" (none) to "12" in memory.
    ''' cbB42 is bound with "cod" as the value and "val" as the text.
    ''' </summary>
    Public Overridable Sub CaricaCombo()
        Dim dttCarica As New DataTable
        Try
            dttCarica.Columns.Add("cod", GetType(String))
            dttCarica.Columns.Add("val", GetType(String))
            dttCarica.Rows.Add("00", "00 - (Nessuno)")
            dttCarica.Rows.Add("01", "01 - Rappresentante legale, negoziale, o di fatto, socio amministratore")
            dttCarica.Rows.Add("02", "02 - Rappresentante di minore, inabilitato o interdetto, ovvero curatore dell'eredità giacente, amministratore di eredità devoluta sotto condizione sospensiva o in favore di nascituro non ancora concepito, amministratore di sostegno per le persone con limitata capacità di agire")
            dttCarica.Rows.Add("03", "03 - Curatore fallimentare")
            dttCarica.Rows.Add("04", "04 - Commissario liquidatore (liquidazione coatta amministrativa ovvero amministrazione straordinaria)")
            dttCarica.Rows.Add("05", "05 - Commissario giudiziale (amministrazione controllata) ovvero custode giudiziario (custodia giudiziaria), ovvero amministratore giudiziario in qualità di rappresentante dei beni sequestrati")
            dttCarica.Rows.Add("06", "06 - Rappresentante fiscale di soggetto non residente")
            dttCarica.Rows.Add("07", "07 - Erede")
            dttCarica.Rows.Add("08", "08 - Liquidatore (liquidazione volontaria)")
            dttCarica.Rows.Add("09", "09 - Soggetto tenuto a rappresentare la dichiarazione ai fini IVA per conto del soggetto estinto a seguito di operazioni straordinarie o altre trasformazioni sostanziali soggettive (cessionario d'azienda, società beneficiaria, incorporante, conferitaria, ecc.); ovvero, ai fini delle imposte sui redditi e/o dell'IRAP, rappresentante della sociatà beneficiaria (scissione) o della società risultante dalla fusione o incorporazione")
            dttCarica.Rows.Add("10", "10 - Rappresentante fiscale di soggetto non residente con le limitazioni di cui all'art. 44, comma 3, del D.L. n. 331/1993")
            dttCarica.Rows.Add("11", "11 - Soggetto esercente l'attività tutoria del minore o interdetto in relazione alla funzione istituzionale rivestita")
            dttCarica.Rows.Add("12", "12 - Liquidatore (liquidazione volontaria di ditta individuale - periodo ante messa in liquidazione)")

            ' AcceptChanges marks the rows as unchanged, so the table holds no pending additions
            ' once it is bound.
            dttCarica.AcceptChanges()
            cbB42.DataSource = dttCarica
            cbB42.ValueMember = "cod"
            cbB42.DisplayMember = "val"
        Catch ex As Exception
            Dim sTmp As String = ""
            sTmp = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub
End Class
