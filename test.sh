#!/usr/bin/env bash
# Installs what is missing (Debian packages), starts Xvfb where there is no display and the
# stand-ins of stubs/ (printer, FTP server on 2122, mail server on 2526), builds the program and
# runs its tests; ends with the line "N passed, N failed".
set -uo pipefail
cd "$(dirname "$0")"
PAKETE="mono-devel libmono-sqlite4.0-cil xvfb xauth sqlite3 cups printer-driver-cups-pdf python3-pyftpdlib python3-aiosmtpd poppler-utils"
if ! dpkg -s $PAKETE >/dev/null 2>&1; then
  apt-get update -qq && DEBIAN_FRONTEND=noninteractive apt-get install -y -qq $PAKETE >/dev/null || exit 1
fi
if [ -z "${DISPLAY:-}" ]; then
  # -noreset: the server does not restart (refusing connections) when its last client goes.
  Xvfb :77 -screen 0 1280x1024x24 -noreset >/dev/null 2>&1 &
  XVFB=$!; export DISPLAY=:77
  for i in $(seq 50); do [ -S /tmp/.X11-unix/X77 ] && break; sleep 0.1; done
fi
# What this script starts is ended by its process id when it ends.
trap 'kill ${XVFB:-} ${FTP:-} ${SMTP:-} 2>/dev/null' EXIT
bash stubs/printer/drucker.sh || exit 1
export ADR_FTP=/tmp/adr-test-ftp ADR_MAIL=/tmp/adr-test-mail
# The program runs as on a German machine: its local time is German time.
export TZ=Europe/Berlin
rm -rf $ADR_FTP $ADR_MAIL
FTP=$(bash stubs/ftp/ftp.sh $ADR_FTP 2122 adr geheim) && SMTP=$(bash stubs/mail/smtp.sh $ADR_MAIL 2526 adr geheim) || exit 1
dotnet test tests 2>&1 | tee /tmp/adr-test.log
ergebnis=${PIPESTATUS[0]}
zeile=$(grep -E "^(Passed|Failed)! " /tmp/adr-test.log | tail -1)
bestanden=$(echo "$zeile" | sed -n 's/.*Passed: *\([0-9]*\).*/\1/p')
fehler=$(echo "$zeile" | sed -n 's/.*Failed: *\([0-9]*\),.*/\1/p')
echo "${bestanden:-0} passed, ${fehler:-0} failed"
[ -n "$zeile" ] && exit $ergebnis || exit 1
