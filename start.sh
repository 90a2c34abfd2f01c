#!/usr/bin/env bash
# Starts the address book: builds it, lays out the run folder run/ on first use (the two databases
# from src/Daten under the names the program builds from its fixed data folder, which under Mono
# are plain file names in the working folder), keeps the data of earlier starts and runs the exe
# with mono from run/ (under Xvfb where there is no display). It starts the stand-ins of stubs/.
set -e
cd "$(dirname "$0")"
dotnet build src -nologo -v q >/dev/null
A='C:\zendedor - Adressbuch\'
mkdir -p run run/ftp/db run/ftp/web
for db in adrnutz adrlist; do
  [ -f "run/${A}Daten\\$db.mdb" ] || sqlite3 "run/${A}Daten\\$db.mdb" < src/Daten/$db.sql
done
cp -p src/bin/Debug/net48/Adressenverwaltung.exe "run/${A}Adressenverwaltung.exe"
# The stand-ins of stubs/: printer (PDF files in ~/PDF), FTP server (run/ftp), mail server (run/mail).
bash stubs/printer/drucker.sh
bash stubs/ftp/ftp.sh "$PWD/run/ftp" 2121 adr geheim >/dev/null
bash stubs/mail/smtp.sh "$PWD/run/mail" 2525 adr geheim >/dev/null
cd run
export LANG=de_DE.UTF-8
if [ -n "$DISPLAY" ]; then exec mono ../src/bin/Debug/net48/Adressenverwaltung.exe
else exec xvfb-run -a -s "-screen 0 1280x1024x24" mono ../src/bin/Debug/net48/Adressenverwaltung.exe; fi
