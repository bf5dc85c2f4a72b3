-- The internal base that the stand-in server serves as "bf": table France, as BaseFranceDataSet
-- shows it, with Image1, which Import_Interne writes. A few stamps, so that a run has some.
CREATE TABLE France (
    Seq INTEGER, Lien TEXT, COL_TYPE TEXT, Serie TEXT, Pays TEXT, ModeImpression TEXT,
    [Val faciale] TEXT, Année TEXT, [Valeur estimée] TEXT, Theme TEXT, TypePoste TEXT, Notes TEXT,
    Image BLOB, Image1 BLOB, Ref TEXT, Couleur TEXT, Dentelure TEXT, Categorie TEXT, [Date] DATETIME,
    Designation TEXT, Auteur TEXT, Perso TEXT, Perso1 TEXT, Perso2 TEXT, Perso3 TEXT, Perso4 TEXT,
    Perso5 TEXT, Num1 INTEGER, Num2 INTEGER, Im1 BLOB, Im2 BLOB, Date1 DATETIME,
    [Valeur estiméeNC] TEXT, [Valeur estiméeO] TEXT
);
INSERT INTO France (Seq, COL_TYPE, Pays, Designation, Année, Theme, TypePoste, [Val faciale], Ref) VALUES
    (1, 'FRANCE', 'France', 'Semeuse camée', '1907', 'Personnages', 'Timbre', '10c', '138'),
    (2, 'FRANCE', 'France', 'Cérès', '1938', 'Personnages', 'Timbre', '1,75F', '372'),
    (3, 'FRANCE', 'France', 'Marianne de Gandon', '1945', 'Personnages', 'Timbre', '4F', '725');
