-- Demo data of the host program: company DEMO and its accounts.
INSERT INTO tabanaz VALUES ('DEMO', 'ALFA COMMERCIO SRL', '01234567897', '01234567897', 'VIA ROMA 1', 'MILANO', 'MI', '20100');
INSERT INTO comuni VALUES ('F205', 'MILANO', 'MI', '20100'), ('H501', 'ROMA', 'RM', '00100'), ('L219', 'TORINO', 'TO', '10100');
INSERT INTO tabstat VALUES (86, 'ITALIA', 'N'), (37, 'SAN MARINO', 'N'), (28, 'FRANCIA', 'N'), (71, 'SVIZZERA', 'S'), (69, 'USA', 'N');
INSERT INTO anagra (codditt, an_conto, an_tipo, an_descr1, an_pariva, an_codfis, an_cognome, an_nome, an_datnasc, an_comnasc, an_prvnasc, an_statnasc, an_indir, an_citta, an_prov, an_stato, an_idiva) VALUES
 ('DEMO', 1001, 'C', 'BETA DISTRIBUZIONE SPA', '00000010215', '00000010215', '', '', '', '', '', 86, 'VIA VERDI 2', 'TORINO', 'TO', 86, ''),
 ('DEMO', 1002, 'C', 'ROSSI MARIO', '', 'RSSMRA80A01H501U', 'ROSSI', 'MARIO', '1980-01-01', 'ROMA', 'RM', 86, 'VIA NAZIONALE 5', 'ROMA', 'RM', 86, ''),
 ('DEMO', 1003, 'C', 'DUPONT SARL', '', '', '', '', '', '', '', 28, '3 RUE DE LA PAIX', 'PARIS', '', 28, 'FR12345678901'),
 ('DEMO', 2001, 'F', 'GAMMA FORNITURE SRL', '00000020214', '00000020214', '', '', '', '', '', 86, 'CORSO ITALIA 9', 'MILANO', 'MI', 86, ''),
 ('DEMO', 2002, 'F', 'TITANO SERVIZI SRL', '', '', '', '', '', '', '', 37, 'VIA DEL TITANO 1', 'SAN MARINO', '', 37, 'SM12345'),
 ('DEMO', 2003, 'F', 'HELVETIA AG', '', '', '', '', '', '', '', 71, 'BAHNHOFSTRASSE 1', 'ZURIGO', '', 71, 'CHE123456789'),
 ('DEMO', 9001, 'S', 'CASSA', '', '', '', '', '', '', '', 0, '', '', '', 0, '');
-- Two documents kept by an old version of the module.
INSERT INTO tscaden VALUES ('DEMO', 2011, 1, 1001, 'V', 'F', '2011-03-10', '2011-03-10', '', 12, 5000, 1000),
 ('DEMO', 2011, 2, 2001, 'A', 'F', '2011-05-02', '2011-05-04', '', 77, 4000, 800);
-- Accounts, VAT codes, reasons and VAT movements of 2012 for the spesometro (one or two per case).
INSERT INTO anagra (codditt, an_conto, an_tipo, an_descr1, an_pariva, an_codfis, an_cognome, an_nome, an_datnasc, an_comnasc, an_prvnasc, an_statnasc, an_indir, an_citta, an_prov, an_stato, an_idiva) VALUES
 ('DEMO', 1004, 'C', 'SMITH JOHN', '', 'SMTJHN75C12Z404X', 'SMITH', 'JOHN', '1975-03-12', 'STATI UNITI', 'EE', 69, '5TH AVENUE 10', 'NEW YORK', '', 69, ''),
 ('DEMO', 1005, 'C', 'DELTA IMPIANTI SRL', '12345678901', '12345678901', '', '', '', '', '', 86, 'VIA PO 3', 'TORINO', 'TO', 86, ''),
 ('DEMO', 1006, 'C', 'LIBERTAS COMMERCIO SA', '', '', '', '', '', '', '', 37, 'VIA III SETTEMBRE 4', 'SERRAVALLE', '', 37, 'SM23456'),
 ('DEMO', 2004, 'F', 'CLOUD SERVICES INC', '', '', '', '', '', '', '', 69, '1 MARKET STREET', 'SAN FRANCISCO', '', 69, 'US987654321');
INSERT INTO anasto VALUES ('DEMO', 1002, '2010-01-01', 'C', 'ROSSI MARIO', '', 'RSSMRA80A01H501U', 'ROSSI', 'MARIO', '1980-01-01', 'ROMA', 'RM', 86, 'VIA APPIA 12', 'ROMA', 'RM', 86, ''),
 ('DEMO', 1002, '2013-01-01', 'C', 'ROSSI MARIO', '', 'RSSMRA80A01H501U', 'ROSSI', 'MARIO', '1980-01-01', 'ROMA', 'RM', 86, 'VIA NAZIONALE 5', 'ROMA', 'RM', 86, '');
INSERT INTO tabciva VALUES (21, 'IVA 21%', 21, 'I', 'N', 'S', 'N', 'N'), (10, 'IVA 10%', 10, 'I', 'N', 'S', 'N', 'N'),
 (22, 'IVA 21% REVERSE CHARGE', 21, 'I', 'N', 'S', 'S', 'N'), (41, 'NON IMPONIBILE ART. 41', 0, 'N', 'N', 'S', 'N', 'N'),
 (71, 'NON IMPONIBILE ART. 71 SAN MARINO', 0, 'N', 'N', 'S', 'N', 'N'), (11, 'ESENTE ART. 10 PRO-RATA', 0, 'E', 'S', 'S', 'N', 'N'),
 (15, 'ESCLUSO ART. 15', 0, 'F', 'N', 'N', 'N', 'N');
