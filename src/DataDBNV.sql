-- Schema of the collection database (DataDBNV.mdb and TemplateDataDBNV.mdb).
-- The build turns it into SQLite files read through the Access engine stand-in (stubs/OleDb).
-- Text is compared without case, as Access does.
CREATE TABLE Monnaie (
    Seq INTEGER,
    COL_TYPE TEXT COLLATE NOCASE,
    Pays TEXT COLLATE NOCASE,
    Devises TEXT COLLATE NOCASE,
    [Val faciale] TEXT COLLATE NOCASE,
    [Valeur estimée] TEXT COLLATE NOCASE,
    Année TEXT COLLATE NOCASE,
    Matière TEXT COLLATE NOCASE,
    Epoque TEXT COLLATE NOCASE,
    Notes TEXT COLLATE NOCASE,
    Avers BLOB,
    Revers BLOB,
    NbTirage TEXT COLLATE NOCASE,
    Qtite INTEGER,
    Diametre TEXT COLLATE NOCASE,
    Poid TEXT COLLATE NOCASE,
    Page TEXT COLLATE NOCASE,
    Rangee TEXT COLLATE NOCASE,
    [Position] TEXT COLLATE NOCASE,
    Possession INTEGER,
    Categorie TEXT COLLATE NOCASE,
    DateAcquisition DATETIME,
    Particularite TEXT COLLATE NOCASE,
    Etat TEXT COLLATE NOCASE,
    Percee INTEGER,
    Graveur TEXT COLLATE NOCASE,
    Perso TEXT COLLATE NOCASE,
    Classeur TEXT COLLATE NOCASE,
    PrixAchat TEXT COLLATE NOCASE,
    [Valeur estiméeNC] TEXT COLLATE NOCASE,
    [Valeur estiméeO] TEXT COLLATE NOCASE,
    PrixAchatNC TEXT COLLATE NOCASE,
    PrixAchatO TEXT COLLATE NOCASE,
    QtiteNC INTEGER,
    QtiteO INTEGER,
    Serie TEXT COLLATE NOCASE,
    Lien TEXT COLLATE NOCASE,
    Num1 INTEGER
);
CREATE TABLE Sequence (Seq INTEGER, COL_TYPE TEXT COLLATE NOCASE, Perso TEXT);
CREATE TABLE Pays (ID INTEGER PRIMARY KEY AUTOINCREMENT, Pays TEXT COLLATE NOCASE UNIQUE);
CREATE TABLE Devises (ID INTEGER PRIMARY KEY AUTOINCREMENT, Devises TEXT COLLATE NOCASE UNIQUE);
CREATE TABLE Matière (ID INTEGER PRIMARY KEY AUTOINCREMENT, Matière TEXT COLLATE NOCASE UNIQUE);
CREATE TABLE Couleur (ID INTEGER PRIMARY KEY AUTOINCREMENT, Couleur TEXT COLLATE NOCASE UNIQUE);
CREATE TABLE Categorie (ID INTEGER PRIMARY KEY AUTOINCREMENT, Categorie TEXT COLLATE NOCASE UNIQUE);
CREATE TABLE Etat (ID INTEGER PRIMARY KEY AUTOINCREMENT, Etat TEXT COLLATE NOCASE UNIQUE);
CREATE TABLE Serie (ID INTEGER PRIMARY KEY AUTOINCREMENT, Serie TEXT COLLATE NOCASE UNIQUE);
CREATE TABLE [Date] (ID INTEGER PRIMARY KEY AUTOINCREMENT, [Date] DATETIME);
INSERT INTO Sequence (Seq, COL_TYPE, Perso) VALUES (0, 'Collection Demo', '');
INSERT INTO Pays (Pays) VALUES ('France'), ('Belgique'), ('Suisse'), ('Monaco');
INSERT INTO Devises (Devises) VALUES ('Typographie'), ('Taille-douce'), ('Héliogravure'), ('Offset');
INSERT INTO Matière (Matière) VALUES ('Personnages'), ('Faune'), ('Flore'), ('Art');
INSERT INTO Couleur (Couleur) VALUES ('Timbre'), ('Bloc'), ('Carnet'), ('Entier postal');
INSERT INTO Categorie (Categorie) VALUES ('Neuf'), ('Neuf sans charnière'), ('Oblitéré');
INSERT INTO Etat (Etat) VALUES ('Très beau'), ('Beau'), ('Moyen');
