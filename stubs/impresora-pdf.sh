#!/usr/bin/env bash
# Stands in for the shop's printers: starts CUPS with one PDF printer "PDF" (Debian's printer-driver-cups-pdf)
# as the default, and the queue "PDFCreator" that NorbeBex's "PDF and e-mail" prints to (stubs/PDFCreator): made
# here, before a program starts, because Mono reads the printer list once, at the program's start.
# Every page the programs print comes out as a PDF file in ~/PDF.
command -v cupsd >/dev/null || { echo "cups is not installed: nothing will print" >&2; exit 0; }
pgrep -x cupsd >/dev/null || cupsd
for i in 1 2 3 4 5; do lpstat -r 2>/dev/null | grep -q "is running" && break; sleep 1; done
lpstat -p PDF >/dev/null 2>&1 || lpadmin -p PDF -v cups-pdf:/ -m lsb/usr/cups-pdf/CUPS-PDF_opt.ppd -E 2>/dev/null
lpstat -p PDFCreator >/dev/null 2>&1 || lpadmin -p PDFCreator -v cups-pdf:/ -m lsb/usr/cups-pdf/CUPS-PDF_opt.ppd -E 2>/dev/null
lpoptions -d PDF >/dev/null