INSERT INTO tabcaus VALUES (1, 'FATTURA DI VENDITA', 'F', 'N', 'N'), (2, 'NOTA DI CREDITO A CLIENTE', 'N', 'N', 'N'), (3, 'FATTURA DI ACQUISTO', 'F', 'N', 'N'),
 (4, 'NOTA DI CREDITO DA FORNITORE', 'N', 'N', 'N'), (5, 'CORRISPETTIVI', 'C', 'N', 'N'), (6, 'NOTA DI ADDEBITO A CLIENTE', 'D', 'N', 'N'),
 (7, 'AUTOFATTURA SERVIZI DA NON RESIDENTI', 'F', 'N', 'S');
INSERT INTO moviva (codditt, mi_datreg, mi_numreg, mi_riga, mi_datreg3, mi_tregiva, mi_nregiva, mi_numpro, mi_darave, mi_imponib, mi_imposta, mi_datdoc, mi_alfdoc, mi_numdoc, mi_codiva, mi_contocf, mi_flcee, mi_causale) VALUES
 ('DEMO', '2012-01-16', 1, 1, '2012-01-16', 'V', 1, 1, 'A', 1000.40, 210.08, '2012-01-16', '', 1, 21, 1001, 'M', 1),
 ('DEMO', '2012-01-16', 1, 2, '2012-01-16', 'V', 1, 1, 'A', 500.30, 50.03, '2012-01-16', '', 1, 10, 1001, 'M', 1),
 ('DEMO', '2012-02-10', 2, 1, '2012-02-10', 'V', 1, 2, 'D', 200, 42, '2012-02-10', '', 2, 21, 1001, 'M', 2),
 ('DEMO', '2012-03-05', 3, 1, '2012-03-05', 'V', 1, 3, 'A', 300, 63, '2012-03-05', '', 3, 21, 1005, 'S', 1),
 ('DEMO', '2012-04-20', 4, 1, '2012-04-20', 'C', 3, 1, 'A', 1200, 252, '2012-04-20', '', 0, 21, 1002, 'M', 5),
 ('DEMO', '2012-05-12', 5, 1, '2012-05-12', 'C', 3, 2, 'A', 2500, 525, '2012-05-12', '', 0, 21, 1004, 'M', 5),
 ('DEMO', '2012-06-01', 6, 1, '2012-06-01', 'V', 1, 4, 'A', 4000, 0, '2012-06-01', '', 4, 41, 1003, 'M', 1),
 ('DEMO', '2012-06-15', 7, 1, '2012-06-15', 'V', 1, 5, 'A', 800, 0, '2012-06-15', '', 5, 71, 1006, 'M', 1),
 ('DEMO', '2012-02-20', 8, 1, '2012-02-20', 'A', 2, 1, 'D', 2000, 420, '2012-02-18', 'A', 77, 21, 2001, 'A', 3),
 ('DEMO', '2012-07-10', 9, 1, '2012-07-10', 'A', 2, 2, 'A', 100, 21, '2012-07-09', 'A', 90, 21, 2001, 'M', 4),
 ('DEMO', '2012-09-03', 10, 1, '2012-09-03', 'A', 2, 3, 'D', 1000, 210, '2012-09-01', '', 15, 22, 2001, 'M', 3),
 ('DEMO', '2012-02-14', 11, 1, '2012-02-14', 'A', 2, 4, 'D', 600, 126, '2012-02-10', '', 31, 21, 2003, 'S', 3),
 ('DEMO', '2012-05-08', 12, 1, '2012-05-08', 'A', 2, 5, 'D', 900, 189, '2012-05-07', '', 44, 21, 2003, 'S', 3),
 ('DEMO', '2012-03-20', 13, 1, '2012-03-20', 'A', 2, 6, 'D', 1500, 0, '2012-03-19', '', 7, 71, 2002, 'M', 3),
 ('DEMO', '2012-04-10', 14, 1, '2012-04-10', 'A', 2, 7, 'D', 700, 0, '2012-04-09', '', 9, 71, 2002, 'M', 3),
 ('DEMO', '2012-10-05', 15, 1, '2012-10-05', 'A', 2, 8, 'D', 3000, 630, '2012-10-01', '', 120, 22, 2004, 'S', 7),
 ('DEMO', '2012-11-11', 16, 1, '2012-11-11', 'V', 1, 6, 'A', 700, 0, '2012-11-11', '', 6, 15, 1001, 'M', 1),
 ('DEMO', '2012-12-01', 17, 1, '2012-12-01', 'A', 2, 9, 'D', 900, 0, '2012-11-30', '', 61, 11, 2001, 'M', 3),
 ('DEMO', '2012-11-20', 18, 1, '2012-11-20', 'V', 1, 7, 'A', 50, 10.50, '2012-11-20', '', 7, 21, 1001, 'M', 6),
 ('DEMO', '2013-01-10', 1, 1, '2013-01-10', 'V', 1, 1, 'A', 400, 84, '2013-01-10', '', 1, 21, 1001, 'M', 1);
