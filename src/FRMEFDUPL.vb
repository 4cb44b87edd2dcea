' Lets the user pick which elaboration to duplicate and set the new copy's description,
' communication type and replacement protocols, then hands these values back through the shared
' oCleSpes object. The caller must call Init, then InitEntity, and only then show the form,
' because the Load handler already reads and writes oCleSpes. Load sets bDuplAnnullato to True, so
' every close counts as a cancel unless cmdOk_Click passes CheckSelection and clears that flag. F5
' on the elaboration field opens a FRMEFSESP lookup that shares the same oCleSpes and reports its
' choice through bSespAnnullato and lSespIdelab. bOnLoading stops the validation handler from
' running while Load fills the fields in code.
Partial Public Class FRMEFDUPL
    Inherits FRM__CHIL

    Public oCallParams As CLE__CLDP
		Public oCleSpes As CLEEFSPES
    ''' <summary>
    ''' True only while FRMEFDUPL_Load runs, so edIdelab_Validated skips its existence check while
    ''' the field is being filled in code.
    ''' </summary>
    Public bOnLoading As Boolean = False

    Public Function Init(ByRef Menu As CLE__MENU, _
                          ByRef Param As CLE__CLDP, _
                          Optional ByVal Ditta As String = "", _
                          Optional ByRef SharedControls As CLE__EVNT = Nothing _
                         ) As Boolean

        oMenu = Menu
        oApp = oMenu.App

        oCallParams = Param

        ' An empty Ditta means no override was given, so the application's current one is used.
        If Ditta <> "" Then
            DittaCorrente = Ditta
        Else
            DittaCorrente = oApp.Ditta
        End If

        GctlTipoDoc = "" ' PER ABILITARE BOTTONE ALLEGATI: GctlTipoDoc = Nothing

        InitializeComponent()
        ' Runs after InitializeComponent, because only then does Size hold the designer size,
        ' which becomes the smallest size the user can shrink the window to.
        Me.MinimumSize = Me.Size 'fissiamo la grandezza min.

        Return True

    End Function

    Public Overridable Sub InitEntity(ByRef cleSpes As CLEEFSPES)
			oCleSpes = cleSpes
			' GestisciEventiEntity now receives the entity's RemoteEvent for as long as the form
			' holds oCleSpes.
			AddHandler oCleSpes.RemoteEvent, AddressOf GestisciEventiEntity
	  End Sub

	Public Overridable Sub InitControls()
		InitControlsBeginEndInit(Me, False)

		Dim dtCombo As New DataTable

		Try
			'Creo la Combo -------------------------------------------------
			'--------------------------------------------------------------
			dtCombo.Columns.Add("cod", GetType(String))
			dtCombo.Columns.Add("val", GetType(String))
			' The codes "O" and "S" are the values that cbTipocom_SelectedIndexChanged,
			' CheckSelection and the spt_tipocom test compare against; the second column is only
			' display text.
			dtCombo.Rows.Add(New Object() {"O", "Ordinaria"})
			dtCombo.Rows.Add(New Object() {"S", "Sostitutiva"})
			Me.cbTipocom.DataSource = dtCombo
			Me.cbTipocom.ValueMember = "cod"
			Me.cbTipocom.DisplayMember = "val"

			Me.edIdelab.NTSSetParam(oMenu, oApp.Tr(Me, 130233810750358708, "N° elaborazione"), _
															"0", 9, 0, 999999999)
			Me.edDescriz.NTSSetParam(oMenu, oApp.Tr(Me, 128230023057467900, "Descrizione"), _
																255, True)
			Me.cbTipocom.NTSSetParam(oApp.Tr(Me, 130233769768285294, "TIPO DI COMUNICAZIONE"))
			Me.edProtcom.NTSSetParam(oMenu, oApp.Tr(Me, 130233810766931610, "Protocollo comunicazione da sostituire/annullare"), 17, False)
			Me.edProtdoc.NTSSetParam(oMenu, oApp.Tr(Me, 130233770464845244, "Protocollo del documento da sostituire/annullare"), "0", 6, 0, 999999)

			Me.edIdelab.NTSForzaVisZoom = True

			NTSScriptExec("InitControls", Me, Nothing)

		Catch ex As Exception

			GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)

		End Try

		' Runs after the Try block, so the begin/end init pairing closes even when setup raised an
		' error.
		InitControlsBeginEndInit(Me, True)

	End Sub

    Public Overridable Sub FRMEFDUPL_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim sDescrDupl As String = ""
        Try

            bOnLoading = True

            InitControls()

            ' Marks the dialog as cancelled from the start; only cmdOk_Click resets this to False.
            oCleSpes.bDuplAnnullato = True

            ' A caller-supplied elaboration above zero is shown with its description and locked.
            ' The F5 lookup, the Validated check and the zero test in CheckSelection all skip a
            ' disabled field.
            If oCleSpes.lDuplIdelabIn > 0 Then

                Me.edIdelab.Text = NTSCStr(oCleSpes.lDuplIdelabIn)
                If oCleSpes.CheckEsistenzaDati(oCleSpes.lDuplIdelabIn, sDescrDupl) Then
                    Me.lbXx_idelab.Text = sDescrDupl
                End If
                Me.edIdelab.Enabled = False

            Else

                Me.edIdelab.Text = "0"

            End If

            ' Starts as an ordinary communication, the case where cbTipocom_SelectedIndexChanged
            ' zeroes and disables both protocol fields.
            Me.cbTipocom.SelectedValue = "O"

            GctlSetRoules()

        Catch ex As Exception

            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)

        Finally

            ' Cleared in Finally so that a failed load cannot leave the validation check off.
            bOnLoading = False

        End Try

    End Sub

    Public Overridable Sub FRMEFDUPL_KeyDown(ByVal sender As Object, _
                                  ByVal e As System.Windows.Forms.KeyEventArgs) _
                                  Handles MyBase.KeyDown

        Dim frmEfSesp As FRMEFSESP = Nothing

        Try

            Select Case e.KeyCode

                Case Keys.F5
                    ' A locked elaboration (passed in by the caller) cannot be replaced from the
                    ' lookup.
                    If Not Me.edIdelab.Enabled Then Exit Sub

                    e.Handled = True
                    ' Form
                    frmEfSesp = CType(NTSNewFormModal("FRMEFSESP"), FRMEFSESP)
                    frmEfSesp.Init(oMenu, New CLE__CLDP, DittaCorrente, Nothing)
                    frmEfSesp.InitEntity(oCleSpes)

                    frmEfSesp.ShowDialog()

                    ' When the lookup was cancelled, the field keeps its current value; otherwise
                    ' it takes the elaboration chosen there.
                    If oCleSpes.bSespAnnullato Then Exit Sub

                    Me.edIdelab.Text = NTSCStr(oCleSpes.lSespIdelab)

            End Select

        Catch ex As Exception

            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)

        Finally

            ' The modal lookup is disposed here whether it closed normally or an error occurred.
            If Not frmEfSesp Is Nothing Then frmEfSesp.Dispose()
            frmEfSesp = Nothing
        End Try

    End Sub

    Public Overridable Sub edIdelab_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles edIdelab.Validated
        Dim sDescrDupl As String = ""
        Try

            If bOnLoading Then Exit Sub
            If Not Me.edIdelab.Enabled Then Exit Sub
            ' Zero means nothing is chosen yet: the description label is cleared and no lookup is
            ' made. CheckSelection rejects it later.
            If NTSCInt(Me.edIdelab.Text) = 0 Then
                Me.lbXx_idelab.Text = ""
                Exit Sub
            End If

            If Not oCleSpes.CheckEsistenzaDati(NTSCInt(Me.edIdelab.Text), sDescrDupl) Then
                oApp.MsgBoxInfo(oApp.Tr(Me, 130391799861641210, "Attenzione!" & vbNewLine & _
                                                                "N° Elaborazione, da duplicare, inesistente."))
                ' An unknown number, for example 123 typed over a valid 45, puts back 45 (the
                ' editor's previous value) rather than leaving a bad reference.
                Me.edIdelab.Text = CType(Me.edIdelab, DevExpress.XtraEditors.TextEdit).OldEditValue.ToString
                Exit Sub
            End If

            Me.lbXx_idelab.Text = sDescrDupl

        Catch ex As Exception

            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)

        End Try

    End Sub

    Public Overridable Sub edProtcom_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles edProtcom.Validated
        Try

            ' Non-numeric text such as "12a" and negative values such as "-5" are both shown a
            ' message and reset to "0". CheckSelection then rejects that 0 when the type is not
            ' ordinary.
            If Not IsNumeric(Me.edProtcom.Text) Then

                oApp.MsgBoxInfo(oApp.Tr(Me, 130287406678467659, "Attenzione!" & vbNewLine & _
                                                                "Il valore inserito in '" & Me.edProtcom.Text & "'," & vbNewLine & _
                                                                "deve essere numerico."))
                Me.edProtcom.Text = "0"

            ElseIf NTSCDec(Me.edProtcom.Text) < 0 Then

                oApp.MsgBoxInfo(oApp.Tr(Me, 130287407786195741, "Attenzione!" & vbNewLine & _
																"Il valore inserito in '" & Me.edProtcom.Text & "'," & vbNewLine & _
																"deve essere compreso fra 0 e 99999999999999999."))
                Me.edProtcom.Text = "0"

            End If

        Catch ex As Exception

            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)

        End Try

    End Sub

    Public Overridable Sub cbTipocom_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbTipocom.SelectedIndexChanged
        Try

            Select Case Me.cbTipocom.SelectedValue
                ' An ordinary communication replaces nothing, so both protocols are forced to 0
                ' and locked. This keeps the values written back by cmdOk_Click at zero.
                Case "O"
                    Me.edProtcom.Text = "0"
                    Me.edProtdoc.Text = "0"

                    Me.edProtcom.Enabled = False
                    Me.edProtdoc.Enabled = False

                Case Else
                    GctlSetVisEnab(Me.edProtcom, False)
                    GctlSetVisEnab(Me.edProtdoc, False)

                    ' Focus moves to the first protocol field, since CheckSelection requires both
                    ' protocols to be non-zero for this type.
                    Me.edProtcom.Focus()

            End Select

        Catch ex As Exception

            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)

        End Try

    End Sub

    Public Overridable Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Try

            ' Commits any edit still pending in the focused control so that its Validated handler
            ' runs before the fields are read.
            ValidaLastControl()

            If Not CheckSelection() Then Exit Sub

            ' Results are written back only after every check and the final confirmation pass; a
            ' rejected check leaves oCleSpes untouched and the dialog open.
            oCleSpes.lDuplIdelabOu = NTSCInt(Me.edIdelab.Text)
            oCleSpes.strDuplDescriz = Me.edDescriz.Text
            oCleSpes.strDuplTipocom = Me.cbTipocom.SelectedValue
            oCleSpes.strDuplProtcom = Me.edProtcom.Text
            oCleSpes.lDuplProtdoc = NTSCInt(Me.edProtdoc.Text)

            ' Clearing the cancel flag tells the caller the values above are valid to use.
            oCleSpes.bDuplAnnullato = False

            Me.Close()

        Catch ex As System.Exception

            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)

        End Try

    End Sub

    Public Overridable Sub cmdAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAnnulla.Click
        Try

            ' Closing without clearing bDuplAnnullato leaves the True value set during Load, so
            ' the caller sees a cancel.
            Me.Close()

        Catch ex As System.Exception

            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)

        End Try
    End Sub

    ''' <summary>
    ''' Runs the checks in a fixed order and stops at the first failure, focusing the field
    ''' concerned. If an exception is logged, the function falls through and returns the default
    ''' False, so cmdOk_Click does not proceed.
    ''' </summary>
    Public Overridable Function CheckSelection() As Boolean
        Dim dttTestata As New DataTable
        Dim bSostitutiva As Boolean
        Try
            ValidaLastControl()

            If Me.edIdelab.Enabled And NTSCInt(Me.edIdelab.Text) = 0 Then
                oApp.MsgBoxInfo(oApp.Tr(Me, 130391806912216710, "Attenzione!" & vbNewLine & _
                                                                "Indicare un numero elaborazione valido da duplicare."))

                Me.edIdelab.Focus()

                Return False

            End If

            ' An empty or whitespace-only description is allowed, but only after an explicit Yes;
            ' the default answer is No.
            If Me.edDescriz.Text.Trim = "" Then
                If oApp.MsgBoxInfoYesNo_DefNo(oApp.Tr(Me, 129355247849316139, "Attenzione!" & vbNewLine & _
                                                                               "Non è stata indicata la descrizione." & vbNewLine & _
                                                                               "Confermare ugualmente?")) = Windows.Forms.DialogResult.No Then

                    Me.edDescriz.Focus()

                    Return False

                End If
            End If

            'Aggiorn.to controlli su compilazione maschera con protocollo di
            'invio (diversi da elaboraz.ne ordinaria)
            If Me.cbTipocom.SelectedValue <> "O" Then
                If NTSCDec(Me.edProtcom.Text) = 0 Then
                    oApp.MsgBoxInfo(oApp.Tr(Me, 130233805126109542, "Attenzione!" & vbNewLine & _
                                                "Indicare un |" & Me.lbProtcom.Text & "| valido."))
                    Me.edProtcom.Focus()
                    Return False
                End If

                If NTSCInt(Me.edProtdoc.Text) = 0 Then
                    oApp.MsgBoxInfo(oApp.Tr(Me, 130233805628208900, "Attenzione!" & vbNewLine & _
                                                                    "Indicare un |" & Me.lbProtdoc.Text & "| valido."))
                    Me.edProtdoc.Focus()
                    Return False
                End If

            ElseIf oCleSpes.RitornaDatiTestata(NTSCInt(Me.edIdelab.Text), dttTestata) Then

                bSostitutiva = NTSCStr(dttTestata.Rows(0).Item("spt_tipocom")) = "S"

                ' Copying a source whose type is "S" into an ordinary one needs confirmation;
                ' answering No returns focus to the type combo.
                If bSostitutiva Then
                    If oApp.MsgBoxInfoYesNo_DefNo(oApp.Tr(Me, 130396328884877340, "Attenzione!" & vbNewLine & _
                                                                                       "Si sta per duplicare un'elaborazione di tipo 'Sostitutiva' in 'Ordinaria'." & vbNewLine & _
                                                                                       "Procedere, comunque, con l'operazione?")) = Windows.Forms.DialogResult.No Then

                        Me.cbTipocom.Focus()

                        Return False

                    End If
                End If
            End If

            ' Last confirmation before accepting; unlike the earlier prompts, Yes is the default
            ' here.
            If oApp.MsgBoxInfoYesNo_DefYes(oApp.Tr(Me, 130391807448957861, "Procedere con la duplicazione dell'elaborazione N° '|" & Me.edIdelab.Text & "|'?")) = Windows.Forms.DialogResult.No Then
                Return False
            End If

            Return True

        Catch ex As Exception
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        Finally
            ' The header table is cleared and disposed on every exit path, including the early
            ' Return False branches.
            dttTestata.Clear()
            dttTestata.Dispose()
        End Try

    End Function

End Class
