' Builds fixed-width detail fields for three record kinds (FR, NE, NR) from one DataRow and
' appends them to the shared strRiga string field. Each field is a type prefix, the section code,
' a three-digit field number and a 16-character value. A field is emitted only when its source
' column holds a meaningful value. Each method ends by incrementing its own counter field, with
' summary and non-summary FR rows counted apart, and any exception goes to GestError instead of
' propagating.
Imports SytaVan.CLN__STD

Partial Public Class FRMEFSPES
	Inherits FRM__CHIL

	'---------------------------------------------------------------------
	Public Overridable Sub InserisciRecordD_FR(ByVal strSezione As String, ByVal dtrT As DataRow)
		'---------------------------------------------------------------------
		Dim bAutoFattura As Boolean = False
		Try

			'Gestione tipo record 002-001
			If NTSCStr(dtrT("sp_riepilogativo")) = "S" Then
				' A summary row writes field 002 with the flag "1" right-aligned in 16 characters
				' and never writes the VAT number; a non-summary row with a blank VAT number
				' writes neither field.
				strRiga += "FR00" & strSezione & "002" & Strings.Right(Space(16) & "1", 16)
			Else
				If NTSCStr(dtrT("sp_pariva")).Trim <> "" Then
					' The VAT number is left-aligned, padded with spaces and cut to 16 characters.
					' Unlike NE and NR, the section code is appended as it stands, so its length
					' changes the field's width.
					strRiga += "FR00" & strSezione & "001" & Strings.Left(NTSCStr(dtrT("sp_pariva")) & Space(16), 16)
				End If
			End If

			If NTSCStr(dtrT("sp_datdoc")).Trim <> "" Then
				' The date becomes DDMMYYYY with day and month zero-padded to two digits, giving
				' eight digits right-aligned behind eight spaces.
				strRiga += "FR00" & strSezione & "003" & Strings.Right(Space(16) & Strings.Right("0" & NTSCStr(NTSCDate(dtrT("sp_datdoc")).Day), 2) & Strings.Right("0" & NTSCStr(NTSCDate(dtrT("sp_datdoc")).Month), 2) & NTSCStr(NTSCDate(dtrT("sp_datdoc")).Year), 16)
			End If

			If NTSCStr(dtrT("sp_datreg")).Trim <> "" Then
				strRiga += "FR00" & strSezione & "004" & Strings.Right(Space(16) & Strings.Right("0" & NTSCStr(NTSCDate(dtrT("sp_datreg")).Day), 2) & Strings.Right("0" & NTSCStr(NTSCDate(dtrT("sp_datreg")).Month), 2) & NTSCStr(NTSCDate(dtrT("sp_datreg")).Year), 16)
			End If

			If NTSCStr(dtrT("sp_ivanonesp")) = "S" Then
				strRiga += "FR00" & strSezione & "005" & Strings.Right(Space(16) & "1", 16)
			End If

			' Self-billing is forced off for summary rows below, so fields 006 and 007 never both
			' appear: with sp_revcharge and sp_autfatt both "S", a non-summary row gets only 007
			' while a summary row gets only 006.
			bAutoFattura = NTSCStr(dtrT("sp_autfatt")) = "S"

			If NTSCStr(dtrT("sp_riepilogativo")) = "S" Then
				bAutoFattura = False
			End If

			If NTSCStr(dtrT("sp_revcharge")) = "S" And Not bAutoFattura Then
				strRiga += "FR00" & strSezione & "006" & Strings.Right(Space(16) & "1", 16)
			End If

			If bAutoFattura Then
				strRiga += "FR00" & strSezione & "007" & Strings.Right(Space(16) & "1", 16)
			End If

			' The amount is converted to an integer before formatting, so 1234 becomes twelve
			' spaces followed by "1234"; a zero amount writes nothing.
			If NTSCDec(dtrT("sp_imponibatt")) <> 0 Then
				strRiga += "FR00" & strSezione & "008" & Strings.Right(Space(16) & NTSCInt(dtrT("sp_imponibatt")).ToString, 16)
			End If

			' Tax is written only when sp_ivanonesp is exactly "N"; a blank or any other value
			' suppresses it, just as "S" does.
			If NTSCDec(dtrT("sp_impostaatt")) <> 0 And NTSCStr(dtrT("sp_ivanonesp")) = "N" Then
				strRiga += "FR00" & strSezione & "009" & Strings.Right(Space(16) & NTSCInt(dtrT("sp_impostaatt")).ToString, 16)
			End If

			' The compare uses the decimal amount, so the flag field appears for any taxable
			' amount above 999999, alongside the amount field itself.
			If NTSCDec(dtrT("sp_imponibatt")) > 999999 Then
				strRiga += "FR00" & strSezione & "010" & Strings.Right(Space(16) & "1", 16)
			End If

			' Only "S" is counted as summary, as field 002 is written only for "S".
			If NTSCStr(dtrT("sp_riepilogativo")) <> "S" Then
				' The counters are reached only if every field above was built without an
				' exception; a failing row leaves its partial fields in strRiga but is not
				' counted.
				nCountFR_NoRiepilogativi += 1
			Else
				nCountFR_SiRiepilogativi += 1
			End If


		Catch ex As Exception
			' The exception is handed to GestError and not rethrown, so the caller continues with
			' the next row.
			Dim strErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
		End Try
	End Sub

	'---------------------------------------------------------------------
	Public Overridable Sub InserisciRecordD_NE(ByVal strSezione As String, ByVal dtrT As DataRow)
		'---------------------------------------------------------------------
		Try

			If NTSCStr(dtrT("sp_pariva")).Trim <> "" Then
				' The section code is reduced to its last two characters after a leading zero, so
				' "3" becomes "03" and "12" stays "12". The VAT number takes priority: the fiscal
				' code field 002 is written only when it is blank.
				strRiga += "NE0" & Strings.Right("0" & strSezione, 2) & "001" & Strings.Left(NTSCStr(dtrT("sp_pariva")) & Space(16), 16)
			Else
				If NTSCStr(dtrT("sp_codfis")).Trim <> "" Then
					strRiga += "NE0" & Strings.Right("0" & strSezione, 2) & "002" & Strings.Left(NTSCStr(dtrT("sp_codfis")) & Space(16), 16)
				End If
			End If

			If NTSCStr(dtrT("sp_datdoc")).Trim <> "" Then
				strRiga += "NE0" & Strings.Right("0" & strSezione, 2) & "003" & Strings.Right(Space(16) & Strings.Right("0" & NTSCStr(NTSCDate(dtrT("sp_datdoc")).Day), 2) & Strings.Right("0" & NTSCStr(NTSCDate(dtrT("sp_datdoc")).Month), 2) & NTSCStr(NTSCDate(dtrT("sp_datdoc")).Year), 16)
			End If

			If NTSCStr(dtrT("sp_datreg")).Trim <> "" Then
				strRiga += "NE0" & Strings.Right("0" & strSezione, 2) & "004" & Strings.Right(Space(16) & Strings.Right("0" & NTSCStr(NTSCDate(dtrT("sp_datreg")).Day), 2) & Strings.Right("0" & NTSCStr(NTSCDate(dtrT("sp_datreg")).Month), 2) & NTSCStr(NTSCDate(dtrT("sp_datreg")).Year), 16)
			End If

			If NTSCInt(dtrT("sp_numdoc")) <> 0 Then
				' The reference is the trimmed alphanumeric prefix, a slash and the number,
				' left-aligned in 16 characters: prefix "A" with number 15 gives "A/15", a blank
				' prefix gives just "15". Nothing is written when the number is zero.
				strRiga += "NE0" & Strings.Right("0" & strSezione, 2) & "005" & Strings.Left( _
					NTSCStr(dtrT("sp_alfdoc")).Trim & _
					IIf(NTSCStr(dtrT("sp_alfdoc")).Trim <> "", "/", "").ToString & _
					NTSCStr(dtrT("sp_numdoc")) & Space(16), 16)
			End If

			If NTSCDec(dtrT("sp_imponibatt")) <> 0 Then
				strRiga += "NE0" & Strings.Right("0" & strSezione, 2) & "006" & Strings.Right(Space(16) & NTSCInt(dtrT("sp_imponibatt")).ToString, 16)
			End If

			If NTSCDec(dtrT("sp_impostaatt")) <> 0 And NTSCStr(dtrT("sp_ivanonesp")) = "N" Then
				strRiga += "NE0" & Strings.Right("0" & strSezione, 2) & "007" & Strings.Right(Space(16) & NTSCInt(dtrT("sp_impostaatt")).ToString, 16)
			End If

			If NTSCDec(dtrT("sp_imponibatt")) > 999999 Then
				strRiga += "NE0" & Strings.Right("0" & strSezione, 2) & "008" & Strings.Right(Space(16) & "1", 16)
			End If

			' As in FR, a row that raised an exception above is not counted.
			nCountNE += 1

		Catch ex As Exception
			Dim strErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
		End Try
	End Sub

	'---------------------------------------------------------------------
	Public Overridable Sub InserisciRecordD_NR(ByVal strSezione As String, ByVal dtrT As DataRow)
		'---------------------------------------------------------------------
		Try

			If NTSCStr(dtrT("sp_pariva")).Trim <> "" Then
				' NR has no fiscal-code fallback or document-number field, so a blank VAT number
				' just omits 001, and the same column gets a different field number than in NE:
				' the taxable amount is 004 here and 006 there.
				strRiga += "NR0" & Strings.Right("0" & strSezione, 2) & "001" & Strings.Left(NTSCStr(dtrT("sp_pariva")) & Space(16), 16)
			End If

			If NTSCStr(dtrT("sp_datdoc")).Trim <> "" Then
				strRiga += "NR0" & Strings.Right("0" & strSezione, 2) & "002" & Strings.Right(Space(16) & Strings.Right("0" & NTSCStr(NTSCDate(dtrT("sp_datdoc")).Day), 2) & Strings.Right("0" & NTSCStr(NTSCDate(dtrT("sp_datdoc")).Month), 2) & NTSCStr(NTSCDate(dtrT("sp_datdoc")).Year), 16)
			End If

			If NTSCStr(dtrT("sp_datreg")).Trim <> "" Then
				strRiga += "NR0" & Strings.Right("0" & strSezione, 2) & "003" & Strings.Right(Space(16) & Strings.Right("0" & NTSCStr(NTSCDate(dtrT("sp_datreg")).Day), 2) & Strings.Right("0" & NTSCStr(NTSCDate(dtrT("sp_datreg")).Month), 2) & NTSCStr(NTSCDate(dtrT("sp_datreg")).Year), 16)
			End If

			If NTSCDec(dtrT("sp_imponibatt")) <> 0 Then
				strRiga += "NR0" & Strings.Right("0" & strSezione, 2) & "004" & Strings.Right(Space(16) & NTSCInt(dtrT("sp_imponibatt")).ToString, 16)
			End If

			If NTSCDec(dtrT("sp_impostaatt")) <> 0 And NTSCStr(dtrT("sp_ivanonesp")) = "N" Then
				strRiga += "NR0" & Strings.Right("0" & strSezione, 2) & "005" & Strings.Right(Space(16) & NTSCInt(dtrT("sp_impostaatt")).ToString, 16)
			End If

			If NTSCDec(dtrT("sp_imponibatt")) > 999999 Then
				strRiga += "NR0" & Strings.Right("0" & strSezione, 2) & "006" & Strings.Right(Space(16) & "1", 16)
			End If

			nCountNR += 1

		Catch ex As Exception
			Dim strErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
		End Try
	End Sub

End Class
