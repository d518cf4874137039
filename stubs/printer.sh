#!/usr/bin/env bash
# STAND-IN for a printer: starts CUPS with a PDF printer (Debian's cups and
# printer-driver-cups-pdf) as the default, so that the program's printing and print
# previews work. Printed pages land as PDF files in ~/PDF.
set -e
pgrep -x cupsd >/dev/null || cupsd
for i in $(seq 1 20); do lpstat -r 2>/dev/null | grep -q "is running" && break; sleep 0.5; done
lpstat -p PDF >/dev/null 2>&1 || lpadmin -p PDF -v cups-pdf:/ -E -m lsb/usr/cups-pdf/CUPS-PDF_opt.ppd
lpadmin -d PDF
