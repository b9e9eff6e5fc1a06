-- Database di un'azienda (oApp.Db): ditte, articoli, clienti/fornitori, attivita' CRM.
-- Caricato una sola volta da scripts/dbsetup.sh in ogni database azienda, alla sua creazione.

CREATE TABLE versione (
  vrrelease varchar(20) NOT NULL
);

-- Ditte. tb_azmoduli / tb_azmodsup = moduli e moduli supplementari (ModuliDittaDitt / ModuliSupDittaDitt).
CREATE TABLE tabanaz (
  codditt     varchar(12) NOT NULL PRIMARY KEY,
  tb_azrags1  varchar(50) NOT NULL DEFAULT '',
  tb_azmoduli integer     NOT NULL DEFAULT 0,
  tb_azmodsup integer     NOT NULL DEFAULT 0
);

CREATE TABLE artico (
  codditt   varchar(12) NOT NULL REFERENCES tabanaz (codditt) ON DELETE CASCADE,
  ar_codart varchar(50) NOT NULL,
  ar_descr  varchar(60) NOT NULL DEFAULT '',
  PRIMARY KEY (codditt, ar_codart)
);

-- Clienti ('C') e fornitori ('F').
CREATE TABLE anagra (
  codditt   varchar(12) NOT NULL REFERENCES tabanaz (codditt) ON DELETE CASCADE,
  an_conto  integer     NOT NULL,
  an_tipo   char(1)     NOT NULL DEFAULT 'C',
  an_descr1 varchar(60) NOT NULL DEFAULT '',
  PRIMARY KEY (codditt, an_conto)
);

CREATE TABLE lead (
  codditt    varchar(12) NOT NULL REFERENCES tabanaz (codditt) ON DELETE CASCADE,
  le_codlead integer     NOT NULL,
  le_descr1  varchar(60) NOT NULL DEFAULT '',
  le_indir   varchar(60) NOT NULL DEFAULT '',
  le_citta   varchar(40) NOT NULL DEFAULT '',
  le_telef   varchar(20) NOT NULL DEFAULT '',
  le_faxtlx  varchar(20) NOT NULL DEFAULT '',
  le_cell    varchar(20) NOT NULL DEFAULT '',
  le_email   varchar(80) NOT NULL DEFAULT '',
  PRIMARY KEY (codditt, le_codlead)
);

-- Tipi di attivita'; tb_color = colore BGR.
CREATE TABLE tabtpac (
  codditt    varchar(12) NOT NULL REFERENCES tabanaz (codditt) ON DELETE CASCADE,
  tb_codtpac integer     NOT NULL,
  tb_destpac varchar(40) NOT NULL DEFAULT '',
  tb_color   integer     NOT NULL DEFAULT 0,
  PRIMARY KEY (codditt, tb_codtpac)
);

-- Attivita' (agenda). Ore e durate in ore e centesimi (9.50 = 09:30, 0.50 = mezz'ora).
CREATE TABLE cracti (
  codditt      varchar(12)  NOT NULL REFERENCES tabanaz (codditt) ON DELETE CASCADE,
  ca_codcrac   integer      NOT NULL,
  ca_oggetto   varchar(80)  NOT NULL DEFAULT '',
  ca_codlead   integer      NOT NULL DEFAULT 0,
  ca_opnomeinc varchar(30)  NOT NULL DEFAULT '',
  ca_codtpac   integer      NOT NULL DEFAULT 0,
  ca_note      text         NOT NULL DEFAULT '',
  ca_luogo     varchar(60)  NOT NULL DEFAULT '',
  ca_dataprev  date         NOT NULL,
  ca_oraprev   numeric(4,2) NOT NULL DEFAULT 0,
  ca_temppr    numeric(6,2) NOT NULL DEFAULT 0,
  PRIMARY KEY (codditt, ca_codcrac)
);

-- Avanzamento delle attivita': cap_status D = da svolgere, E = eseguita, A = annullata.
CREATE TABLE cractp (
  codditt     varchar(12)  NOT NULL,
  cap_codcrac integer      NOT NULL,
  cap_status  char(1)      NOT NULL DEFAULT 'D',
  cap_dataes  date,
  cap_oraes   numeric(4,2) NOT NULL DEFAULT 0,
  cap_tempes  numeric(6,2) NOT NULL DEFAULT 0,
  PRIMARY KEY (codditt, cap_codcrac),
  FOREIGN KEY (codditt, cap_codcrac) REFERENCES cracti (codditt, ca_codcrac) ON DELETE CASCADE
);

