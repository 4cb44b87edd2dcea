Imports SytaVan.CLN__STD

Partial Public Class FRMEFSPES
    Inherits FRM__CHIL

    ''' <summary>
    ''' Each field is "DF0", a two-digit section, a three-digit field number and a 16-character
    ''' value. Section "5" becomes "05". A longer section keeps only its last two characters.
    ''' </summary>
    Public Overridable Sub InserisciRecordD_DF(ByVal strSezione As String, ByVal dtrT As DataRow)

        ' Each field below is appended to the shared strRiga only when its source value is
        ' present, so a row with every value blank adds nothing but is still counted.
        Try
            If NTSCStr(dtrT.Item("sp_codfis")).Trim <> "" Then
                ' Text is left-aligned and space-padded to 16, and anything longer is cut at 16.
                strRiga = strRiga & "DF0" & Strings.Right("0" & strSezione, 2) & "001" & Strings.Left(NTSCStr(dtrT.Item("sp_codfis")) & "".PadLeft(16), 16)
            End If

            If NTSCStr(dtrT.Item("sp_datreg")).Trim <> "" Then
                ' The date is written as ddMMyyyy, right-aligned. For example, 5 March 2024
                ' becomes eight spaces followed by "05032024".
                strRiga = strRiga & "DF0" & Strings.Right("0" & strSezione, 2) & "002" & Strings.Right("".PadLeft(16) & Strings.Right("0" & NTSCStr(NTSCDate(dtrT.Item("sp_datreg")).Day), 2) & Strings.Right("0" & NTSCStr(NTSCDate(dtrT.Item("sp_datreg")).Month), 2) & NTSCStr(NTSCDate(dtrT.Item("sp_datreg")).Year), 16)
            End If

            If NTSCDec(dtrT.Item("sp_imponibatt")) <> 0 Then
                ' The amount is written in the whole-number form NTSCInt returns, right-aligned in
                ' 16 characters. For example, 1234 gives twelve spaces followed by "1234". A zero
                ' amount writes no field.
                strRiga = strRiga & "DF0" & Strings.Right("0" & strSezione, 2) & "003" & Strings.Right("".PadLeft(16) & NTSCInt(dtrT.Item("sp_imponibatt")).ToString, 16)
            End If

            Select Case NTSCStr(dtrT.Item("sp_nolleas"))
                Case "A", "B", "C", "D", "E"
                    ' Any other value, including an empty one, writes no field.
                    strRiga = strRiga & "DF0" & Strings.Right("0" & strSezione, 2) & "004" & Strings.Left(NTSCStr(dtrT.Item("sp_nolleas")) & "".PadLeft(16), 16)
            End Select

            ' Flags with "1" any taxable amount above 999999, in addition to the amount field
            ' itself.
            If NTSCDec(dtrT.Item("sp_imponibatt")) > 999999 Then
                ' The comparison is strictly greater on the decimal value, so 999999 writes no
                ' flag and 1000000 does.
                strRiga = strRiga & "DF0" & Strings.Right("0" & strSezione, 2) & "005" & Strings.Right("".PadLeft(16) & "1", 16)
            End If

            ' The counter rises once per call, whichever of fields 001 to 005 were written.
            nCountDF += 1

        Catch ex As Exception

            ' An exception leaves any fields already appended in strRiga but skips the counter, so
            ' the text and nCountDF can disagree.
            Dim strMsgErr As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)

        End Try

    End Sub


    ''' <summary>
    ''' Unlike DF, the section is not padded. It must be one character for the field code to stay
    ''' eight characters wide, as in "FN001003".
    ''' </summary>
    Public Overridable Sub InserisciRecordD_FN(ByVal strSezione As String, ByVal dtrT As DataRow)

        ' strStato is reused for both the birth state (006) and the residence state (009).
        Dim strStato As String = ""

        Try
            ' The text fields 1, 2, 4, 7, 8 and 10 go through ConvCaratteriSpeciali and are then
            ' handed to RitornaRiga with the record type, section and unpadded field number. The
            ' dates, province, states, document number and amounts are built inline here.
            RitornaRiga("FN", strSezione, "1", ConvCaratteriSpeciali(NTSCStr(dtrT.Item("sp_cognome"))))
            RitornaRiga("FN", strSezione, "2", ConvCaratteriSpeciali(NTSCStr(dtrT.Item("sp_nome"))))

            ' This uses the same ddMMyyyy right-aligned layout as the other dates, and calls
            ' NTSCDate once for each of day, month and year.
            If NTSCStr(dtrT.Item("sp_datanasc")).Trim <> "" Then
                strRiga = strRiga & "FN00" & strSezione & "003" & Strings.Right("".PadLeft(16) & Strings.Right("0" & NTSCStr(NTSCDate(dtrT.Item("sp_datanasc")).Day), 2) & Strings.Right("0" & NTSCStr(NTSCDate(dtrT.Item("sp_datanasc")).Month), 2) & NTSCStr(NTSCDate(dtrT.Item("sp_datanasc")).Year), 16)
            End If

            RitornaRiga("FN", strSezione, "4", ConvCaratteriSpeciali(NTSCStr(dtrT.Item("sp_comuest"))))

            ' A province present is written as is. Without one, "EE" is written only when the
            ' birth state is not 86 and the surname is non-blank, and otherwise field 005 is left
            ' out.
            If NTSCStr(dtrT.Item("sp_provest")).Trim <> "" Then
                strRiga = strRiga & "FN00" & strSezione & "005" & Strings.Left(NTSCStr(dtrT.Item("sp_provest")) & "".PadLeft(16), 16)
            ElseIf NTSCInt(dtrT.Item("sp_statestnasc")) <> 86 And NTSCStr(dtrT.Item("sp_cognome")).Trim <> "" Then
                strRiga = strRiga & "FN00" & strSezione & "005" & Strings.Left("EE" & "".PadLeft(16), 16)
            End If

            If NTSCInt(dtrT.Item("sp_statestnasc")) > 0 Then
                ' Zero-pads the state to three digits, so 7 becomes "007".
                strStato = Strings.Right("".PadLeft(3, "0"c) & NTSCStr(dtrT.Item("sp_statestnasc")), 3)
                strRiga = strRiga & "FN00" & strSezione & "006" & Strings.Right("".PadLeft(16) & strStato, 16)
            End If

            RitornaRiga("FN", strSezione, "7", ConvCaratteriSpeciali(NTSCStr(dtrT.Item("sp_ragsoc"))))
            RitornaRiga("FN", strSezione, "8", ConvCaratteriSpeciali(NTSCStr(dtrT.Item("sp_cittest"))))

            ' A state of zero or below writes no field, and a code above 999 keeps only its last
            ' three digits.
            If NTSCInt(dtrT.Item("sp_statest")) > 0 Then
                strStato = Strings.Right("".PadLeft(3, "0"c) & NTSCStr(dtrT.Item("sp_statest")), 3)
                strRiga = strRiga & "FN00" & strSezione & "009" & Strings.Right("".PadLeft(16) & strStato, 16)
            End If

            ' This is the only RitornaRiga call here with a two-digit field number.
            RitornaRiga("FN", strSezione, "10", ConvCaratteriSpeciali(NTSCStr(dtrT.Item("sp_indirest"))))

            ' Field 011 takes the document date and field 012 the registration date. Each is
            ' skipped when blank.
            If NTSCStr(dtrT.Item("sp_datdoc")).Trim <> "" Then
                strRiga = strRiga & "FN00" & strSezione & "011" & Strings.Right("".PadLeft(16) & Strings.Right("0" & NTSCStr(NTSCDate(dtrT.Item("sp_datdoc")).Day), 2) & Strings.Right("0" & NTSCStr(NTSCDate(dtrT.Item("sp_datdoc")).Month), 2) & NTSCStr(NTSCDate(dtrT.Item("sp_datdoc")).Year), 16)
            End If

            If NTSCStr(dtrT.Item("sp_datreg")).Trim <> "" Then
                strRiga = strRiga & "FN00" & strSezione & "012" & Strings.Right("".PadLeft(16) & Strings.Right("0" & NTSCStr(NTSCDate(dtrT.Item("sp_datreg")).Day), 2) & Strings.Right("0" & NTSCStr(NTSCDate(dtrT.Item("sp_datreg")).Month), 2) & NTSCStr(NTSCDate(dtrT.Item("sp_datreg")).Year), 16)
            End If

            ' A zero number writes nothing, even when a series is present, and the joined text is
            ' cut to 16 characters.
            If NTSCInt(dtrT.Item("sp_numdoc")) <> 0 Then
                ' The series and number are joined with "/", as in "A/123". With no series the
                ' value is just "123".
                strRiga = strRiga & "FN00" & strSezione & "013" & Strings.Left(NTSCStr(dtrT.Item("sp_alfdoc")).Trim & IIf(NTSCStr(dtrT.Item("sp_alfdoc")).Trim <> "", "/", "").ToString & NTSCStr(dtrT.Item("sp_numdoc")) & "".PadLeft(16), 16)
            End If

            ' This uses the same five accepted letters as DF field 004, and any other value writes
            ' no field.
            Select Case NTSCStr(dtrT.Item("sp_nolleas"))
                Case "A", "B", "C", "D", "E"
                    strRiga = strRiga & "FN00" & strSezione & "014" & Strings.Left(NTSCStr(dtrT.Item("sp_nolleas")) & "".PadLeft(16), 16)
            End Select

            If NTSCDec(dtrT.Item("sp_imponibatt")) <> 0 Then
                strRiga = strRiga & "FN00" & strSezione & "015" & Strings.Right("".PadLeft(16) & NTSCInt(dtrT.Item("sp_imponibatt")).ToString, 16)
            End If

            ' Unlike InserisciRecordD_FR, _NE and _NR, the tax is written whenever it is non-zero,
            ' whatever sp_ivanonesp holds.
            If NTSCDec(dtrT.Item("sp_impostaatt")) <> 0 Then
                strRiga = strRiga & "FN00" & strSezione & "016" & Strings.Right("".PadLeft(16) & NTSCInt(dtrT.Item("sp_impostaatt")).ToString, 16)
            End If

            ' As in DF, an amount of 999999 itself writes no flag.
            If NTSCDec(dtrT.Item("sp_imponibatt")) > 999999 Then
                strRiga = strRiga & "FN00" & strSezione & "017" & Strings.Right("".PadLeft(16) & "1", 16)
            End If

            ' The counter is reached only when no exception occurred, once per call.
            nCountFN += 1

        Catch ex As Exception

            ' Fields appended before a failure remain in strRiga while nCountFN is not
            ' incremented.
            Dim strMsgErr As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)

        End Try

    End Sub

End Class
