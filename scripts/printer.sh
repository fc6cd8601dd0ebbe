#!/usr/bin/env bash
# Makes sure the printer stand-in runs: CUPS (cupsd) with the cups-pdf queue "PDF" as the default printer.
# Each printed job lands as a PDF file in /var/spool/cups-pdf/<user>/ (cups-pdf's Out directory, set here).
# Starts cupsd only when it does not run yet. Needs root and the Debian packages cups and printer-driver-cups-pdf.
# Mono reads the printers once, at its start: run this before the program or the tests.
set -euo pipefail
export PATH="$PATH:/usr/sbin:/usr/local/sbin" LC_ALL=C

sed -i 's|^Out .*|Out /var/spool/cups-pdf/${USER}|' /etc/cups/cups-pdf.conf
running() { lpstat -r 2>/dev/null | grep -q "is running"; }
if ! running; then
    echo "printer.sh: starting cupsd"
    cupsd
    for i in $(seq 1 40); do running && break; sleep 0.25; done
    running || { echo "printer.sh: cupsd did not start" >&2; exit 1; }
fi
lpstat -v PDF >/dev/null 2>&1 \
    || lpadmin -p PDF -v cups-pdf:/ -P /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd -E 2>/dev/null
lpadmin -d PDF
echo "printer.sh: default printer PDF (files in /var/spool/cups-pdf/$(id -un)/)"
