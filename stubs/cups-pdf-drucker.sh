#!/usr/bin/env bash
# Stand-in for a printer (see README): CUPS with Debian's printer-driver-cups-pdf, which writes one
# PDF file per print job (for root into /root/PDF, else into ~/PDF). Starts cupsd when it is not
# running and makes the queue "PDF" the default printer. Needs root; run once after each boot.
set -e
export LC_ALL=C
lpstat -r 2>/dev/null | grep -q "is running" || cupsd
for i in $(seq 1 50); do lpstat -r 2>/dev/null | grep -q "is running" && break; sleep 0.2; done
lpstat -p PDF >/dev/null 2>&1 || lpadmin -p PDF -E -v cups-pdf:/ -P /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd
cupsenable PDF
cupsaccept PDF
lpadmin -d PDF
lpstat -d
