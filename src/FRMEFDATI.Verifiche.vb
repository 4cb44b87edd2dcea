' Validates the data-entry form before the telematic file is produced, and supplies a helper that
' replaces accented vowels with plain ones. CheckSelection checks the fields in a fixed order
' across three tabs and stops at the first rule that fails. On a failure it shows a translated
' message naming the field's label and tab, moves focus there only when that tab is already
' selected, and returns False. Which checks run depends on bPersonaFisica, ckSelTab,
' ckPersonaFisica, opA4_1 and ckInviaEmail, and it also checks the output folder on disk.
' ConvCaratteriSpeciali rebuilds a string one character at a time in the class member strOut.
Imports System.IO
Imports System.Data.Odbc
Imports SytaVan.CLN__STD

Partial Public Class FRMEFDATI
    Inherits FRM__CHIL

    ' Valuta se è una persona fiisca o giuridica
    ' Per la costruzione della stringa del record 

    Public Overridable Function CheckSelection() As Boolean
        ' Starts False so that every early Exit Function and the Catch path return False; only the
        ' final assignment turns the result True.
        CheckSelection = False

        Dim strPath As String = ""

        Try
            ' Runs before any field is read; an exception thrown here lands in the Catch below, so
            ' the method returns False without showing a validation message.
            ValidaLastControl()

            Dim strPathMaiusc As String
            ' Blank tests use Trim, so a field holding only spaces counts as empty. Mid(..., 4)
            ' drops the first three characters of the tab caption when naming the tab. Focus moves
            ' only if tab 0 is the one showing; otherwise the user gets just the message.
            If Me.edB27.Text.Trim = "" Then
                ' Mancata indicazione della forma giuridica della ditta
                oApp.MsgBoxInfo(oApp.Tr(Me, 130244057963216471, "Attenzione!" & vbCrLf & "Indicare un valore corretto in '" & LabelB27.Text & "'," & vbCrLf & "nel tab '" & Mid(tsDati.TabPages(0).Text, 4) & "'."))
                If tsDati.SelectedTabPageIndex = 0 Then edB27.Focus()
                CheckSelection = False
                Exit Function
            End If
            If Me.edB2.Text.Trim = "" Then
                ' Mancata inserimento del numero dei dipendenti
                oApp.MsgBoxInfo(oApp.Tr(Me, 130244131440762583, "Attenzione!" & vbCrLf & "Indicare un valore corretto in '" & LabelB2.Text & "'," & vbCrLf & "nel tab '" & Mid(tsDati.TabPages(0).Text, 4) & "'."))
                If tsDati.SelectedTabPageIndex = 0 Then edB2.Focus()
                CheckSelection = False
                Exit Function
            End If
            If Me.edB28.Text.Trim = "" Then
                ' Mancata indicazione della data di chiusura dell'ultimo esercizio
                oApp.MsgBoxInfo(oApp.Tr(Me, 130244058641357745, "Attenzione!" & vbCrLf & "Indicare un valore corretto in '" & LabelB28.Text & "'," & vbCrLf & "nel tab '" & Mid(tsDati.TabPages(0).Text, 4) & "'."))
                If tsDati.SelectedTabPageIndex = 0 Then edB28.Focus()
                CheckSelection = False
                Exit Function
            End If
            ' Length is taken on the untrimmed text, so spaces count: "  1231" has length 6 and
            ' passes, while "1231" (length 4) fails. This test comes after the blank test, so an
            ' empty field gets the "missing" message rather than the length message.
            If Me.edB28.Text.Length <> 6 Then
                ' Lunghezza errata della data di chiusura dell'ultimo esercizio
                oApp.MsgBoxInfo(oApp.Tr(Me, 130282031503860540, "Attenzione!" & vbCrLf & "Il valore indicato in '" & LabelB28.Text & "'," & vbCrLf & "deve essere lungo 6 caratteri."))
                If tsDati.SelectedTabPageIndex = 0 Then edB28.Focus()
                CheckSelection = False
                Exit Function
            End If

            ' bPersonaFisica chooses the rule set. A person needs B32, B33, B35, B36 and B37
            ' filled. Otherwise only the denomination B38 is required.
            If bPersonaFisica Then
                If Me.edB32.Text.Trim = "" Then
                    ' Mancata indicazione del cognome 
                    oApp.MsgBoxInfo(oApp.Tr(Me, 130244062115143477, "Attenzione!" & vbCrLf & "Indicare un valore in '" & LabelB32.Text & "'," & vbCrLf & "nel tab '" & Mid(tsDati.TabPages(0).Text, 4) & "'."))
                    If tsDati.SelectedTabPageIndex = 0 Then edB32.Focus()
                    CheckSelection = False
                    Exit Function
                End If
                If Me.edB33.Text.Trim = "" Then
                    ' Mancata indicazione del nome 
                    oApp.MsgBoxInfo(oApp.Tr(Me, 130244062828139605, "Attenzione!" & vbCrLf & "Indicare un valore in '" & LabelB33.Text & "'," & vbCrLf & "nel tab '" & Mid(tsDati.TabPages(0).Text, 4) & "'."))
                    If tsDati.SelectedTabPageIndex = 0 Then edB33.Focus()
                    CheckSelection = False
                    Exit Function
                End If
                If Me.edB35.Text.Trim = "" Then
                    ' Mancata indicazione della data di nascita
                    oApp.MsgBoxInfo(oApp.Tr(Me, 130244063569662219, "Attenzione!" & vbCrLf & "Indicare una data valida in '" & LabelB35.Text & "'," & vbCrLf & "nel tab '" & Mid(tsDati.TabPages(0).Text, 4) & "'."))
                    If tsDati.SelectedTabPageIndex = 0 Then edB35.Focus()
                    CheckSelection = False
                    Exit Function
                End If
                If Me.edB36.Text.Trim = "" Then
                    ' Mancata indicazione del sesso
                    oApp.MsgBoxInfo(oApp.Tr(Me, 130244064027980599, "Attenzione!" & vbCrLf & "Indicare un valore in '" & LabelB36.Text & "'," & vbCrLf & "nel tab '" & Mid(tsDati.TabPages(0).Text, 4) & "'."))
                    If tsDati.SelectedTabPageIndex = 0 Then edB36.Focus()
                    CheckSelection = False
                    Exit Function
                End If
                If Me.edB37.Text.Trim = "" Then
                    ' Mancata indicazione del codice fiscale
                    oApp.MsgBoxInfo(oApp.Tr(Me, 130244064269220331, "Attenzione!" & vbCrLf & "Indicare un valore in '" & LabelB37.Text & "'," & vbCrLf & "nel tab '" & Mid(tsDati.TabPages(0).Text, 4) & "'."))
                    If tsDati.SelectedTabPageIndex = 0 Then edB37.Focus()
                    CheckSelection = False
                    Exit Function
                End If
            Else
                'Ditta o ente - I seguenti campi non vanno controllati:
                '   1) B39 
                '   2) B40
                If Me.edB38.Text.Trim = "" Then
                    ' Mancata indicazione della denominazione 
                    oApp.MsgBoxInfo(oApp.Tr(Me, 130244064620610777, "Attenzione!" & vbCrLf & "Indicare un valore in '" & LabelB38.Text & "'," & vbCrLf & "nel tab '" & Mid(tsDati.TabPages(0).Text, 4) & "'."))
                    If tsDati.SelectedTabPageIndex = 0 Then edB38.Focus()
                    CheckSelection = False
                    Exit Function
                End If

            End If

            ' The whole second-tab block runs only when ckSelTab is checked; when it is unchecked,
            ' none of B41 to B51 is validated.
            If Me.ckSelTab.Checked Then
                If Me.edB41.Text.Trim <> "" Then
                    ' NTSCStr turns SelectedValue into a string for the comparison. "00" is the
                    ' value the message calls '(Nessuno)'. The combo is required only when B41 has
                    ' text.
                    If CLN__STD.NTSCStr(Me.cbB42.SelectedValue) = "00" Then
                        ' Controllo codice tabella
                        oApp.MsgBoxInfo(oApp.Tr(Me, 130244066776148958, "Attenzione!" & vbCrLf & "Il valore in '" & LabelB42.Text & "'," & vbCrLf & "nel tab '" & Mid(tsDati.TabPages(1).Text, 4) & "'," & vbCrLf & "deve essere diverso da '(Nessuno)', se il campo '|" & edB41.Text & "|' è valorizzato."))
                        If tsDati.SelectedTabPageIndex = 1 Then cbB42.Focus()
                        CheckSelection = False
                        Exit Function
                    End If
                End If

                ' Here ckPersonaFisica, not bPersonaFisica, decides the appointee's fields. A
                ' person needs B45, B46, B48, B49 and B50. Otherwise only B51 is required.
                If ckPersonaFisica.Checked Then
                    If Me.edB45.Text.Trim = "" Then
                        ' Mancata indicazione del cognome dell'incaricato
                        oApp.MsgBoxInfo(oApp.Tr(Me, 130244121392378693, "Attenzione!" & vbCrLf & "Indicare un valore in '" & LabelB45.Text & "'," & vbCrLf & "nel tab '" & Mid(tsDati.TabPages(1).Text, 4) & "'."))
                        If tsDati.SelectedTabPageIndex = 1 Then edB45.Focus()
                        CheckSelection = False
                        Exit Function
                    End If
                    If Me.edB46.Text.Trim = "" Then
                        ' Mancata indicazione del nome dell'incaricato
                        oApp.MsgBoxInfo(oApp.Tr(Me, 130244121997030817, "Attenzione!" & vbCrLf & "Indicare un valore in '" & LabelB46.Text & "'," & vbCrLf & "nel tab '" & Mid(tsDati.TabPages(1).Text, 4) & "'."))
                        If tsDati.SelectedTabPageIndex = 1 Then edB46.Focus()
                        CheckSelection = False
                        Exit Function
                    End If
                    If Me.edB48.Text.Trim = "" Then
                        ' Mancata indicazione della data di nascita dell'incaricato
                        oApp.MsgBoxInfo(oApp.Tr(Me, 130244122248036549, "Attenzione!" & vbCrLf & "Indicare una data valida in '" & LabelB48.Text & "'," & vbCrLf & "nel tab '" & Mid(tsDati.TabPages(1).Text, 4) & "'."))
                        If tsDati.SelectedTabPageIndex = 1 Then edB48.Focus()
                        CheckSelection = False
                        Exit Function
                    End If
                    If Me.edB49.Text.Trim = "" Then
                        ' Mancata indicazione del codice fiscale
                        oApp.MsgBoxInfo(oApp.Tr(Me, 130244122535918697, "Attenzione!" & vbCrLf & "Indicare un valore in '" & LabelB49.Text & "'," & vbCrLf & "nel tab '" & Mid(tsDati.TabPages(1).Text, 4) & "'."))
                        If tsDati.SelectedTabPageIndex = 1 Then edB49.Focus()
                        CheckSelection = False
                        Exit Function
                    End If
                    If Me.edB50.Text.Trim = "" Then
                        ' Mancata indicazione del Carica dell'incaricato
                        oApp.MsgBoxInfo(oApp.Tr(Me, 130244123075871071, "Attenzione!" & vbCrLf & "Indicare un valore in '" & LabelB50.Text & "'," & vbCrLf & "nel tab '" & Mid(tsDati.TabPages(1).Text, 4) & "'."))
                        If tsDati.SelectedTabPageIndex = 1 Then edB50.Focus()
                        CheckSelection = False
                        Exit Function
                    End If
                Else
                    If Me.edB51.Text.Trim = "" Then
                        ' Mancata indicazione della denominazione dell'incaricato
                        oApp.MsgBoxInfo(oApp.Tr(Me, 130244123287402631, "Attenzione!" & vbCrLf & "Indicare un valore in '" & LabelB51.Text & "'," & vbCrLf & "nel tab '" & Mid(tsDati.TabPages(1).Text, 4) & "'."))
                        If tsDati.SelectedTabPageIndex = 1 Then edB51.Focus()
                        CheckSelection = False
                        Exit Function
                    End If
                End If
            End If
            ' bSpedFile becomes True when opA4_1 is selected or when either B53 or B56 has text,
            ' and in that case B52 is mandatory. Example: B53 filled and both B52 and B56 empty
            ' fails here, on B52.
            Dim bSpedFile As Boolean = False
            If Me.opA4_1.Checked Then bSpedFile = True
            If Me.edB53.Text.Trim <> "" Or Me.edB56.Text.Trim <> "" Then bSpedFile = True
            If Me.edB52.Text.Trim = "" And bSpedFile = True Then
                ' Mancata indicazione della denominazione 
                oApp.MsgBoxInfo(oApp.Tr(Me, 130244135956795367, "Attenzione!" & vbCrLf & "Indicare un valore in '" & LabelB52.Text & "'," & vbCrLf & "nel tab '" & Mid(tsDati.TabPages(2).Text, 4) & "'."))
                If tsDati.SelectedTabPageIndex = 2 Then edB52.Focus()
                CheckSelection = False
                Exit Function
            End If
            ' Any text in B52 or B53 makes B56 mandatory. Continuing the example, once B52 is
            ' filled and B56 is still empty, validation stops here. Or evaluates every operand,
            ' which only reads Text properties.
            If (Me.edB52.Text.Trim <> "" Or Me.edB53.Text.Trim <> "") And Me.edB56.Text.Trim = "" Then
                ' Mancata indicazione del cognome del responsabile dell'invio telematico 
                oApp.MsgBoxInfo(oApp.Tr(Me, 130244162309610320, "Attenzione!" & vbCrLf & "Indicare un valore in '" & LabelB56.Text & "'," & vbCrLf & "nel tab '" & Mid(tsDati.TabPages(2).Text, 4) & "'."))
                If tsDati.SelectedTabPageIndex = 2 Then edB56.Focus()
                CheckSelection = False
                Exit Function
            End If
            ' The folder is required whatever the other options are. This message and the folder
            ' messages after it use MsgBoxErr instead of MsgBoxInfo.
            If Me.edPath.Text.Trim = "" Then
                ' Mancata indicazione della cartella per il file telematico
                oApp.MsgBoxErr(oApp.Tr(Me, 129355221170751409, "Attenzione!" & vbCrLf & "Indicare una cartella per file telematico valida."))
                If tsDati.SelectedTabPageIndex = 2 Then edPath.Focus()
                CheckSelection = False
                Exit Function
            Else
                ' The folder is checked through this copy, which AddDirSep receives.
                strPath = edPath.Text
                AddDirSep(strPath)
            End If
            ' Tests the copy after AddDirSep has been applied to it, as a second guard on the
            ' folder name.
            If strPath.Trim = "" Then
                ' Mancata indicazione della directory di lavoro
                oApp.MsgBoxErr(oApp.Tr(Me, 129355224133824171, "Attenzione!" & vbCrLf & "Nome cartella per file telematico obbligatorio."))
                If tsDati.SelectedTabPageIndex = 2 Then edPath.Focus()
                CheckSelection = False
                Exit Function
            End If
            ' The drive comparisons use the uppercased raw text of edPath, not strPath, so "a:"
            ' and "A:\" both match. Those two drive letters skip the existence test entirely; any
            ' other path must pass Directory.Exists on strPath.
            strPathMaiusc = edPath.Text.ToUpper
            If strPathMaiusc = "A:\" OrElse strPathMaiusc = "A:" Then
            ElseIf strPathMaiusc = "B:\" OrElse strPathMaiusc = "B:" Then
            Else
                If Not Directory.Exists(strPath) Then
                    ' Directory di lavoro non trovata
                    oApp.MsgBoxErr(oApp.Tr(Me, 129355224104096467, "Attenzione!" & vbCrLf & "Percorso '|" & UCase(edPath.Text) & "|' non trovato."))
                    If tsDati.SelectedTabPageIndex = 2 Then edPath.Focus()
                    CheckSelection = False
                    Exit Function
                End If
            End If
            ' The e-mail rules apply only when ckInviaEmail is checked.
            If Me.ckInviaEmail.Checked Then
                If Me.edEmail1.Text.Trim = "" Then
                    ' Mancata indicazione dell'indirizzo e-mail principale
                    oApp.MsgBoxErr(oApp.Tr(Me, 129355224325853029, "Attenzione!" & vbCrLf & "Se è stato selezionato l'invio del file telematico tramite e-mail" & vbCrLf & "L'indirizzo e-mail principale è obbligatorio."))
                    If tsDati.SelectedTabPageIndex = 2 Then edEmail1.Focus()
                    CheckSelection = False
                    Exit Function
                ElseIf edEmail1.Text.ToLower = edEmail2.Text.ToLower Then
                    Dim Ris As DialogResult
                    ' se Inserite email chiedere se confermare indirizzo uguale
                    Ris = oApp.MsgBoxInfoYesNo_DefYes(oApp.Tr(Me, 129355225813263659, "Attenzione!" & vbCrLf & "L'indirizzo e-mail principale è uguale al secondo indirizzo e-mail." & vbCrLf & "Confermare ugualmente?"))
                    ' Yes, the default answer, accepts the duplicate and validation goes on; No
                    ' aborts and puts focus on the second address.
                    If Ris = DialogResult.No Then
                        If tsDati.SelectedTabPageIndex = 2 Then edEmail2.Focus()
                        CheckSelection = False
                        Exit Function
                    End If
                End If
            End If

            ' Reached only when every applicable rule has passed.
            CheckSelection = True
        Catch ex As Exception
            ' GestError receives the exception together with the form and oApp's error settings
            ' and log file. The function then returns the False set at the start.
            Dim strErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Function

    ''' <summary>
    ''' Replaces grave- and acute-accented vowels with their plain letters and keeps each letter's
    ''' case. Every other character is copied unchanged.
    ''' </summary>
    Public Overridable Function ConvCaratteriSpeciali(ByVal strIn As String) As String
        ' strOut is not declared in this method, so it is class-level state. Clearing it here
        ' keeps text from an earlier call out of the result, and the result also remains in strOut
        ' after the method returns.
        strOut = ""

        ' An empty input gives Len 0, so the loop is skipped and "" is returned. Each pass appends
        ' exactly one character, so the output is always as long as the input.
        For i As Integer = 1 To Len(strIn)
            Select Case Mid(strIn, i, 1)
                ' Only the grave and acute forms of the five vowels are mapped; "PERCHÉ città"
                ' becomes "PERCHE citta". Circumflex, diaeresis and other marks reach Case Else
                ' and are copied as they are.
                Case "À", "Á"
                    strOut += "A"
                Case "È", "É"
                    strOut += "E"
                Case "Ì", "Í"
                    strOut += "I"
                Case "Ò", "Ó"
                    strOut += "O"
                Case "Ù", "Ú"
                    strOut += "U"
                Case "à", "á"
                    strOut += "a"
                Case "è", "é"
                    strOut += "e"
                Case "ì", "í"
                    strOut += "i"
                Case "ò", "ó"
                    strOut += "o"
                Case "ù", "ú"
                    strOut += "u"
                Case Else
                    strOut += Mid(strIn, i, 1)
            End Select
        Next

        Return strOut
    End Function
End Class
