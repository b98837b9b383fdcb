-- radioesfera.mdb: the player's local database (a SQLite file read through stubs/OleDb.vb).
-- Build the empty database with: sqlite3 radioesfera.mdb < radioesfera.sql
-- Data holds the text the player writes ('" & Date.Now & "', dd/MM/yyyy HH:mm:ss) and reads back
-- with CDate, so it is TEXT: a DATETIME column would make the SQLite provider parse it as ISO.

CREATE TABLE misc (
    Codigo INTEGER PRIMARY KEY,
    Serial TEXT,
    Chave TEXT,
    Computador INTEGER
);

CREATE TABLE Logs (
    Codigo INTEGER PRIMARY KEY AUTOINCREMENT,
    Tipo INTEGER,
    Musica INTEGER,
    Data TEXT,
    Tag0 TEXT,
    Tag1 TEXT,
    Tag2 TEXT,
    Tag3 TEXT,
    Tag4 TEXT,
    Tag5 TEXT,
    Tag6 TEXT,
    Tag7 TEXT,
    Tag8 TEXT,
    Tag9 TEXT,
    Tag10 TEXT,
    Tag11 TEXT,
    Tag12 TEXT,
    Tag13 TEXT,
    Tag14 TEXT,
    Tag15 TEXT,
    Tag16 TEXT,
    Tag17 TEXT,
    Tag18 TEXT,
    Tag19 TEXT,
    Tag20 TEXT,
    Tag21 TEXT,
    Tag22 TEXT,
    Tag23 TEXT,
    Tag24 TEXT,
    Tag25 TEXT,
    Tag26 TEXT,
    Tag27 TEXT,
    Tag28 TEXT,
    Tag29 TEXT,
    Tag30 TEXT,
    Tag31 TEXT,
    Tag32 TEXT,
    Ritmo INTEGER,
    Vibe TEXT,
    Erro TEXT,
    Especial INTEGER,
    Serial TEXT,
    Computador INTEGER,
    Enviado INTEGER
);

CREATE TABLE Contagem (
    Contagem INTEGER
);

-- How many times each song (Musica) has each kind of log (Tipo), read by CarregarAprovadasModoQualidade.
CREATE VIEW VIEWLogs AS
    SELECT Tipo, Musica, COUNT(*) AS NReg FROM Logs GROUP BY Tipo, Musica;
