-- Schema of mass_baza.sdf, the database that Form1 opens beside MassFinder.exe.
-- The build makes the file from this script with sqlite3 where the output folder has none yet.
CREATE TABLE masses (massid INTEGER, wantedmass REAL, mass REAL, Tolerance REAL,
    C1 TEXT, C2 TEXT, C3 TEXT, C4 TEXT, C5 TEXT, C6 TEXT, C7 TEXT, C8 TEXT, C9 TEXT, C10 TEXT);
CREATE TABLE second_masses (massid INTEGER, wantedmass REAL, mass REAL, Tolerance REAL,
    C1 TEXT, C2 TEXT, C3 TEXT, C4 TEXT, C5 TEXT, C6 TEXT, C7 TEXT, C8 TEXT, C9 TEXT, C10 TEXT);
CREATE TABLE wanted (id INTEGER PRIMARY KEY AUTOINCREMENT, massid INTEGER, wantedmass REAL,
    rasultmass REAL, tolerance REAL, mass REAL,
    C1 TEXT, C2 TEXT, C3 TEXT, C4 TEXT, C5 TEXT, C6 TEXT, C7 TEXT, C8 TEXT, C9 TEXT, C10 TEXT);
CREATE TABLE results (massid INTEGER, wantedmass REAL, mass REAL, Tolerance REAL, diff REAL,
    C1 TEXT, C2 TEXT, C3 TEXT, C4 TEXT, C5 TEXT, C6 TEXT, C7 TEXT, C8 TEXT, C9 TEXT, C10 TEXT);
CREATE TABLE second_results (massid INTEGER, wantedmass REAL, mass REAL, Tolerance REAL, diff REAL,
    C1 TEXT, C2 TEXT, C3 TEXT, C4 TEXT, C5 TEXT, C6 TEXT, C7 TEXT, C8 TEXT, C9 TEXT, C10 TEXT);
CREATE TABLE noresults (wantedmass REAL);
CREATE TABLE second_noresults (wantedmass REAL);
CREATE TABLE wanted_compare (id INTEGER, massid INTEGER, wantedmass REAL, rasultmass REAL,
    tolerance REAL, mass REAL);
CREATE TABLE excludes (term TEXT);
