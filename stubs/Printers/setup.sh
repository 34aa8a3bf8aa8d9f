#!/bin/bash
# Printer stand-in for Trader: a CUPS server with a PDF printer (cups-pdf, the default printer)
# for the forms' printouts, and a raw queue LINE for line prints, labels and the cash drawer
# (clsLinePrinter sends through lp), which CUPS hands to the raw printer stand-in (LinePrinter,
# beside this script) on 127.0.0.1:9100.
set -e
if ! command -v cupsd >/dev/null || ! command -v lp >/dev/null || [ ! -e /usr/lib/cups/backend/cups-pdf ]; then
  apt-get update
  DEBIAN_FRONTEND=noninteractive apt-get install -y cups cups-pdf cups-bsd
fi
pgrep -x cupsd >/dev/null || cupsd
for i in $(seq 1 50); do lpstat -r 2>/dev/null | grep -q 'is running' && break; sleep 0.2; done
lpstat -v PDF >/dev/null 2>&1 || lpadmin -p PDF -v cups-pdf:/ -E -m lsb/usr/cups-pdf/CUPS-PDF_opt.ppd 2>/dev/null
lpstat -v LINE 2>/dev/null | grep -q 'socket://127.0.0.1:9100' || lpadmin -p LINE -v socket://127.0.0.1:9100 -E
lpadmin -d PDF
