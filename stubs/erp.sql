-- Stand-in for the ERP's own tables that the add-in reads or writes (accounts, articles, units,
-- stock movements), with a few sample rows, and two sample job cards dated this month.
-- Run after src/Lavorazioni.sql on the same database file.
CREATE TABLE PIACON (
    MASTRO TEXT,
    CODICE TEXT,
    RIFCONTO TEXT PRIMARY KEY,
    RAGSOC TEXT,
    INDIRIZZO TEXT,
    CAP TEXT,
    CITTA TEXT,
    PROVINCIA TEXT,
    TELEFONO1 TEXT,
    TELEFONO2 TEXT
);

CREATE TABLE UMISURA (
    CODICE TEXT PRIMARY KEY
);

CREATE TABLE ARTICOLI (
    CODART TEXT PRIMARY KEY,
    CODEAN TEXT,
    DESART TEXT,
    UNMIS TEXT,
    PREZZO1 DOUBLE,
    ULTIMOCOSTO DOUBLE
);

CREATE TABLE MOVMAG (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    DATREG DATETIME,
    CODMOV TEXT,
    CODMAG TEXT,
    CODCF TEXT,
    NUMDOC TEXT,
    DATDOC DATETIME,
    CODART TEXT,
    DESART TEXT,
    SEGNO TEXT,
    QUANTI DOUBLE,
    COSTOUN DOUBLE,
    SCONTO DOUBLE,
    SCONTO2 DOUBLE,
    SCONTO3 DOUBLE,
    TOTALE DOUBLE,
    RIGFAT INTEGER,
    TIPDOC TEXT,
    ANNDOC TEXT,
    DOCRIF TEXT,
    RIFDOC TEXT
);

INSERT INTO PIACON VALUES ('0104', '00001', '010400001', 'Rossi Mario', 'Via Roma 10', '20100', 'Milano', 'MI', '02 1234567', '333 1234567');
INSERT INTO PIACON VALUES ('0104', '00002', '010400002', 'Bianchi Srl', 'Corso Italia 5', '10121', 'Torino', 'TO', '011 7654321', NULL);
INSERT INTO PIACON VALUES ('0104', '00003', '010400003', 'Verdi Giuseppe', 'Piazza Duomo 1', '50122', 'Firenze', 'FI', NULL, '347 7654321');

INSERT INTO UMISURA VALUES ('NR');
INSERT INTO UMISURA VALUES ('LT');
INSERT INTO UMISURA VALUES ('H');

INSERT INTO ARTICOLI VALUES ('FILTRO01', '8001234567890', 'Filtro olio', 'NR', 12.5, 7.2);
INSERT INTO ARTICOLI VALUES ('OLIO5W30', NULL, 'Olio motore 5W30', 'LT', 9.9, 5.1);
INSERT INTO ARTICOLI VALUES ('PASTIGLIE', '8009876543210', 'Pastiglie freno anteriori', 'NR', 45, 28);
INSERT INTO ARTICOLI VALUES ('MANO01', NULL, 'Manodopera meccanica', 'H', 40, 22);
INSERT INTO ARTICOLI VALUES ('MANOELE', NULL, 'Manodopera elettrauto', 'H', 45, 25);

INSERT INTO ORDINILAV (ANNREG, NUMPRA, ALFANUM, DTAPROT, DATA, CODCONTO, NOMINATIVO, INDIRIZZO, CITTA, TELEFONI, CELLULARE,
    TARGA, PRODOTTO, MODELLO, TELAIONUM, KM, GARANZIA, ESITO, RICHIESTA1, RICHIESTA2, RICHIESTA3, RICHIESTA4, RICHIESTA5, RICHIESTA6,
    DATA_CONS, DATAACQ, CONSEGNATOIL, SPECIALISTA, ANNOTAZIONI, PREVENTIVO, TOT_COSTI, TOT_RICAVI, TOT_MARGINE, PERC_MARGINE)
VALUES (strftime('%Y', 'now', 'localtime'), 1, 'A', date('now', 'localtime', 'start of month') || ' 00:00:00', date('now', 'localtime', 'start of month') || ' 00:00:00',
    '010400001', 'Rossi Mario', 'Via Roma 10 20100', 'Milano (MI)', '02 1234567', '333 1234567',
    'AB123CD', 'Fiat', 'Panda', 'ZFA31200000123456', 45000, 0, 0, 'Tagliando', 'Controllo freni', '', '', '', '',
    date('now', 'localtime', 'start of month', '+7 days') || ' 00:00:00', '2020-05-10 00:00:00', NULL, 'Luca', '', 0, 40.2, 72.5, 32.3, 0.8035);

INSERT INTO ORDINILAV_CODICI (PRATICAID, ANNREG, NUMPRA, CODART, DESART, QTA, VALOREUN, SC1, SC2, SC3, VNETTO, UNMIS, DESAGG, COSTO, COSTOORIG, DATRIG)
VALUES (1, strftime('%Y', 'now', 'localtime'), 1, 'FILTRO01', 'Filtro olio', 1, 12.5, 0, 0, 0, 12.5, 'NR', '', 7.2, 7.2, date('now', 'localtime', 'start of month') || ' 00:00:00');
INSERT INTO ORDINILAV_CODICI (PRATICAID, ANNREG, NUMPRA, CODART, DESART, QTA, VALOREUN, SC1, SC2, SC3, VNETTO, UNMIS, DESAGG, COSTO, COSTOORIG, DATRIG)
VALUES (1, strftime('%Y', 'now', 'localtime'), 1, 'MANO01', 'Manodopera meccanica', 1.5, 40, 0, 0, 0, 60, 'H', '', 22, 33, date('now', 'localtime', 'start of month') || ' 00:00:00');

INSERT INTO ORDINILAV (ANNREG, NUMPRA, ALFANUM, DTAPROT, DATA, CODCONTO, NOMINATIVO, INDIRIZZO, CITTA, TELEFONI, CELLULARE,
    TARGA, PRODOTTO, MODELLO, TELAIONUM, KM, GARANZIA, ESITO, RICHIESTA1, RICHIESTA2, RICHIESTA3, RICHIESTA4, RICHIESTA5, RICHIESTA6,
    DATA_CONS, DATAACQ, CONSEGNATOIL, SPECIALISTA, ANNOTAZIONI, PREVENTIVO, TOT_COSTI, TOT_RICAVI, TOT_MARGINE, PERC_MARGINE)
VALUES (strftime('%Y', 'now', 'localtime'), 2, 'A', date('now', 'localtime', 'start of month') || ' 00:00:00', date('now', 'localtime', 'start of month') || ' 00:00:00',
    '', 'Neri Anna', 'Via Verdi 3', 'Bologna', '051 111222', '',
    'EF456GH', 'Volkswagen', 'Golf', 'WVWZZZ1KZAW000111', 82000, -1, 4, 'Rumore sospensione', '', '', '', '', '',
    date('now', 'localtime', 'start of month', '+3 days') || ' 00:00:00', '2018-03-02 00:00:00', NULL, 'Marco', 'Preventivo richiesto', -1, 0, 0, 0, 0);
