#!/bin/bash
# Printer stand-in for Trader: a CUPS server with a PDF printer (cups-pdf, the default printer)
# for the forms' printouts, and a raw queue LINE whose backend (trader-file, beside this script)
# appends what it is sent to /tmp/trader-line.prn: line prints, labels and the cash drawer, which
# clsLinePrinter sends through lp.
set -e
if ! command -v cupsd >/dev/null || ! command -v lp >/dev/null || [ ! -e /usr/lib/cups/backend/cups-pdf ]; then
  apt-get update
  DEBIAN_FRONTEND=noninteractive apt-get install -y cups cups-pdf cups-bsd
fi
install -m 0700 "$(dirname "$0")/trader-file" /usr/lib/cups/backend/trader-file
pgrep -x cupsd >/dev/null || cupsd
for i in $(seq 1 50); do lpstat -r 2>/dev/null | grep -q 'is running' && break; sleep 0.2; done
lpstat -v PDF >/dev/null 2>&1 || lpadmin -p PDF -v cups-pdf:/ -E -m lsb/usr/cups-pdf/CUPS-PDF_opt.ppd 2>/dev/null
lpstat -v LINE 2>/dev/null | grep -q trader-file || lpadmin -p LINE -v trader-file:/ -E
lpadmin -d PDF
