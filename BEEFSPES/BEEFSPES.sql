-- Tables of the module: run headers (spelab), counterparty headers (sptestate), document rows (sprighe), run numerator (spnumera).
CREATE TABLE spelab (
  codditt TEXT NOT NULL, spt_idelab INTEGER NOT NULL, spt_dataelab DATETIME, spt_descriz TEXT DEFAULT '',
  spt_anno INTEGER DEFAULT 0, spt_mese INTEGER DEFAULT 0, spt_tipocom TEXT DEFAULT 'O', spt_protcom TEXT DEFAULT '0', spt_protdoc INTEGER DEFAULT 0,
  spt_quadrofa TEXT DEFAULT 'N', spt_quadrosa TEXT DEFAULT 'N', spt_quadrobl TEXT DEFAULT 'N', spt_quadrofe TEXT DEFAULT 'N',
  spt_quadrofr TEXT DEFAULT 'N', spt_quadrone TEXT DEFAULT 'N', spt_quadronr TEXT DEFAULT 'N', spt_quadrodf TEXT DEFAULT 'N',
  spt_quadrofn TEXT DEFAULT 'N', spt_quadrose TEXT DEFAULT 'N', spt_quadrotu TEXT DEFAULT 'N',
  spt_formato TEXT DEFAULT 'A', spt_arr TEXT DEFAULT 'N', spt_opzestr TEXT DEFAULT 'A',
  spt_pariva TEXT DEFAULT '0', spt_codcarrappr INTEGER DEFAULT 0, spt_impegno INTEGER DEFAULT 0, spt_numcaf INTEGER DEFAULT 0,
  spt_codfis TEXT DEFAULT '', spt_cfinterm TEXT DEFAULT '', spt_datimpegno DATETIME,
  PRIMARY KEY (codditt, spt_idelab));
CREATE TABLE sptestate (
  codditt TEXT NOT NULL, spt_idelab INTEGER NOT NULL, spt_quadro TEXT NOT NULL, spt_idencf TEXT NOT NULL,
  spt_tipopbl TEXT DEFAULT '', spt_tipoconto TEXT DEFAULT '', spt_conto INTEGER DEFAULT 0, spt_pariva TEXT DEFAULT '', spt_codfis TEXT DEFAULT '',
  spt_cognome TEXT DEFAULT '', spt_nome TEXT DEFAULT '', spt_ragsoc TEXT DEFAULT '', spt_datnasc TEXT DEFAULT '', spt_comuest TEXT DEFAULT '',
  spt_provest TEXT DEFAULT '', spt_statestnasc TEXT DEFAULT '', spt_cittest TEXT DEFAULT '', spt_statest TEXT DEFAULT '', spt_indirest TEXT DEFAULT '', spt_idiva TEXT DEFAULT '',
  spt_imponibatt NUMERIC DEFAULT 0, spt_impostaatt NUMERIC DEFAULT 0, spt_ivanonespatt NUMERIC DEFAULT 0, spt_impserv NUMERIC DEFAULT 0,
  spt_imponibvaratt NUMERIC DEFAULT 0, spt_impvaratt NUMERIC DEFAULT 0, spt_imponibpass NUMERIC DEFAULT 0, spt_impostapass NUMERIC DEFAULT 0,
  spt_ivanonesppass NUMERIC DEFAULT 0, spt_imponibvarpass NUMERIC DEFAULT 0, spt_impvarpass NUMERIC DEFAULT 0,
  spt_opattive INTEGER DEFAULT 0, spt_oppassive INTEGER DEFAULT 0, spt_picfok TEXT DEFAULT 'N',
  PRIMARY KEY (codditt, spt_idelab, spt_quadro, spt_idencf));
CREATE TABLE sprighe (
  codditt TEXT NOT NULL, sp_idelab INTEGER NOT NULL, sp_progr INTEGER NOT NULL, sp_quadro TEXT NOT NULL, sp_idencf TEXT NOT NULL,
  sp_conto INTEGER DEFAULT 0, sp_pariva TEXT DEFAULT '', sp_codfis TEXT DEFAULT '', sp_riepilogativo TEXT DEFAULT 'N',
  sp_tipmov TEXT DEFAULT '', sp_tipdoc TEXT DEFAULT '', sp_datdoc DATETIME, sp_datreg DATETIME, sp_alfdoc TEXT DEFAULT '', sp_numdoc INTEGER DEFAULT 0,
  sp_ivanonesp TEXT DEFAULT 'N', sp_revcharge TEXT DEFAULT 'N', sp_autfatt TEXT DEFAULT 'N', sp_nolleas TEXT DEFAULT ' ',
  sp_imponibatt NUMERIC DEFAULT 0, sp_impostaatt NUMERIC DEFAULT 0, sp_ivanonespatt NUMERIC DEFAULT 0, sp_impserv NUMERIC DEFAULT 0,
  sp_imponibvaratt NUMERIC DEFAULT 0, sp_impvaratt NUMERIC DEFAULT 0, sp_imponibpass NUMERIC DEFAULT 0, sp_impostapass NUMERIC DEFAULT 0,
  sp_ivanonesppass NUMERIC DEFAULT 0, sp_imponibvarpass NUMERIC DEFAULT 0, sp_impvarpass NUMERIC DEFAULT 0,
  sp_tipopbl TEXT DEFAULT '', sp_datregpn DATETIME, sp_numregpn INTEGER DEFAULT 0, sp_opattiveman INTEGER DEFAULT 0, sp_oppassiveman INTEGER DEFAULT 0,
  sp_ftfg TEXT DEFAULT 'N', sp_insmanuale TEXT DEFAULT 'N', sp_picfok TEXT DEFAULT 'N',
  PRIMARY KEY (codditt, sp_idelab, sp_progr));
CREATE TABLE spnumera (codditt TEXT NOT NULL PRIMARY KEY, nu_progr INTEGER DEFAULT 1);
