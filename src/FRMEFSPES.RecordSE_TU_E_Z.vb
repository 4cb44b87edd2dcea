' Builds fixed-width records for an export file: field entries for the SE and TU blocks of D
' records, the E record that counts those blocks, and the closing Z record. The two D methods only
' append entries to the shared strRiga buffer and raise nCountSE or nCountTU; they never write a
' line themselves. InserisciRecordE and InserisciRecordZ each restart strRiga, pad it to 1897
' characters, add a final "A" and pass it to ScriviRigaInFile. The block counters must be complete
' before InserisciRecordE runs, since it reads each of them once. Every method catches its own
' exceptions, reports them through GestError and returns normally.
Imports SytaVan.CLN__STD

Partial Public Class FRMEFSPES
    Inherits FRM__CHIL

#Region " Metodi Modulo "


    ''' <summary>
    ''' Appends one SE block for dtrT to strRiga. Each entry is "SE00", then strSezione, then a
    ''' 3-digit field number, then a 16-character value; text fields go through RitornaRiga with the
    ''' field number unpadded. Fields with a blank, zero or unset value are skipped rather than
    ''' written empty.
    ''' </summary>
    Public Overridable Sub InserisciRecordD_SE(ByVal strSezione As String, ByVal dtrT As DataRow)

        Dim strStato As String = ""  'Nuovo tracciato
        Try

            RitornaRiga("SE", strSezione, "1", ConvCaratteriSpeciali(NTSCStr(dtrT("sp_cognome"))))
            RitornaRiga("SE", strSezione, "2", ConvCaratteriSpeciali(NTSCStr(dtrT("sp_nome"))))

            If NTSCStr(dtrT("sp_datanasc")).Trim <> "" Then
                ' Writes the birth date as ddmmyyyy, right-aligned in 16 characters. Day and month
                ' are zero-padded to two digits, so 5 March 1980 becomes "05031980" after eight
                ' spaces.
                strRiga &= "SE00" & strSezione & "003" & Strings.Right("".PadLeft(16) & Strings.Right("0" & NTSCStr(NTSCDate(dtrT("sp_datanasc")).Day()), 2) & Strings.Right("0" & NTSCStr(NTSCDate(dtrT("sp_datanasc")).Month()), 2) & NTSCStr(NTSCDate(dtrT("sp_datanasc")).Year()), 16)
            End If
            RitornaRiga("SE", strSezione, "4", ConvCaratteriSpeciali(NTSCStr(dtrT("sp_comuest"))))
            If NTSCStr(dtrT("sp_provest")).Trim <> "" Then
                ' The province is left-aligned and space-padded to 16 characters; anything past 16
                ' is cut off. When it is blank, "EE" is written only if the birth-state code is
                ' not 86 and the surname is not blank.
                strRiga &= "SE00" & strSezione & "005" & Strings.Left(NTSCStr(dtrT("sp_provest")) & "".PadLeft(16), 16)
            ElseIf NTSCInt(dtrT("sp_statestnasc")) <> 86 And NTSCStr(dtrT("sp_cognome")).Trim <> "" Then
                strRiga &= "SE00" & strSezione & "005" & Strings.Left("EE" & "".PadLeft(16), 16)
            End If

            'Nuovo tracciato
            If NTSCInt(dtrT("sp_statestnasc")) > 0 Then
                ' The state code is zero-padded to 3 digits, so 5 becomes "005"; only the last
                ' three digits are kept. The result is then right-aligned in 16 characters.
                strStato = Strings.Right("".PadLeft(3, "0"c) & NTSCStr(dtrT("sp_statestnasc")), 3)
                strRiga &= "SE00" & strSezione & "006" & Strings.Right("".PadLeft(16) & strStato, 16)
            End If

            RitornaRiga("SE", strSezione, "7", ConvCaratteriSpeciali(NTSCStr(dtrT("sp_ragsoc"))))
            RitornaRiga("SE", strSezione, "8", ConvCaratteriSpeciali(NTSCStr(dtrT("sp_cittest"))))

            'Aggiunto lo stato estero
            If NTSCInt(dtrT("sp_statest")) > 0 Then
                strStato = Strings.Right("".PadLeft(3, "0"c) & NTSCStr(dtrT("sp_statest")), 3)
                strRiga &= "SE00" & strSezione & "009" & Strings.Right("".PadLeft(16) & strStato, 16)
            End If

            RitornaRiga("SE", strSezione, "10", ConvCaratteriSpeciali(NTSCStr(dtrT("sp_indirest"))))

            ' The VAT id field is written only when the birth-state code or the residence-state
            ' code equals 37.
            If NTSCInt(dtrT("sp_statestnasc")) = 37 Or NTSCInt(dtrT("sp_statest")) = 37 Then
                RitornaRiga("SE", strSezione, "11", NTSCStr(dtrT("sp_idiva")))
            End If

            If NTSCStr(dtrT("sp_datdoc")).Trim <> "" Then
                strRiga &= "SE00" & strSezione & "012" & Strings.Right("".PadLeft(16) & Strings.Right("0" & NTSCStr(NTSCDate(dtrT("sp_datdoc")).Day()), 2) & Strings.Right("0" & NTSCStr(NTSCDate(dtrT("sp_datdoc")).Month()), 2) & NTSCStr(NTSCDate(dtrT("sp_datdoc")).Year()), 16)
            End If
            If NTSCStr(dtrT("sp_datreg")).Trim <> "" Then
                strRiga &= "SE00" & strSezione & "013" & Strings.Right("".PadLeft(16) & Strings.Right("0" & NTSCStr(NTSCDate(dtrT("sp_datreg")).Day()), 2) & Strings.Right("0" & NTSCStr(NTSCDate(dtrT("sp_datreg")).Month()), 2) & NTSCStr(NTSCDate(dtrT("sp_datreg")).Year()), 16)
            End If
            If NTSCInt(dtrT("sp_numdoc")) <> 0 Then
                ' The document number is the trimmed alphanumeric part, a "/" only if that part is
                ' not blank, then the number, left-aligned in 16 characters. For example, "A" and
                ' 123 give "A/123", and blank and 123 give "123". The test is on the integer
                ' value, so a zero number writes nothing even if the alphanumeric part is set.
                strRiga &= "SE00" & strSezione & "014" & Strings.Left(NTSCStr(dtrT("sp_alfdoc")).Trim & IIf(NTSCStr(dtrT("sp_alfdoc")).Trim <> "", "/", "").ToString & NTSCStr(dtrT("sp_numdoc")) & "".PadLeft(16), 16)
            End If
            If NTSCDec(dtrT("sp_imponibatt")) <> 0 Then
                ' Amounts are tested as decimals but written through NTSCInt as whole numbers,
                ' right-aligned in 16 characters.
                strRiga &= "SE00" & strSezione & "015" & Strings.Right("".PadLeft(16) & NTSCInt(dtrT("sp_imponibatt")).ToString, 16)
            End If
            If NTSCDec(dtrT("sp_impostaatt")) <> 0 Then
                strRiga &= "SE00" & strSezione & "016" & Strings.Right("".PadLeft(16) & NTSCInt(dtrT("sp_impostaatt")).ToString, 16)
            End If
            ' Field 017 is a "1" flag, written only when the taxable amount is over 999999; the
            ' same amount is still written in full in field 015.
            If NTSCDec(dtrT("sp_imponibatt")) > 999999 Then
                strRiga &= "SE00" & strSezione & "017" & Strings.Right("".PadLeft(16) & "1", 16)
            End If

            ' This counter feeds the TA entry for block 010 in the E record. An exception earlier
            ' in the method skips the increment, but entries already appended stay in strRiga.
            nCountSE += 1

        Catch ex As Exception
            ' The error is reported and swallowed, so the caller goes on with the next record.
            Dim strErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Sub

    ''' <summary>
    ''' Same layout as the SE version, with prefix "TU" and a shorter field list. There is no
    ''' company name and no birth state, so city, state, address, dates, document number, amounts
    ''' and flag shift to field numbers 006 to 014.
    ''' </summary>
    Public Overridable Sub InserisciRecordD_TU(ByVal strSezione As String, ByVal dtrT As DataRow)

        Dim strStato As String = ""  'Nuovo tracciato

        Try

            RitornaRiga("TU", strSezione, "1", ConvCaratteriSpeciali(NTSCStr(dtrT("sp_cognome"))))
            RitornaRiga("TU", strSezione, "2", ConvCaratteriSpeciali(NTSCStr(dtrT("sp_nome"))))

            If NTSCStr(dtrT("sp_datanasc")).Trim <> "" Then
                strRiga &= "TU00" & strSezione & "003" & Strings.Right("".PadLeft(16) & Strings.Right("0" & NTSCStr(NTSCDate(dtrT("sp_datanasc")).Day()), 2) & Strings.Right("0" & NTSCStr(NTSCDate(dtrT("sp_datanasc")).Month()), 2) & NTSCStr(NTSCDate(dtrT("sp_datanasc")).Year()), 16)
            End If
            RitornaRiga("TU", strSezione, "4", ConvCaratteriSpeciali(NTSCStr(dtrT("sp_comuest"))))
            If NTSCStr(dtrT("sp_provest")).Trim <> "" Then
                strRiga &= "TU00" & strSezione & "005" & Strings.Left(NTSCStr(dtrT("sp_provest")) & "".PadLeft(16), 16)
            ElseIf NTSCInt(dtrT("sp_statestnasc")) <> 86 And NTSCStr(dtrT("sp_cognome")).Trim <> "" Then
                ' "EE" follows the same rule as in SE: the province is blank, the birth-state code
                ' is not 86 and the surname is not blank.
                strRiga &= "TU00" & strSezione & "005" & Strings.Left("EE" & "".PadLeft(16), 16)
            End If
            RitornaRiga("TU", strSezione, "6", ConvCaratteriSpeciali(NTSCStr(dtrT("sp_cittest"))))

            'Introdotto lo stato
            If NTSCInt(dtrT("sp_statest")) > 0 Then
                strStato = Strings.Right("".PadLeft(3, "0"c) & NTSCStr(dtrT("sp_statest")), 3)
                strRiga &= "TU00" & strSezione & "007" & Strings.Right("".PadLeft(16) & strStato, 16)
            End If

            RitornaRiga("TU", strSezione, "008", ConvCaratteriSpeciali(NTSCStr(dtrT("sp_indirest"))))

            If NTSCStr(dtrT("sp_datdoc")).Trim <> "" Then
                strRiga &= "TU00" & strSezione & "009" & Strings.Right("".PadLeft(16) & Strings.Right("0" & NTSCStr(NTSCDate(dtrT("sp_datdoc")).Day()), 2) & Strings.Right("0" & NTSCStr(NTSCDate(dtrT("sp_datdoc")).Month()), 2) & NTSCStr(NTSCDate(dtrT("sp_datdoc")).Year()), 16)
            End If
            If NTSCStr(dtrT("sp_datreg")).Trim <> "" Then
                strRiga &= "TU00" & strSezione & "010" & Strings.Right("".PadLeft(16) & Strings.Right("0" & NTSCStr(NTSCDate(dtrT("sp_datreg")).Day()), 2) & Strings.Right("0" & NTSCStr(NTSCDate(dtrT("sp_datreg")).Month()), 2) & NTSCStr(NTSCDate(dtrT("sp_datreg")).Year()), 16)
            End If
            If NTSCInt(dtrT("sp_numdoc")) <> 0 Then
                strRiga &= "TU00" & strSezione & "011" & Strings.Left(NTSCStr(dtrT("sp_alfdoc")).Trim & IIf(NTSCStr(dtrT("sp_alfdoc")).Trim <> "", "/", "").ToString & NTSCStr(dtrT("sp_numdoc")) & "".PadLeft(16), 16)
            End If
            If NTSCDec(dtrT("sp_imponibatt")) <> 0 Then
                strRiga &= "TU00" & strSezione & "012" & Strings.Right("".PadLeft(16) & NTSCInt(dtrT("sp_imponibatt")).ToString, 16)
            End If
            If NTSCDec(dtrT("sp_impostaatt")) <> 0 Then
                strRiga &= "TU00" & strSezione & "013" & Strings.Right("".PadLeft(16) & NTSCInt(dtrT("sp_impostaatt")).ToString, 16)
            End If
            If NTSCDec(dtrT("sp_imponibatt")) > 999999 Then
                strRiga &= "TU00" & strSezione & "014" & Strings.Right("".PadLeft(16) & "1", 16)
            End If

            ' Counted in the E record under block 011.
            nCountTU += 1

        Catch ex As Exception
            Dim strErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Sub

    ''' <summary>
    ''' Builds and writes the E record. After a fixed header, it holds one 24-character entry for
    ''' each block counter above zero: "TA", a 3-digit block, a 3-digit sub-block, and the count
    ''' right-aligned in 16 characters. Counters at zero add nothing, so entries appear only for
    ''' blocks that have data.
    ''' </summary>
    Public Overridable Sub InserisciRecordE()

        Try

            ' Assigning rather than appending throws away whatever the D methods left in the
            ' shared buffer.
            strRiga = "E"
            ' strDatiB2 is left-aligned in 16 characters, padded or cut as needed; the next field
            ' is the fixed count "00000001".
            strRiga &= Strings.Left(oCleSpes.strDatiB2 & "".PadLeft(16), 16)              'Prot. Dichiar.
            strRiga &= Strings.Right("".PadLeft(8, "0"c) & "1", 8)                            '1 quadri a blocchi
            strRiga &= "".PadLeft(3)
            strRiga &= "".PadLeft(25)
            strRiga &= "".PadLeft(20)
            strRiga &= "01234567890" & "".PadLeft(5)

            If nCountFA > 0 Then
                strRiga &= "TA"
                strRiga &= "001"
                strRiga &= "001"
                strRiga &= Strings.Right("".PadLeft(16) & nCountFA.ToString, 16)
            End If

            If nCountSA > 0 Then
                strRiga &= "TA"
                strRiga &= "002"
                strRiga &= "001"
                strRiga &= Strings.Right("".PadLeft(16) & nCountSA.ToString, 16)
            End If

            ' The three BL counters share block 003 and are told apart by sub-blocks 001 to 003.
            ' FE and FR later split the same way into 001 and 002 by whether the records are
            ' summary ones.
            If nCountBL_A > 0 Then
                strRiga &= "TA"
                strRiga &= "003"
                strRiga &= "001"
                strRiga &= Strings.Right("".PadLeft(16) & nCountBL_A.ToString, 16)
            End If

            If nCountBL_B > 0 Then
                strRiga &= "TA"
                strRiga &= "003"
                strRiga &= "002"
                strRiga &= Strings.Right("".PadLeft(16) & nCountBL_B.ToString, 16)
            End If

            If nCountBL_C > 0 Then
                strRiga &= "TA"
                strRiga &= "003"
                strRiga &= "003"
                strRiga &= Strings.Right("".PadLeft(16) & nCountBL_C.ToString, 16)
            End If

            If nCountFE_NoRiepilogativi > 0 Then
                strRiga &= "TA"
                strRiga &= "004"
                strRiga &= "001"
                strRiga &= Strings.Right("".PadLeft(16) & nCountFE_NoRiepilogativi.ToString, 16)
            End If

            If nCountFE_SiRiepilogativi > 0 Then
                strRiga &= "TA"
                strRiga &= "004"
                strRiga &= "002"
                strRiga &= Strings.Right("".PadLeft(16) & nCountFE_SiRiepilogativi.ToString, 16)
            End If

            If nCountFR_NoRiepilogativi > 0 Then
                strRiga &= "TA"
                strRiga &= "005"
                strRiga &= "001"
                strRiga &= Strings.Right("".PadLeft(16) & nCountFR_NoRiepilogativi.ToString, 16)
            End If

            If nCountFR_SiRiepilogativi > 0 Then
                strRiga &= "TA"
                strRiga &= "005"
                strRiga &= "002"
                strRiga &= Strings.Right("".PadLeft(16) & nCountFR_SiRiepilogativi.ToString, 16)
            End If

            If nCountNE > 0 Then
                strRiga &= "TA"
                strRiga &= "006"
                strRiga &= "001"
                strRiga &= Strings.Right("".PadLeft(16) & nCountNE.ToString, 16)
            End If

            If nCountNR > 0 Then
                strRiga &= "TA"
                strRiga &= "007"
                strRiga &= "001"
                strRiga &= Strings.Right("".PadLeft(16) & nCountNR.ToString, 16)
            End If

            If nCountDF > 0 Then
                strRiga &= "TA"
                strRiga &= "008"
                strRiga &= "001"
                strRiga &= Strings.Right("".PadLeft(16) & nCountDF.ToString, 16)
            End If

            If nCountFN > 0 Then
                strRiga &= "TA"
                strRiga &= "009"
                strRiga &= "001"
                strRiga &= Strings.Right("".PadLeft(16) & nCountFN.ToString, 16)
            End If

            If nCountSE > 0 Then
                strRiga &= "TA"
                strRiga &= "010"
                strRiga &= "001"
                strRiga &= Strings.Right("".PadLeft(16) & nCountSE.ToString, 16)
            End If

            If nCountTU > 0 Then
                strRiga &= "TA"
                strRiga &= "011"
                strRiga &= "001"
                strRiga &= Strings.Right("".PadLeft(16) & nCountTU.ToString, 16)
            End If

            ' Pads to 1897 characters so that the final "A" falls at position 1898. A record
            ' already longer than 1897 gets no padding and comes out longer.
            If strRiga.Length <= 1897 Then
                strRiga &= "".PadLeft(1897 - strRiga.Length)
            End If

            strRiga &= "A"

            ' The E record is written here, so any D entries created after this call are not
            ' counted in it.
            ScriviRigaInFile()

        Catch ex As Exception
            Dim strErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Sub

    ''' <summary>
    ''' Closing record of a file: the numbers of B, C, D and E records it holds (9 digits each); a
    ''' cancellation file has no E record.
    ''' </summary>
    Public Overridable Sub InserisciRecordZ()
        Try
            ' The fixed part takes 1 + 14 + 4 × 9 = 51 characters, so the padding below is always
            ' positive.
            strRiga = "Z"
            strRiga &= "".PadLeft(14)
            ' The B count is 1 or 0, taken only from bRecordB.
            strRiga &= Strings.Right("".PadLeft(9, "0"c) & IIf(bRecordB, "1", "0").ToString, 9)
            strRiga &= Strings.Right("".PadLeft(9, "0"c) & nCountRecordC.ToString, 9)
            strRiga &= Strings.Right("".PadLeft(9, "0"c) & nCountRecordD.ToString, 9)
            ' The E count is 0 when strTipocom is "A" and 1 for any other value. This matches
            ' InserisciRecordE not being called for that type, as the summary states.
            strRiga &= Strings.Right("".PadLeft(9, "0"c) & IIf(strTipocom = "A", "0", "1").ToString, 9)
            ' Spaces fill the record to 1897 characters, then the final "A" makes 1898, the same
            ' length as the E record.
            strRiga &= "".PadLeft(1897 - strRiga.Length) & "A"
            ScriviRigaInFile()
        Catch ex As Exception
            Dim strErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

#End Region

End Class
