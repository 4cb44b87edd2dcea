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