-- Chiamate collegate alle attivita'.
CREATE TABLE chiamate (
  codditt    varchar(12) NOT NULL,
  op_codchia integer     NOT NULL,
  op_codcrac integer     NOT NULL,
  PRIMARY KEY (codditt, op_codchia),
  FOREIGN KEY (codditt, op_codcrac) REFERENCES cracti (codditt, ca_codcrac) ON DELETE CASCADE
);

-- ---------------------------------------------------------------------------------------------
-- Dati iniziali
-- ---------------------------------------------------------------------------------------------

INSERT INTO versione (vrrelease) VALUES ('31.0.0');

INSERT INTO tabanaz (codditt, tb_azrags1) VALUES
  ('DITTA1', 'Ditta Uno S.r.l.'),
  ('DITTA2', 'Ditta Due S.p.A.');

INSERT INTO artico (codditt, ar_codart, ar_descr) VALUES
  ('DITTA1', 'VITE10',   'Vite in acciaio 10 mm'),
  ('DITTA1', 'BULL10',   'Bullone 10 mm'),
  ('DITTA1', 'DADO10',   'Dado 10 mm'),
  ('DITTA2', 'VITE12',   'Vite in ottone 12 mm'),
  ('DITTA2', 'RONDELLA', 'Rondella piana');

INSERT INTO anagra (codditt, an_conto, an_tipo, an_descr1) VALUES
  ('DITTA1', 11010001, 'C', 'Ferramenta Rossi'),
  ('DITTA1', 11010002, 'C', 'Bulloneria Bianchi'),
  ('DITTA1', 20010001, 'F', 'Acciaierie Verdi'),
  ('DITTA2', 11010001, 'C', 'Utensili Neri'),
  ('DITTA2', 20010001, 'F', 'Metalli Gialli');

INSERT INTO lead (codditt, le_codlead, le_descr1, le_indir, le_citta, le_telef, le_faxtlx, le_cell, le_email) VALUES
  ('DITTA1', 1, 'Ferramenta Rossi', 'Via Roma 1',    'Milano', '02 1234567', '02 1234568', '333 1234567', 'info@rossi.example'),
  ('DITTA1', 2, 'Officina Blu',     'Via Torino 5',  'Torino', '011 765432', '',           '',            'blu@officina.example'),
  ('DITTA2', 1, 'Utensili Neri',    'Via Napoli 3',  'Roma',   '06 555111',  '',           '',            'neri@utensili.example');

INSERT INTO tabtpac (codditt, tb_codtpac, tb_destpac, tb_color) VALUES
  ('DITTA1', 1, 'Appuntamento', 16744448),
  ('DITTA1', 2, 'Telefonata',   65280),
  ('DITTA2', 1, 'Appuntamento', 16744448);

INSERT INTO cracti (codditt, ca_codcrac, ca_oggetto, ca_codlead, ca_opnomeinc, ca_codtpac, ca_note, ca_luogo, ca_dataprev, ca_oraprev, ca_temppr) VALUES
  ('DITTA1', 1, 'Visita cliente',          1, 'mario', 1, 'Presentare il nuovo listino', 'Milano',  CURRENT_DATE + 1, 9.50,  1.00),
  ('DITTA1', 2, 'Richiamare per offerta',  2, 'mario', 2, '',                            '',        CURRENT_DATE + 2, 15.00, 0.50),
  ('DITTA1', 3, 'Riunione commerciale',    0, 'mario', 1, 'Budget trimestrale',          'Sede',    CURRENT_DATE - 1, 11.00, 2.00),
  ('DITTA2', 1, 'Visita fornitore',        1, 'mario', 1, '',                            'Roma',    CURRENT_DATE + 3, 10.00, 1.50);

INSERT INTO cractp (codditt, cap_codcrac, cap_status, cap_dataes, cap_oraes, cap_tempes) VALUES
  ('DITTA1', 1, 'D', NULL,             0,     0),
  ('DITTA1', 2, 'D', NULL,             0,     0),
  ('DITTA1', 3, 'E', CURRENT_DATE - 1, 11.25, 1.75),
  ('DITTA2', 1, 'D', NULL,             0,     0);

INSERT INTO chiamate (codditt, op_codchia, op_codcrac) VALUES
  ('DITTA1', 1, 2);
