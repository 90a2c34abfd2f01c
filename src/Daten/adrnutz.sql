-- Plainest schema of adrnutz.mdb (user settings) as the installer delivers it; the .mdb files are
-- SQLite files for the Jet stand-in (stubs/jet). The ftphl* columns and Handyliste are added by the
-- program itself at start.
create table benutzer ("index" integer primary key autoincrement, name text, str text, ort text, tel text, fax text,
  erste_liste text, drucker text, email text, smtp text, emailnutznam text, port text, emailkw text, logo text, ssl text,
  ftpnutznam text, ftpkw text, ftpserver text, ftpordner text, dbteilen text, dbname text, dbbenutzer text,
  googlekto text, googleadr text, arbmonat text, versionautanz text);
insert into benutzer (name, str, ort, tel, fax, erste_liste, drucker, email, smtp, emailnutznam, port, emailkw, logo, ssl,
  ftpnutznam, ftpkw, ftpserver, ftpordner, dbteilen, dbname, dbbenutzer, googlekto, googleadr, arbmonat, versionautanz)
  values ('', '', '', '', '', '', '', '', '', '', '', '', '', '', '', '', '', '', '0', '', '', '', '', '', '');
create table gebwerte (ID integer primary key autoincrement, autotermin text, autodatum text, gebjed text, timer text,
  os text, lstart text, ganzjahr text, anzspbr text, anzzh text, updatesuche text, klmonitor text);
