-- slovnik.mdb: the program's database (SQLite behind the OleDb stand-in; stubs/install makes it with sqlite3).
-- Text compares like Jet: COLLATE NOCASE. Lesson numbers are three-character text ("001").
CREATE TABLE lekce (
    id INTEGER PRIMARY KEY AUTOINCREMENT,
    cislekce TEXT COLLATE NOCASE,
    nazevlekce TEXT COLLATE NOCASE,
    smazat TEXT COLLATE NOCASE DEFAULT '0',
    datum DATE
);
CREATE TABLE slovicka (
    id INTEGER PRIMARY KEY AUTOINCREMENT,
    ang TEXT COLLATE NOCASE,
    angkomentar TEXT COLLATE NOCASE,
    ces TEXT COLLATE NOCASE,
    ceskomentar TEXT COLLATE NOCASE,
    cislekce TEXT COLLATE NOCASE,
    frekvenceopakovani TEXT COLLATE NOCASE,
    kolikratspatne INTEGER DEFAULT 0,
    nahranoang TEXT COLLATE NOCASE,
    nahranoces TEXT COLLATE NOCASE,
    poradi TEXT COLLATE NOCASE,
    save INTEGER DEFAULT 0,
    savestres INTEGER DEFAULT 0,
    smazat TEXT COLLATE NOCASE DEFAULT '0',
    spatne INTEGER DEFAULT 0,
    zkouset BOOLEAN DEFAULT 0,
    zvukang TEXT COLLATE NOCASE,
    zvukces TEXT COLLATE NOCASE,
    saveneznal INTEGER DEFAULT 0,
    saveneznalstres INTEGER DEFAULT 0
);
CREATE TABLE save (id INTEGER);
CREATE TABLE saveneznal (id INTEGER);
CREATE TABLE savestres (id INTEGER);
CREATE TABLE savestresneznal (id INTEGER);
CREATE TABLE saveuceni (id INTEGER);
