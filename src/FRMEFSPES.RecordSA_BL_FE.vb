' Builds fixed-width records by appending to the shared string strRiga, one method per record
' kind, each reading its values from a DataRow. Each field is written as an eight-character code
' (record kind, module or section, three-digit field number) followed by a 16-character value:
' numbers and flags right-aligned, text left-aligned, and longer values cut to 16. Optional fields
' are skipped when their value is zero or blank, so records vary in length. After a record's
' fields are appended, the matching class-level counter (nCountSA, nCountBL_A/B/C, nCountFE_…) is
' incremented.
Partial Public Class FRMEFSPES
    Inherits FRM__CHIL

    ''' <summary>
    ''' strSezione is reduced to its last two digits with a leading zero, so "3" gives "SA003001"
    ''' and "12" gives "SA012001", keeping every field code at eight characters.
    ''' </summary>
    Public Overridable Sub InserisciRecordC_SA(strSezione As String, dtrT As DataRow)
        Try
            strRiga &= "SA0" & Microsoft.VisualBasic.Right("0" & strSezione, 2) & "001" & Microsoft.VisualBasic.Left(CLN__STD.NTSCStr(dtrT("sp_codfis")) & "".PadLeft(16), 16)
            ' Unlike the left-aligned tax code above, this value is right-aligned: a value of "5"
            ' becomes fifteen spaces followed by "5".
            strRiga &= "SA0" & Microsoft.VisualBasic.Right("0" & strSezione, 2) & "002" & Microsoft.VisualBasic.Right("".PadLeft(16) & CLN__STD.NTSCStr(dtrT("sp_opattive")), 16)
            If CLN__STD.NTSCDec(dtrT("sp_imponibatt")) <> 0 Then
                ' The amount is converted with NTSCInt before formatting, so it is written as a
                ' whole number, e.g. 1500 becomes twelve spaces and "1500".
                strRiga &= "SA0" & Microsoft.VisualBasic.Right("0" & strSezione, 2) & "003" & Microsoft.VisualBasic.Right("".PadLeft(16) & CLN__STD.NTSCInt(dtrT("sp_imponibatt")).ToString, 16)
            End If
            If CLN__STD.NTSCStr(dtrT("sp_nolleas")).Trim <> "" Then
                strRiga &= "SA0" & Microsoft.VisualBasic.Right("0" & strSezione, 2) & "004" & Microsoft.VisualBasic.Left(CLN__STD.NTSCStr(dtrT("sp_nolleas")) & "".PadLeft(16), 16)
            End If
            ' The counter is reached only if every append above succeeded; after an exception the
            ' fields already written stay in strRiga but the record is not counted.
            nCountSA += 1

        Catch ex As Exception
            ' Errors are passed to GestError together with the application's error info and log
            ' file instead of being rethrown, so the caller continues with the next record.
            Dim strMsg As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Text fields go through ConvCaratteriSpeciali and then RitornaRiga with record kind, module
    ''' and field number; amounts and codes are formatted inline with the same 8+16 layout.
    ''' </summary>
    Public Overridable Sub InserisciRecordC_BL(dtrT As DataRow)
        Dim strStatoEst As String = ""
        Try
            RitornaRiga("BL", "1", "1", ConvCaratteriSpeciali(CLN__STD.NTSCStr(dtrT("sp_cognome"))))
            RitornaRiga("BL", "1", "2", ConvCaratteriSpeciali(CLN__STD.NTSCStr(dtrT("sp_nome"))))
            ' The birth date is written as DDMMYYYY right-aligned in 16 characters, e.g. 5 March
            ' 1980 gives "05031980".
            If CLN__STD.NTSCStr(dtrT("sp_datanasc")).Trim <> "" Then strRiga &= "BL001003" & Microsoft.VisualBasic.Right("".PadLeft(16) & Microsoft.VisualBasic.Right("0" & CLN__STD.NTSCStr(CLN__STD.NTSCDate(dtrT("sp_datanasc")).Day), 2) & Microsoft.VisualBasic.Right("0" & CLN__STD.NTSCStr(CLN__STD.NTSCDate(dtrT("sp_datanasc")).Month), 2) & CLN__STD.NTSCStr(CLN__STD.NTSCDate(dtrT("sp_datanasc")).Year), 16)
            RitornaRiga("BL", "1", "4", ConvCaratteriSpeciali(CLN__STD.NTSCStr(dtrT("sp_comuest"))))
            If CLN__STD.NTSCStr(dtrT("sp_provest")).Trim <> "" Then
                strRiga &= "BL001005" & Microsoft.VisualBasic.Left(CLN__STD.NTSCStr(dtrT("sp_provest")) & "".PadLeft(16), 16)
            ElseIf CLN__STD.NTSCInt(dtrT("sp_statestnasc")) <> 86 And CLN__STD.NTSCStr(dtrT("sp_cognome")).Trim <> "" Then
                strRiga &= "BL001005" & Microsoft.VisualBasic.Left("EE" & "".PadLeft(16), 16)
            End If

            If CLN__STD.NTSCInt(dtrT("sp_statestnasc")) > 0 Then
                ' The state code is left-padded with zeros to three digits, so 7 becomes "007",
                ' then right-aligned in the 16-character value.
                strStatoEst = Microsoft.VisualBasic.Right("".PadLeft(3, "0"c) & CLN__STD.NTSCStr(dtrT("sp_statestnasc")), 3)
                strRiga &= "BL001006" & Microsoft.VisualBasic.Right("".PadLeft(16) & strStatoEst, 16)
            End If

            RitornaRiga("BL", "1", "7", ConvCaratteriSpeciali(CLN__STD.NTSCStr(dtrT("sp_ragsoc"))))
            RitornaRiga("BL", "1", "8", ConvCaratteriSpeciali(CLN__STD.NTSCStr(dtrT("sp_cittest"))))
            If CLN__STD.NTSCInt(dtrT("sp_statest")) > 0 Then
                strStatoEst = Microsoft.VisualBasic.Right("".PadLeft(3, "0"c) & CLN__STD.NTSCStr(dtrT("sp_statest")), 3)
                strRiga &= "BL001009" & Microsoft.VisualBasic.Right("".PadLeft(16) & strStatoEst, 16)
            End If
            RitornaRiga("BL", "1", "10",
                                            ConvCaratteriSpeciali(CLN__STD.NTSCStr(dtrT("sp_indirest"))))
            ' The VAT identifier is passed to RitornaRiga as is, without ConvCaratteriSpeciali.
            RitornaRiga("BL", "2", "1", CLN__STD.NTSCStr(dtrT("sp_idiva")))

            ' Exactly one of the fields 002–004 is set to the flag "1" according to sp_tipopbl;
            ' any value other than A, B or C writes no flag.
            Select Case CLN__STD.NTSCStr(dtrT("sp_tipopbl"))
                Case "A"
                    strRiga &= "BL002002" & Microsoft.VisualBasic.Right("".PadLeft(16) & "1", 16)
                Case "B"
                    strRiga &= "BL002003" & Microsoft.VisualBasic.Right("".PadLeft(16) & "1", 16)
                Case "C"
                    strRiga &= "BL002004" & Microsoft.VisualBasic.Right("".PadLeft(16) & "1", 16)
            End Select

            If CLN__STD.NTSCDec(dtrT("sp_imponibatt")) <> 0 Then
                strRiga &= "BL003001" & Microsoft.VisualBasic.Right("".PadLeft(16) & CLN__STD.NTSCInt(dtrT("sp_imponibatt")).ToString, 16)
            End If
            If CLN__STD.NTSCDec(dtrT("sp_impostaatt")) <> 0 Then
                strRiga &= "BL003002" & Microsoft.VisualBasic.Right("".PadLeft(16) & CLN__STD.NTSCInt(dtrT("sp_impostaatt")).ToString, 16)
            End If

            If CLN__STD.NTSCDec(dtrT("sp_ivanonespatt")) <> 0 Then
                strRiga &= "BL004001" & Microsoft.VisualBasic.Right("".PadLeft(16) & CLN__STD.NTSCInt(dtrT("sp_ivanonespatt")).ToString, 16)
            End If

            If CLN__STD.NTSCDec(dtrT("sp_impserv")) <> 0 Then
                strRiga &= "BL004002" & Microsoft.VisualBasic.Right("".PadLeft(16) & CLN__STD.NTSCInt(dtrT("sp_impserv")).ToString, 16)
            End If

            If CLN__STD.NTSCDec(dtrT("sp_imponibvaratt")) <> 0 Then
                strRiga &= "BL005001" & Microsoft.VisualBasic.Right("".PadLeft(16) & CLN__STD.NTSCInt(dtrT("sp_imponibvaratt")).ToString, 16)
            End If
            If CLN__STD.NTSCDec(dtrT("sp_impvaratt")) <> 0 Then
                strRiga &= "BL005002" & Microsoft.VisualBasic.Right("".PadLeft(16) & CLN__STD.NTSCInt(dtrT("sp_impvaratt")).ToString, 16)
            End If

            If CLN__STD.NTSCDec(dtrT("sp_imponibpass")) <> 0 Then
                strRiga &= "BL006001" & Microsoft.VisualBasic.Right("".PadLeft(16) & CLN__STD.NTSCInt(dtrT("sp_imponibpass")).ToString, 16)
            End If
            If CLN__STD.NTSCDec(dtrT("sp_impostapass")) <> 0 Then
                strRiga &= "BL006002" & Microsoft.VisualBasic.Right("".PadLeft(16) & CLN__STD.NTSCInt(dtrT("sp_impostapass")).ToString, 16)
            End If

            If CLN__STD.NTSCDec(dtrT("sp_ivanonesppass")) <> 0 Then
                strRiga &= "BL007001" & Microsoft.VisualBasic.Right("".PadLeft(16) & CLN__STD.NTSCInt(dtrT("sp_ivanonesppass")).ToString, 16)
            End If

            If CLN__STD.NTSCDec(dtrT("sp_imponibvarpass")) <> 0 Then
                strRiga &= "BL008001" & Microsoft.VisualBasic.Right("".PadLeft(16) & CLN__STD.NTSCInt(dtrT("sp_imponibvarpass")).ToString, 16)
            End If
            If CLN__STD.NTSCDec(dtrT("sp_impvarpass")) <> 0 Then
                strRiga &= "BL008002" & Microsoft.VisualBasic.Right("".PadLeft(16) & CLN__STD.NTSCInt(dtrT("sp_impvarpass")).ToString, 16)
            End If

            strRiga &= "".PadLeft(8) 'Filler

            ' The same sp_tipopbl value picks the counter, so a record with another value is
            ' written to strRiga but counted under none of A, B or C.
            Select Case CLN__STD.NTSCStr(dtrT("sp_tipopbl"))
                Case "A"
                    nCountBL_A += 1
                Case "B"
                    nCountBL_B += 1
                Case "C"
                    nCountBL_C += 1
            End Select
        Catch ex As Exception
            Dim strMsg As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' strSezione is not padded here, so the field code has eight characters only when strSezione
    ''' is a single character.
    ''' </summary>
    Public Overridable Sub InserisciRecordD_FE(strSezione As String, dtrT As DataRow)
        Dim bAutoFattura As Boolean = False
        Try
            ' A summary row ("S") writes the flag in field 003 instead of any identifier;
            ' otherwise the VAT number takes priority over the tax code, and if both are blank no
            ' identifier field is written.
            If CLN__STD.NTSCStr(dtrT("sp_riepilogativo")) = "S" Then
                strRiga &= "FE00" & strSezione & "003" & Microsoft.VisualBasic.Right("".PadLeft(16) & "1", 16)
            Else
                If CLN__STD.NTSCStr(dtrT("sp_pariva")).Trim <> "" Then
                    strRiga &= "FE00" & strSezione & "001" & Microsoft.VisualBasic.Left(CLN__STD.NTSCStr(dtrT("sp_pariva")) & "".PadLeft(16), 16)
                ElseIf CLN__STD.NTSCStr(dtrT("sp_codfis")).Trim <> "" Then
                    strRiga &= "FE00" & strSezione & "002" & Microsoft.VisualBasic.Left(CLN__STD.NTSCStr(dtrT("sp_codfis")) & "".PadLeft(16), 16)
                End If
            End If
            If CLN__STD.NTSCStr(dtrT("sp_ivanonesp")) = "S" Then strRiga &= "FE00" & strSezione & "004" & Microsoft.VisualBasic.Right("".PadLeft(16) & "1", 16)
            bAutoFattura = CLN__STD.NTSCStr(dtrT("sp_autfatt")) = "S"
            ' The self-invoice flag is cleared for summary rows, so field 006 is never written for
            ' them and field 005 depends only on sp_nolleas.
            If CLN__STD.NTSCStr(dtrT("sp_riepilogativo")) = "S" Then bAutoFattura = False
            ' Fields 005 and 006 exclude each other: the sp_nolleas value is written only when the
            ' self-invoice flag is off.
            If bAutoFattura = False And CLN__STD.NTSCStr(dtrT("sp_nolleas")).Trim <> "" Then strRiga &= "FE00" & strSezione & "005" & Microsoft.VisualBasic.Left(CLN__STD.NTSCStr(dtrT("sp_nolleas")) & "".PadLeft(16), 16)
            If bAutoFattura Then strRiga &= "FE00" & strSezione & "006" & Microsoft.VisualBasic.Right("".PadLeft(16) & "1", 16)
            ' Both dates use the DDMMYYYY layout, right-aligned, and are skipped when the column
            ' is blank.
            If CLN__STD.NTSCStr(dtrT("sp_datdoc")).Trim <> "" Then strRiga &= "FE00" & strSezione & "007" & Microsoft.VisualBasic.Right("".PadLeft(16) & Microsoft.VisualBasic.Right("0" & CLN__STD.NTSCStr(CLN__STD.NTSCDate(dtrT("sp_datdoc")).Day), 2) & Microsoft.VisualBasic.Right("0" & CLN__STD.NTSCStr(CLN__STD.NTSCDate(dtrT("sp_datdoc")).Month), 2) & CLN__STD.NTSCStr(CLN__STD.NTSCDate(dtrT("sp_datdoc")).Year), 16)
            If CLN__STD.NTSCStr(dtrT("sp_datreg")).Trim <> "" Then strRiga &= "FE00" & strSezione & "008" & Microsoft.VisualBasic.Right("".PadLeft(16) & Microsoft.VisualBasic.Right("0" & CLN__STD.NTSCStr(CLN__STD.NTSCDate(dtrT("sp_datreg")).Day), 2) & Microsoft.VisualBasic.Right("0" & CLN__STD.NTSCStr(CLN__STD.NTSCDate(dtrT("sp_datreg")).Month), 2) & CLN__STD.NTSCStr(CLN__STD.NTSCDate(dtrT("sp_datreg")).Year), 16)
            ' The document number is prefixed by the trimmed alphanumeric part and a slash when
            ' that part is non-blank, e.g. "A" and 15 give "A/15", blank and 15 give "15"; a
            ' number of 0 skips the field.
            If CLN__STD.NTSCInt(dtrT("sp_numdoc")) <> 0 Then strRiga &= "FE00" & strSezione & "009" & Microsoft.VisualBasic.Left(CLN__STD.NTSCStr(dtrT("sp_alfdoc")).Trim & IIf(CLN__STD.NTSCStr(dtrT("sp_alfdoc")).Trim <> "", "/", "").ToString & CLN__STD.NTSCStr(dtrT("sp_numdoc")) & "".PadLeft(16), 16)
            If CLN__STD.NTSCDec(dtrT("sp_imponibatt")) <> 0 Then strRiga &= "FE00" & strSezione & "010" & Microsoft.VisualBasic.Right("".PadLeft(16) & CLN__STD.NTSCInt(dtrT("sp_imponibatt")).ToString, 16)
            ' The tax is written only when sp_ivanonesp is exactly "N", so a blank value writes
            ' neither this field nor the flag in field 004.
            If (CLN__STD.NTSCDec(dtrT("sp_impostaatt")) <> 0) And CLN__STD.NTSCStr(dtrT("sp_ivanonesp")) = "N" Then strRiga &= "FE00" & strSezione & "011" & Microsoft.VisualBasic.Right("".PadLeft(16) & CLN__STD.NTSCInt(dtrT("sp_impostaatt")).ToString, 16)
            ' The flag is set only above 999999: 1000000 sets it, 999999 does not.
            If CLN__STD.NTSCDec(dtrT("sp_imponibatt")) > 999999 Then strRiga &= "FE00" & strSezione & "012" & Microsoft.VisualBasic.Right("".PadLeft(16) & "1", 16)

            ' Summary and non-summary rows are counted separately; the count is skipped if an
            ' exception interrupted the appends above.
            If CLN__STD.NTSCStr(dtrT("sp_riepilogativo")) <> "S" Then
                nCountFE_NoRiepilogativi += 1
            Else
                nCountFE_SiRiepilogativi += 1
            End If

        Catch ex As Exception
            Dim strMsg As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

End Class
