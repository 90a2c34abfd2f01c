#!/usr/bin/env bash
# Stand-in for the printers of a Windows machine (a device, not rebuilt): CUPS with Debian's cups-pdf,
# a default queue "PDF" and a queue named exactly "Microsoft Print to PDF" (the letter prints its
# copy to that name), both writing PDF files to $HOME/PDF. Installs, configures and starts cupsd.
set -e
PAKETE="cups printer-driver-cups-pdf"
dpkg -s $PAKETE >/dev/null 2>&1 || DEBIAN_FRONTEND=noninteractive apt-get install -y -qq $PAKETE >/dev/null
PPD=/usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd
pgrep -x cupsd >/dev/null || { /usr/sbin/cupsd; sleep 1; }
if ! grep -q "<Printer Microsoft Print to PDF>" /etc/cups/printers.conf 2>/dev/null; then
  lpadmin -p PDF -E -v cups-pdf:/ -P "$PPD"
  lpadmin -d PDF
  # CUPS refuses spaces in names given to lpadmin, but takes them from printers.conf while stopped.
  pkill -x cupsd; sleep 1
  sed -n '/<DefaultPrinter PDF>/,/<\/DefaultPrinter>/p' /etc/cups/printers.conf \
    | sed 's/<DefaultPrinter PDF>/<Printer Microsoft Print to PDF>/; s/<\/DefaultPrinter>/<\/Printer>/; s/^UUID .*//' \
    >> /etc/cups/printers.conf
  cp /etc/cups/ppd/PDF.ppd "/etc/cups/ppd/Microsoft Print to PDF.ppd"
  /usr/sbin/cupsd; sleep 1
fi
mkdir -p "$HOME/PDF"
