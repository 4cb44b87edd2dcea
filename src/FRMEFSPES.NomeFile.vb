' Builds the .spe output file name and its companion zip name for the current company and
' elaboration, copies the header values the file needs into form fields, then opens the file under
' the data path. A cancellation run takes its values from the oCleSpes cancellation fields and
' adds an _ANNULL suffix. A normal run reads them from the first header row that
' RitornaDatiTestata returns, and adds a per-run file counter. Errors go to GestError instead of
' propagating.
Imports SytaVan.CLN__STD
Imports SytaVan.CLEEFSPES

Partial Public Class FRMEFSPES
    Inherits FRM__CHIL


    Public Overridable Sub DeterminaNomeFile(ByVal bAnnullamento As Boolean)
        Dim dttTestata As New DataTable
        Try
            Me.AzzeraVariabiliFile()
            If Not bAnnullamento Then
                ' The counter grows only on normal runs and before the name is built, so if it
                ' started at 0 the first normal file gets 1. Cancellation files never use it.
                oCleSpes.nTotaleFilesGenerati += 1
            End If
            Me.strNomFile = DittaCorrente.ToUpper()
            ' Spaces, slashes, wildcards, percent signs and both quote marks become underscores;
            ' other characters, such as dots, stay. For example, "Acme S/R" becomes "ACME_S_R",
            ' then "ACME_S_R_5_" with lIdelab 5.
            Me.strNomFile = Replace(Me.strNomFile, " ", "_")
            Me.strNomFile = Replace(Me.strNomFile, "\", "_")
            Me.strNomFile = Replace(Me.strNomFile, "/", "_")
            Me.strNomFile = Replace(Me.strNomFile, "?", "_")
            Me.strNomFile = Replace(Me.strNomFile, "*", "_")
            Me.strNomFile = Replace(Me.strNomFile, "%", "_")
            Me.strNomFile = Replace(Me.strNomFile, Chr(34), "_")
            Me.strNomFile = Replace(Me.strNomFile, "'", "_")
            Me.strNomFile = Me.strNomFile & "_" & NTSCStr(oCleSpes.lIdelab) & "_"


            If bAnnullamento Then
                Me.strTipocom = "A"
                strNomFileZip = Me.strNomFile & NTSCStr(oCleSpes.nNuspAnno) & "_ANNULL.zip"
                Me.strNomFile = Me.strNomFile & NTSCStr(oCleSpes.nNuspAnno) & "_ANNULL.spe"
                Me.strProtcom = oCleSpes.strNuspProtcom
                Me.lProtdoc = oCleSpes.lNuspProtdoc
                Me.nAnno = oCleSpes.nNuspAnno
                Me.nMese = oCleSpes.nNuspMeseAnnullamento
            Else
                'richiamare isiVET_SPT per memorizzare le informazioni di testata
                oCleSpes.RitornaDatiTestata(oCleSpes.lIdelab, dttTestata)
                ' Only row 0 is read, so an empty header table throws here and ends in the Catch.
                ' The month is added only when nonzero: month 3 gives "<year>_3.zip", month 0
                ' gives "<year>.zip".
                strNomFileZip = strNomFile & NTSCStr(dttTestata.Rows(0).Item("spt_anno")) & IIf(NTSCInt(dttTestata.Rows(0).Item("spt_mese")) <> 0, "_" & NTSCInt(dttTestata.Rows(0).Item("spt_mese")), "").ToString & ".zip"
                ' Unlike the zip name, the underscore follows the month and the counter comes
                ' last, e.g. "<year>_3_2.spe" for month 3 and counter 2.
                Me.strNomFile = strNomFile & NTSCStr(dttTestata.Rows(0).Item("spt_anno")) & "_" & IIf(NTSCInt(dttTestata.Rows(0).Item("spt_mese")) <> 0, NTSCInt(dttTestata.Rows(0).Item("spt_mese")) & "_", "").ToString & NTSCStr(oCleSpes.nTotaleFilesGenerati) & ".spe"
                Me.strTipocom = NTSCStr(dttTestata.Rows(0).Item("spt_tipocom"))
                Me.strProtcom = NTSCStr(dttTestata.Rows(0).Item("spt_protcom"))
                Me.lProtdoc = NTSCInt(dttTestata.Rows(0).Item("spt_protdoc"))

                Me.strFormato = NTSCStr(dttTestata.Rows(0).Item("spt_formato"))
                Me.strQuadroFA = NTSCStr(dttTestata.Rows(0).Item("spt_quadroFA"))
                Me.strQuadroSA = NTSCStr(dttTestata.Rows(0).Item("spt_quadroSA"))
                Me.strQuadroBL = NTSCStr(dttTestata.Rows(0).Item("spt_quadroBL"))
                Me.strQuadroFE = NTSCStr(dttTestata.Rows(0).Item("spt_quadroFE"))
                Me.strQuadroFR = NTSCStr(dttTestata.Rows(0).Item("spt_quadroFR"))
                Me.strQuadroNE = NTSCStr(dttTestata.Rows(0).Item("spt_quadroNE"))
                Me.strQuadroNR = NTSCStr(dttTestata.Rows(0).Item("spt_quadroNR"))
                Me.strQuadroDF = NTSCStr(dttTestata.Rows(0).Item("spt_quadroDF"))
                Me.strQuadroFN = NTSCStr(dttTestata.Rows(0).Item("spt_quadroFN"))
                Me.strQuadroSE = NTSCStr(dttTestata.Rows(0).Item("spt_quadroSE"))
                Me.strQuadroTU = NTSCStr(dttTestata.Rows(0).Item("spt_quadroTU"))

                Me.nAnno = NTSCInt(dttTestata.Rows(0).Item("spt_anno"))
                Me.nMese = NTSCInt(dttTestata.Rows(0).Item("spt_mese"))
            End If

            ' The path is a plain concatenation, so any separator must already end strDatiPath.
            Me.ApriFile(oCleSpes.strDatiPath & Me.strNomFile)
        Catch ex As Exception
            Dim strErr As String = GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile, True)
        Finally
            ' Runs whether the name was built or an error was caught.
            dttTestata.Clear()
            dttTestata.Dispose()
        End Try
    End Sub


End Class
