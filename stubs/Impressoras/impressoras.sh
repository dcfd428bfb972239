#!/usr/bin/env bash
# The printers' stand-in: CUPS with cups-pdf (Debian's packages), one queue for each printer name
# in the given configuration file (plain or not yet read by the program). Printed pages land as
# PDF files in ~/PDF of the user who printed (/root/PDF for root); read them with pdftotext.
set -euo pipefail
cfg=$1
pgrep -x cupsd > /dev/null || cupsd
for i in $(seq 50); do lpstat -r 2>/dev/null | grep -q "is running" && break; sleep 0.2; done
nomes=$(grep -oE '<Impressora[A-Za-z0-9]*>[^<]+<' "$cfg" | sed -E 's/.*>([^<]+)</\1/' | sort -u)
for nome in $nomes; do
  lpstat -p "$nome" > /dev/null 2>&1 || lpadmin -p "$nome" -E -v cups-pdf:/ -m lsb/usr/cups-pdf/CUPS-PDF_opt.ppd
done
