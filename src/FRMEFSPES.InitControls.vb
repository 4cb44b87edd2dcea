' Prepares the form's toolbar and its two grids, the header view grvTestate and the row view
' grvRighe, before the form is used. It first loads toolbar icons from the application's child
' image folder, then sets every grid column through the NTSSetParam calls, giving each a caption
' from oApp.Tr (an id plus a default text) and a format, range or lookup list. Lookup lists are
' small in-memory DataTables, each with a stored code column "cod" and a shown text column "val".
' The black-list choice depends on oCleSpes.bModuloBL, so oCleSpes must be set before InitControls
' runs. A script hook runs last, and any error goes to the shared error handler instead of leaving
' the method.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars

Partial Public Class FRMEFSPES
    Inherits FRM__CHIL

#Region " Codice generato dalla gestione automatica della maschera"

    Overridable Sub InitControls()

        ' Receives the text returned by the error handler in the outer Catch; nothing else reads
        ' it.
        Dim strErrore As String
        ' These tables are filled below and handed to the combo columns, which take their choices
        ' from them.
        Dim dtbDatiTipoConto As New DataTable, dtbDatiTipMov As New DataTable, dtbDatiTipDoc As New DataTable, dtbDatiNolLea As New DataTable
        Dim dtbDatiTipopbl As New DataTable

        Try

            ' Icon loading has its own Try so that a missing or unreadable image does not stop
            ' grid setup. Because all icons share one Try, the first file that fails skips every
            ' icon after it in the list.
            Try

                Me.tlbNuovo.Glyph = Image.FromFile(oApp.ChildImageDir & "\new.gif")
                Me.tlbDuplica.Glyph = Image.FromFile(oApp.ChildImageDir & "\duplica.gif")
                Me.tlbApri.Glyph = Image.FromFile(oApp.ChildImageDir & "\open.gif")
                Me.tlbSalva.Glyph = Image.FromFile(oApp.ChildImageDir & "\save.gif")
                Me.tlbRipristina.Glyph = Image.FromFile(oApp.ChildImageDir & "\restore.gif")
                Me.tlbCancella.Glyph = Image.FromFile(oApp.ChildImageDir & "\delete.gif")
                Me.tlbZoom.Glyph = Image.FromFile(oApp.ChildImageDir & "\zoom.gif")
                Me.tlbTrovaPICF.Glyph = Image.FromFile(oApp.ChildImageDir & "\visualizza.gif")
                Me.tlbInsQuadro.Glyph = Image.FromFile(oApp.ChildImageDir & "\ins_quadro.gif")
                Me.tlbDelQuadro.Glyph = Image.FromFile(oApp.ChildImageDir & "\del_quadro.gif")
                Me.tlbRecordNuovo.Glyph = Image.FromFile(oApp.ChildImageDir & "\recnew.gif")
                Me.tlbRecordSalva.Glyph = Image.FromFile(oApp.ChildImageDir & "\recagg.gif")
                Me.tlbRecordRipristina.Glyph = Image.FromFile(oApp.ChildImageDir & "\recrestore.gif")
                Me.tlbRecordCancella.Glyph = Image.FromFile(oApp.ChildImageDir & "\recdelete.gif")
                Me.tlbSelAll.Glyph = Image.FromFile(oApp.ChildImageDir & "\add_filter.gif")
                Me.tlbDesAll.Glyph = Image.FromFile(oApp.ChildImageDir & "\del_filter.gif")
                Me.tlbAggAnagra.Glyph = Image.FromFile(oApp.ChildImageDir & "\elabora.gif")
                Me.tlbApriAnagra.Glyph = Image.FromFile(oApp.ChildImageDir & "\ReadBox.gif")
                Me.tlbApriPrinot.Glyph = Image.FromFile(oApp.ChildImageDir & "\ordini_1.gif")
                Me.tlbGeneraFile.Glyph = Image.FromFile(oApp.ChildImageDir & "\RETAIL_modifica.gif")
                Me.tlbStampaVideo.Glyph = Image.FromFile(oApp.ChildImageDir & "\prnscreen.gif")
                Me.tlbStampa.Glyph = Image.FromFile(oApp.ChildImageDir & "\print.gif")
                Me.tlbGuida.Glyph = Image.FromFile(oApp.ChildImageDir & "\help.gif")
                Me.tlbEsci.Glyph = Image.FromFile(oApp.ChildImageDir & "\exit.gif")

            Catch ex1 As Exception

            End Try

            tlbMain.NTSSetToolTip()

            ' Sets up the description editor with a caption and 255 as its numeric argument.
            edDescr.NTSSetParam(oMenu, oApp.Tr(Me, 130257111478875793, "DESCRIZIONE"), 255, True)

            ' Choices for the header's account-type combo: "C" is stored for a customer and "F"
            ' for a supplier. AcceptChanges leaves the rows unchanged instead of pending as added.
            With dtbDatiTipoConto
                .Columns.Add("cod", GetType(String))
                .Columns.Add("val", GetType(String))
                .Rows.Add(New Object() {"C", "Cliente"})
                .Rows.Add(New Object() {"F", "Fornitore"})
                .AcceptChanges()
            End With
            ' Header grid columns follow, all named with the spt_ or xx_ prefix. The matching row
            ' columns further down use sp_ and the same suffixes.
            grvTestate.NTSSetParam(oMenu, "Testate")
            xxx_sel.NTSSetParamCHK(oMenu, oApp.Tr(Me, 130239624025643422, "Seleziona"), "S", "N")
            spt_quadro.NTSSetParamSTR(oMenu, oApp.Tr(Me, 130238025236447319, "Quadro"), 0, True)
            spt_idencf.NTSSetParamSTR(oMenu, oApp.Tr(Me, 130238025513246009, "Conto C/F"), 50, False)
            ' The column names are passed as "val" then "cod", the shown column and the stored
            ' column of dtbDatiTipoConto.
            spt_tipoconto.NTSSetParamCMB(oMenu, oApp.Tr(Me, 130239905068291108, "Tipo conto"), dtbDatiTipoConto, "val", "cod")
            spt_conto.NTSSetParamNUMTabe(oMenu, oApp.Tr(Me, 130239853858593952, "Conto"), 3)
            xx_conto.NTSSetParamSTR(oMenu, oApp.Tr(Me, 130239906973579112, "Descrizione conto"), 0, True)
            ' 11 and 16 are the lengths of an Italian partita IVA and codice fiscale. The row grid
            ' repeats these values for its own columns.
            spt_pariva.NTSSetParamSTR(oMenu, oApp.Tr(Me, 130238064661855019, "Partita Iva"), 11, True)
            spt_codfis.NTSSetParamSTR(oMenu, oApp.Tr(Me, 130238064850954407, "Codice Fiscale"), 16, True)
            spt_cognome.NTSSetParamSTR(oMenu, oApp.Tr(Me, 130238064952080155, "Cognome"), 0, True)
            spt_nome.NTSSetParamSTR(oMenu, oApp.Tr(Me, 130238065085183003, "Nome"), 0, True)
            spt_ragsoc.NTSSetParamSTR(oMenu, oApp.Tr(Me, 130238065227278495, "Ragione sociale"), 0, True)
            spt_datnasc.NTSSetParamSTR(oMenu, oApp.Tr(Me, 130238065406096391, "Data di nascita"), 0, True)
            spt_comuest.NTSSetParamSTR(oMenu, oApp.Tr(Me, 130238065558473375, "Comune/stato estero di nascita"), 0, True)
            spt_provest.NTSSetParamSTR(oMenu, oApp.Tr(Me, 130238065710508619, "Provincia di nascita"), 0, True)
            spt_statestnasc.NTSSetParamSTR(oMenu, oApp.Tr(Me, 130238065896922907, "Stato PF"), 0, True)
            spt_cittest.NTSSetParamSTR(oMenu, oApp.Tr(Me, 130238066102954219, "Città"), 0, True)
            spt_statest.NTSSetParamSTR(oMenu, oApp.Tr(Me, 130238066467520729, "Stato"), 0, True)
            xx_desstat.NTSSetParamSTR(oMenu, oApp.Tr(Me, 130245683940493493, "Descrizione stato"), 0, True)
            spt_indirest.NTSSetParamSTR(oMenu, oApp.Tr(Me, 130238066628145214, "Indirizzo"), 0, True)
            spt_idiva.NTSSetParamSTR(oMenu, oApp.Tr(Me, 130238066811307319, "ID Iva"), 0, True)
            ' Every amount column uses "#,##0.000", so 1234.5 shows as 1,234.500 under a culture
            ' with comma grouping and as 1.234,500 under Italian settings.
            spt_imponibatt.NTSSetParamNUM(oMenu, oApp.Tr(Me, 130238070889454504, "Importo o imponibile"), "#,##0.000", 15)
            spt_impostaatt.NTSSetParamNUM(oMenu, oApp.Tr(Me, 130238071270572689, "Imposta"), "#,##0.000", 15)
            spt_ivanonespatt.NTSSetParamNUM(oMenu, oApp.Tr(Me, 130238071610765759, "Op. Iva non esp./op. non sogg. merci BL"), "#,##0.000", 15)
            spt_impserv.NTSSetParamNUM(oMenu, oApp.Tr(Me, 130238072110089269, "Imp. prest servizi"), "#,##0.000", 15)
            spt_imponibvaratt.NTSSetParamNUM(oMenu, oApp.Tr(Me, 130238072483278274, "Impon. note variaz. att."), "#,##0.000", 15)
            spt_impvaratt.NTSSetParamNUM(oMenu, oApp.Tr(Me, 130238072600985584, "Imposta note variaz. att."), "#,##0.000", 15)
            spt_imponibpass.NTSSetParamNUM(oMenu, oApp.Tr(Me, 130238072741748059, "Impon. op. pass. aggr."), "#,##0.000", 15)
            spt_impostapass.NTSSetParamNUM(oMenu, oApp.Tr(Me, 130238072873087309, "Imposta op. pass. aggr."), "#,##0.000", 15)
            spt_ivanonesppass.NTSSetParamNUM(oMenu, oApp.Tr(Me, 130238072987113214, "Op. Iva non esp./op. non sogg. BL"), "#,##0.000", 15)
            spt_imponibvarpass.NTSSetParamNUM(oMenu, oApp.Tr(Me, 130238073125737154, "Impon. note var. pass."), "#,##0.000", 15)
            spt_impvarpass.NTSSetParamNUM(oMenu, oApp.Tr(Me, 130238073605882204, "Imposta note var. pass."), "#,##0.000", 15)
            ' In the header the operation type is a plain text column with an empty default
            ' caption. In the row grid the same field is a combo fed by dtbDatiTipopbl.
            spt_tipopbl.NTSSetParamSTR(oMenu, oApp.Tr(Me, 130238073586391264, ""), 0, True)
            ' Operation counts use format "0", so they show as whole numbers. Like the column
            ' above, they have an empty default caption.
            xx_opattive.NTSSetParamNUM(oMenu, oApp.Tr(Me, 130238073568824029, ""), "0", 15)
            xx_oppassive.NTSSetParamNUM(oMenu, oApp.Tr(Me, 130238073787237784, ""), "0", 15)
            spt_picfok.NTSSetParamCHK(oMenu, oApp.Tr(Me, 130241595394543026, "PI/CF Ok"), "S", "N")
            ' The last two arguments bound the count to 0..9999, which fits the 4 given just
            ' before them. The row columns sp_opattiveman and sp_oppassiveman use the same bounds.
            xx_opattiveman.NTSSetParamNUM(oMenu, oApp.Tr(Me, 130252800022076975, "N° operazioni attive inserite manualmente"), "0", 4, 0, 9999)
            xx_oppassiveman.NTSSetParamNUM(oMenu, oApp.Tr(Me, 130252800042341425, "N° operazioni passive inserite manualmente"), "0", 4, 0, 9999)

            ' Movement types for the row combo. Codes are only unique within one table: "C" means
            ' Corrispettivi here but Cliente in dtbDatiTipoConto.
            With dtbDatiTipMov
                .Columns.Add("cod", GetType(String))
                .Columns.Add("val", GetType(String))
                .Rows.Add(New Object() {"A", "Acquisti"})
                .Rows.Add(New Object() {"V", "Vendite"})
                .Rows.Add(New Object() {"C", "Corrispettivi"})
                .AcceptChanges()
            End With

            ' Document types for the row combo. "N" and "D" separate credit notes from debit
            ' notes, and "C" is again Corrispettivi.
            With dtbDatiTipDoc
                .Columns.Add("cod", GetType(String))
                .Columns.Add("val", GetType(String))
                .Rows.Add(New Object() {"F", "Fattura"})
                .Rows.Add(New Object() {"N", "Nota di credito"})
                .Rows.Add(New Object() {"D", "Nota di addebito"})
                .Rows.Add(New Object() {"C", "Corrispettivi"})
                .AcceptChanges()
            End With

            With dtbDatiTipopbl

                .Columns.Add("cod", GetType(String))
                .Columns.Add("val", GetType(String))

                ' "A" is only offered when the black-list module flag is on. Without it the combo
                ' lists only "B" and "C", so a row already storing "A" has no matching entry to
                ' show.
                If oCleSpes.bModuloBL = True Then
                    .Rows.Add(New Object() {"A", "Black List"})
                End If
                .Rows.Add(New Object() {"B", "Con soggetti non residenti"})
                .Rows.Add(New Object() {"C", "Acquisti di servizi da non residenti"})
                .AcceptChanges()
            End With

            ' Rental and leasing categories. The unset choice is stored as a single space, not an
            ' empty string, so code that tests for "not defined" must compare against " ".
            With dtbDatiNolLea
                .Columns.Add("cod", GetType(String))
                .Columns.Add("val", GetType(String))
                .Rows.Add(New Object() {" ", "(Non definito)"})
                .Rows.Add(New Object() {"A", "Noleggio/Leasing Autovettura"})
                .Rows.Add(New Object() {"B", "Noleggio/Leasing Caravan"})
                .Rows.Add(New Object() {"C", "Noleggio/Leasing Altri veicoli"})
                .Rows.Add(New Object() {"D", "Noleggio/Leasing Unità da diporto"})
                .Rows.Add(New Object() {"E", "Noleggio/Leasing Aeromobili"})
                .AcceptChanges()
            End With
            ' Row grid columns start here. They are set up after all the lookup tables above
            ' exist, because several combos below read them.
            grvRighe.NTSSetParam(oMenu, "Righe")
            xx_sel.NTSSetParamCHK(oMenu, oApp.Tr(Me, 130239618627525986, "Seleziona"), "S", "N")
            sp_insmanuale.NTSSetParamCHK(oMenu, oApp.Tr(Me, 130247472187539525, "Riga inserita a mano"), "S", "N")
            ' The progressive number, document number and journal registration number share the
            ' same shape: format "0", 9 digits, range 0..999999999.
            sp_progr.NTSSetParamNUM(oMenu, oApp.Tr(Me, 130240724858323638, "Progressivo"), "0", 9, 0, 999999999)
            sp_quadro.NTSSetParamSTR(oMenu, oApp.Tr(Me, 130239611077905208, "Quadro"), 0, True)
            sp_conto.NTSSetParamNUMTabe(oMenu, oApp.Tr(Me, 130245897714773988, "Conto"), 3)
            xx_descr1.NTSSetParamSTR(oMenu, oApp.Tr(Me, 130245898026758624, "Descrizione"), 0, True)
            sp_pariva.NTSSetParamSTR(oMenu, oApp.Tr(Me, 130245966559859054, "Partita Iva"), 11, True)
            sp_codfis.NTSSetParamSTR(oMenu, oApp.Tr(Me, 130245966588851339, "Codice Fiscale"), 16, True)
            sp_tipmov.NTSSetParamCMB(oMenu, oApp.Tr(Me, 130239613715337053, "Tipo movimento"), dtbDatiTipMov, "val", "cod")
            sp_tipdoc.NTSSetParamCMB(oMenu, oApp.Tr(Me, 130239631595022359, "Tipo documento"), dtbDatiTipDoc, "val", "cod")
            sp_datdoc.NTSSetParamDATA(oMenu, oApp.Tr(Me, 130239623211041830, "Data documento"), True)
            sp_datreg.NTSSetParamDATA(oMenu, oApp.Tr(Me, 130239623228103032, "Data registrazione"), True)
            ' The series length comes from the shared CLN__STD.SerieMaxLen, so changing that
            ' constant changes this column too.
            sp_alfdoc.NTSSetParamSTR(oMenu, oApp.Tr(Me, 130239615017356289, "Serie documento"), CLN__STD.SerieMaxLen, True)
            sp_numdoc.NTSSetParamNUM(oMenu, oApp.Tr(Me, 130239615728918590, "Numero documento"), "0", 9, 0, 999999999)
            ' Yes/no columns store "S" when checked and "N" when not, the same pair used by every
            ' NTSSetParamCHK call in this method.
            sp_ivanonesp.NTSSetParamCHK(oMenu, oApp.Tr(Me, 130239616472033062, "Iva non esposta in fattura"), "S", "N")
            sp_revcharge.NTSSetParamCHK(oMenu, oApp.Tr(Me, 130239616692510278, "Reverse charge"), "S", "N")
            sp_autfatt.NTSSetParamCHK(oMenu, oApp.Tr(Me, 130239618825863680, "Autofattura"), "S", "N")
            sp_nolleas.NTSSetParamCMB(oMenu, oApp.Tr(Me, 130245973444305558, "Noleggio/Leasing"), dtbDatiNolLea, "val", "cod")
            sp_imponibatt.NTSSetParamNUM(oMenu, oApp.Tr(Me, 130239622659633938, "Importo o imponibile"), "#,##0.000", 15)
            sp_impostaatt.NTSSetParamNUM(oMenu, oApp.Tr(Me, 130239622677925656, "Imposta"), "#,##0.000", 15)
            sp_ivanonespatt.NTSSetParamNUM(oMenu, oApp.Tr(Me, 130239622701520312, "Op. Iva non esp./op. non sogg. merci BL"), "#,##0.000", 15)
            sp_impserv.NTSSetParamNUM(oMenu, oApp.Tr(Me, 130239622724148134, "Imp. prest servizi"), "#,##0.000", 15)
            sp_imponibvaratt.NTSSetParamNUM(oMenu, oApp.Tr(Me, 130239622747322852, "Impon. note variaz. att."), "#,##0.000", 15)
            sp_impvaratt.NTSSetParamNUM(oMenu, oApp.Tr(Me, 130239622769901844, "Imposta note variaz. att."), "#,##0.000", 15)
            sp_imponibpass.NTSSetParamNUM(oMenu, oApp.Tr(Me, 130239622794600058, "Impon. op. pass. aggr."), "#,##0.000", 15)
            sp_impostapass.NTSSetParamNUM(oMenu, oApp.Tr(Me, 130239622812598796, "Imposta op. pass. aggr."), "#,##0.000", 15)
            sp_ivanonesppass.NTSSetParamNUM(oMenu, oApp.Tr(Me, 130239622838400568, "Op. Iva non esp./op. non sogg. BL"), "#,##0.000", 15)
            sp_imponibvarpass.NTSSetParamNUM(oMenu, oApp.Tr(Me, 130239622861458094, "Impon. note var. pass."), "#,##0.000", 15)
            sp_impvarpass.NTSSetParamNUM(oMenu, oApp.Tr(Me, 130239622883470658, "Imposta note var. pass."), "#,##0.000", 15)
            ' This row combo is the one built from dtbDatiTipopbl, so whether it offers "A"
            ' follows oCleSpes.bModuloBL as checked above.
            sp_tipopbl.NTSSetParamCMB(oMenu, oApp.Tr(Me, 130240705860476701, "Tipo operazione"), dtbDatiTipopbl, "val", "cod")
            ' Dates of the linked journal entry. Together with the registration number below they
            ' tie a row to its accounting record.
            sp_datregpn.NTSSetParamDATA(oMenu, oApp.Tr(Me, 130244933525049382, "Data registrazione P.N."), True)
            sp_numregpn.NTSSetParamNUM(oMenu, oApp.Tr(Me, 130244933805226156, "Numero registrazione P.N."), "0", 9, 0, 999999999)
            sp_opattiveman.NTSSetParamNUM(oMenu, oApp.Tr(Me, 130252779162807497, "N° operazioni attive inserite manualmente"), "0", 4, 0, 9999)
            sp_oppassiveman.NTSSetParamNUM(oMenu, oApp.Tr(Me, 130252779611350111, "N° operazioni passive inserite manualmente"), "0", 4, 0, 9999)
            sp_riepilogativo.NTSSetParamCHK(oMenu, oApp.Tr(Me, 130268245624006272, "Documento riepilogativo"), "S", "N")
            sp_ftfg.NTSSetParamCHK(oMenu, oApp.Tr(Me, 130783188955994119, "Fattura figurativa"), "S", "N")

            ' The script hook runs only after every column is set, so a script registered for
            ' "InitControls" sees the finished layout and can change it.
            NTSScriptExec("InitControls", Me, Nothing)

        Catch ex As Exception

            ' Any error outside the icon block ends up here. It goes to CLN__STD.GestError along
            ' with the form, oApp.InfoError and oApp.ErrorLogFile. Columns not yet set when the
            ' error happened stay unset, because setup does not resume.
            strErrore = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)

        End Try

    End Sub

#End Region

End Class
