#!/usr/bin/env bash
# Stand-in for the printers of a Windows machine (a device, not rebuilt): CUPS with Debian's cups-pdf,
# a default queue "PDF" and a queue named exactly "Microsoft Print to PDF" (the letter prints its
# copy to that name), both writing PDF files to $HOME/PDF. Installs, configures and starts cupsd.
set -e
PAKETE="cups printer-driver-cups-pdf"
dpkg -s $PAKETE >/dev/null 2>&1 || DEBIAN_FRONTEND=noninteractive apt-get install -y -qq $PAKETE >/dev/null
PPD=/usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd
# cupsd -F stays in the process that is started here, so that its process id is known.
starten() { /usr/sbin/cupsd -F </dev/null >/dev/null 2>&1 & CUPSD=$!; sleep 1; }
pgrep -x cupsd >/dev/null || starten
if ! grep -q "<Printer Microsoft Print to PDF>" /etc/cups/printers.conf 2>/dev/null; then
  # CUPS refuses spaces in names given to lpadmin, but takes them from printers.conf while stopped:
  # only a cupsd that this script started is stopped for that, by its process id.
  [ -n "${CUPSD:-}" ] || { echo "Ein cupsd läuft schon, ohne den Drucker 'Microsoft Print to PDF': erst ihn beenden" >&2; exit 1; }
  lpadmin -p PDF -E -v cups-pdf:/ -P "$PPD"
  lpadmin -d PDF
  kill $CUPSD; wait $CUPSD 2>/dev/null || true
  sed -n '/<DefaultPrinter PDF>/,/<\/DefaultPrinter>/p' /etc/cups/printers.conf \
    | sed 's/<DefaultPrinter PDF>/<Printer Microsoft Print to PDF>/; s/<\/DefaultPrinter>/<\/Printer>/; s/^UUID .*//' \
    >> /etc/cups/printers.conf
  cp /etc/cups/ppd/PDF.ppd "/etc/cups/ppd/Microsoft Print to PDF.ppd"
  starten
fi
mkdir -p "$HOME/PDF"
