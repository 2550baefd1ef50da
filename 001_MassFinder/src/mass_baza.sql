-- Schema of mass_baza.sdf, the database that Form1 opens beside MassFinder.exe.
-- The build makes the file from this script with sqlite3 where the output folder has none yet.
CREATE TABLE masses (massid INTEGER, wantedmass FLOAT, mass FLOAT, Tolerance FLOAT,
    C1 TEXT, C2 TEXT, C3 TEXT, C4 TEXT, C5 TEXT, C6 TEXT, C7 TEXT, C8 TEXT, C9 TEXT, C10 TEXT);
CREATE TABLE second_masses (massid INTEGER, wantedmass FLOAT, mass FLOAT, Tolerance FLOAT,
    C1 TEXT, C2 TEXT, C3 TEXT, C4 TEXT, C5 TEXT, C6 TEXT, C7 TEXT, C8 TEXT, C9 TEXT, C10 TEXT);
CREATE TABLE wanted (id INTEGER PRIMARY KEY AUTOINCREMENT, massid INTEGER, wantedmass FLOAT,
    rasultmass FLOAT, tolerance FLOAT, mass FLOAT,
    C1 TEXT, C2 TEXT, C3 TEXT, C4 TEXT, C5 TEXT, C6 TEXT, C7 TEXT, C8 TEXT, C9 TEXT, C10 TEXT);
CREATE TABLE results (massid INTEGER, wantedmass FLOAT, mass FLOAT, Tolerance FLOAT, diff FLOAT,
    C1 TEXT, C2 TEXT, C3 TEXT, C4 TEXT, C5 TEXT, C6 TEXT, C7 TEXT, C8 TEXT, C9 TEXT, C10 TEXT);
CREATE TABLE second_results (massid INTEGER, wantedmass FLOAT, mass FLOAT, Tolerance FLOAT, diff FLOAT,
    C1 TEXT, C2 TEXT, C3 TEXT, C4 TEXT, C5 TEXT, C6 TEXT, C7 TEXT, C8 TEXT, C9 TEXT, C10 TEXT);
CREATE TABLE noresults (wantedmass FLOAT);
CREATE TABLE second_noresults (wantedmass FLOAT);
CREATE TABLE wanted_compare (id INTEGER, massid INTEGER, wantedmass FLOAT, rasultmass FLOAT,
    tolerance FLOAT, mass FLOAT);
CREATE TABLE excludes (term TEXT);
