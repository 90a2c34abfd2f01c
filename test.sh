#!/usr/bin/env bash
# Installs what is missing (Debian packages), starts Xvfb where there is no display, builds the
# program and runs its tests; ends with the line "N passed, N failed".
set -uo pipefail
cd "$(dirname "$0")"
PAKETE="mono-devel libmono-sqlite4.0-cil xvfb xauth sqlite3"
if ! dpkg -s $PAKETE >/dev/null 2>&1; then
  apt-get update -qq && DEBIAN_FRONTEND=noninteractive apt-get install -y -qq $PAKETE >/dev/null || exit 1
fi
if [ -z "${DISPLAY:-}" ]; then
  Xvfb :77 -screen 0 1280x1024x24 >/dev/null 2>&1 &
  XVFB=$!; trap 'kill $XVFB' EXIT; export DISPLAY=:77; sleep 1
fi
dotnet test tests 2>&1 | tee /tmp/adr-test.log
ergebnis=${PIPESTATUS[0]}
zeile=$(grep -E "^(Passed|Failed)! " /tmp/adr-test.log | tail -1)
bestanden=$(echo "$zeile" | sed -n 's/.*Passed: *\([0-9]*\).*/\1/p')
fehler=$(echo "$zeile" | sed -n 's/.*Failed: *\([0-9]*\),.*/\1/p')
echo "${bestanden:-0} passed, ${fehler:-0} failed"
[ -n "$zeile" ] && exit $ergebnis || exit 1
