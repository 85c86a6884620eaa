#!/usr/bin/env bash
# Printer stand-in: the printer is a device and is not rebuilt. Debian's CUPS with
# printer-driver-cups-pdf takes its place: each printed job is written as a PDF into ~/PDF.
# Installs CUPS and the PDF printer, starts cupsd and makes "PDF" the default printer.
set -e
export DEBIAN_FRONTEND=noninteractive
command -v cupsd >/dev/null && [ -e /usr/lib/cups/backend/cups-pdf ] || apt-get install -y cups printer-driver-cups-pdf
pgrep -x cupsd >/dev/null || cupsd
for i in $(seq 1 20); do lpstat -r >/dev/null 2>&1 && break; sleep 0.5; done
lpadmin -p PDF -v cups-pdf:/ -E -P /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd
lpoptions -d PDF >/dev/null
