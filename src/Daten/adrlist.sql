-- Plainest schema of adrlist.mdb (address lists and appointments) as the installer delivers it; the
-- .mdb files are SQLite files for the Jet stand-in (stubs/jet).
create table Listverz (listenindex integer, name text, termin text);
insert into Listverz (listenindex, name, termin) values (1, 'privat', 'Adr');
insert into Listverz (listenindex, name, termin) values (3, 'Geburtstage', 'Adr');
insert into Listverz (listenindex, name, termin) values (11, 'Termine', 'Term');
create table Daten ("index" integer primary key autoincrement, name text, zusatz text, str text, ort text, tel1 text,
  tel2 text, tel3 text, fax text, bank text, blz text, kto text, ansp text, email text, web text, son1 text, son2 text,
  son3 text, son4 text, geb text, autogeb text, ltztaktu text, intervall text, listenindex integer, uhrzeit text,
  iban text, endtag text);
