-- Tables of the host program that the module reads (stand-in schema).
CREATE TABLE settings (codditt TEXT NOT NULL, programma TEXT NOT NULL, sezione TEXT NOT NULL, sottosezione TEXT NOT NULL, chiave TEXT NOT NULL, valore TEXT,
  PRIMARY KEY (codditt, programma, sezione, sottosezione, chiave));
-- Companies.
CREATE TABLE tabanaz (codditt TEXT NOT NULL PRIMARY KEY, tb_azragsoc TEXT DEFAULT '', tb_azpiva TEXT DEFAULT '', tb_azcodf TEXT DEFAULT '',
  tb_azindir TEXT DEFAULT '', tb_azcitta TEXT DEFAULT '', tb_azprov TEXT DEFAULT '', tb_azcap TEXT DEFAULT '');
-- Customers (C), suppliers (F) and other accounts (S) of a company.
CREATE TABLE anagra (codditt TEXT NOT NULL, an_conto INTEGER NOT NULL, an_tipo TEXT DEFAULT 'C', an_descr1 TEXT DEFAULT '',
  an_pariva TEXT DEFAULT '', an_codfis TEXT DEFAULT '', an_cognome TEXT DEFAULT '', an_nome TEXT DEFAULT '', an_datnasc TEXT DEFAULT '',
  an_comnasc TEXT DEFAULT '', an_prvnasc TEXT DEFAULT '', an_statnasc INTEGER DEFAULT 0, an_indir TEXT DEFAULT '', an_citta TEXT DEFAULT '',
  an_prov TEXT DEFAULT '', an_stato INTEGER DEFAULT 0, an_idiva TEXT DEFAULT '', an_tpsogiva TEXT DEFAULT '', an_codnscol TEXT DEFAULT '',
  PRIMARY KEY (codditt, an_conto));
-- Municipalities.
CREATE TABLE comuni (co_codcomu TEXT NOT NULL PRIMARY KEY, co_denom TEXT DEFAULT '', co_prov TEXT DEFAULT '', co_cap TEXT DEFAULT '');
-- States: 86 is Italy, 37 San Marino; tb_blacklist S marks a black-list state.
CREATE TABLE tabstat (tb_codstat INTEGER NOT NULL PRIMARY KEY, tb_desstat TEXT DEFAULT '', tb_blacklist TEXT DEFAULT 'N');
-- Spesometro rows written by the old versions of the module, one per document.
CREATE TABLE tscaden (codditt TEXT NOT NULL, ts_anno INTEGER NOT NULL, ts_numero INTEGER NOT NULL, ts_conto INTEGER DEFAULT 0,
  ts_tipmov TEXT DEFAULT 'V', ts_tipdoc TEXT DEFAULT 'F', ts_datdoc DATETIME, ts_datreg DATETIME, ts_alfdoc TEXT DEFAULT '', ts_numdoc INTEGER DEFAULT 0,
  ts_imponib NUMERIC DEFAULT 0, ts_imposta NUMERIC DEFAULT 0,
  PRIMARY KEY (codditt, ts_anno, ts_numero));
-- VAT codes: tb_tipoiva I taxable, N not taxable, E exempt, F out of scope; tb_esprorata S exempt for the pro-rata; tb_elenchi S in the VAT lists; reverse charge and self-invoice flags.
CREATE TABLE tabciva (tb_codciva INTEGER NOT NULL PRIMARY KEY, tb_desciva TEXT DEFAULT '', tb_aliq NUMERIC DEFAULT 0, tb_tipoiva TEXT DEFAULT 'I',
  tb_esprorata TEXT DEFAULT 'N', tb_elenchi TEXT DEFAULT 'S', tb_revcharge TEXT DEFAULT 'N', tb_autofatt TEXT DEFAULT 'N');
-- Reasons of the accounting entries (causali): tb_tipodoc F invoice, N credit note, D debit note, C without invoice; reverse charge and self-invoice flags.
CREATE TABLE tabcaus (tb_codcaus INTEGER NOT NULL PRIMARY KEY, tb_descaus TEXT DEFAULT '', tb_tipodoc TEXT DEFAULT 'F',
  tb_revcharge TEXT DEFAULT 'N', tb_autofatt TEXT DEFAULT 'N');
-- VAT lines of the accounting entries, one row per line of registration (mi_datreg, mi_numreg); mi_tregiva A purchases, V sales, C without invoice.
CREATE TABLE moviva (codditt TEXT NOT NULL, mi_datreg DATETIME NOT NULL, mi_numreg INTEGER NOT NULL, mi_riga INTEGER NOT NULL,
  mi_datreg3 DATETIME, mi_tregiva TEXT DEFAULT 'V', mi_nregiva INTEGER DEFAULT 1, mi_numpro INTEGER DEFAULT 0, mi_darave TEXT DEFAULT 'A',
  mi_imponib NUMERIC DEFAULT 0, mi_imposta NUMERIC DEFAULT 0, mi_datdoc DATETIME, mi_alfdoc TEXT DEFAULT '', mi_numdoc INTEGER DEFAULT 0,
  mi_codiva INTEGER DEFAULT 0, mi_contocf INTEGER DEFAULT 0, mi_flcee TEXT DEFAULT ' ', mi_causale INTEGER DEFAULT 0,
  PRIMARY KEY (codditt, mi_datreg, mi_numreg, mi_riga));
-- Registry history of the accounts (general registry module): the ANAGRA columns of each version, valid from as_datini.
CREATE TABLE anasto (codditt TEXT NOT NULL, an_conto INTEGER NOT NULL, as_datini DATETIME NOT NULL, an_tipo TEXT DEFAULT 'C', an_descr1 TEXT DEFAULT '',
  an_pariva TEXT DEFAULT '', an_codfis TEXT DEFAULT '', an_cognome TEXT DEFAULT '', an_nome TEXT DEFAULT '', an_datnasc TEXT DEFAULT '',
  an_comnasc TEXT DEFAULT '', an_prvnasc TEXT DEFAULT '', an_statnasc INTEGER DEFAULT 0, an_indir TEXT DEFAULT '', an_citta TEXT DEFAULT '',
  an_prov TEXT DEFAULT '', an_stato INTEGER DEFAULT 0, an_idiva TEXT DEFAULT '',
  PRIMARY KEY (codditt, an_conto, as_datini));
