' Handles a lookup request: when either field of one of two pairs has focus, the municipality zoom
' is shown, the picked code is validated against the database, and that pair receives the name and
' province in upper case; otherwise the standard zoom runs.
Imports SytaVan.CLN__STD

Partial Public Class FRMEFDATI
    Inherits SytaVan.FRM__CHIL

#Region "Procedure e Function Standard"


    Public Overridable Sub Zoom()

        Dim dttComune As New DataTable
        Dim oClePaTb As New CLE__PATB
        Dim strErr As String

        Try
            If (edB36.Focused Or edB37.Focused) Then
                'ricerca
                NTSZOOM.strIn = ""
                ' strIn is emptied first, so a blank value afterward means nothing was picked and
                ' the fields stay unchanged.
                NTSZOOM.ZoomStrIn("ZOOMCOMUNI", "", oClePaTb)
                If NTSZOOM.strIn.Trim <> "" Then

                    ' Row 0 of dttComune is read only after ValCodiceDb returns True.
                    If oMenu.ValCodiceDb(NTSZOOM.strIn.Trim, DittaCorrente, "COMUNI", "S", "", dttComune, "", "", "") Then
                        edB36.Text = NTSCStr(dttComune.Rows(0).Item("co_denom")).ToUpper
                        edB37.Text = NTSCStr(dttComune.Rows(0).Item("co_prov")).ToUpper
                    End If
                End If
                ' Exit Sub stops the standard zoom from also running, and the Finally block still
                ' executes.
                Exit Sub
            End If
            If (edB49.Focused Or edB50.Focused) Then
                'ricerca
                NTSZOOM.strIn = ""
                NTSZOOM.ZoomStrIn("ZOOMCOMUNI", "", oClePaTb)
                If NTSZOOM.strIn.Trim <> "" Then
                    If oMenu.ValCodiceDb(NTSZOOM.strIn.Trim, DittaCorrente, "COMUNI", "S", "", dttComune, "", "", "") Then
                        edB49.Text = NTSCStr(dttComune.Rows(0).Item("co_denom")).ToUpper
                        edB50.Text = NTSCStr(dttComune.Rows(0).Item("co_prov")).ToUpper
                    End If
                End If
                Exit Sub
            End If


            NTSCallStandardZoom()

        Catch ex As Exception
            strErr = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        Finally
            dttComune.Clear()
            dttComune.Dispose()

        End Try
    End Sub

#End Region

End Class
