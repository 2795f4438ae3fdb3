#!/bin/sh
# Printer for File > Print: starts cupsd when it is not running and adds the cups-pdf printer
# "PDF" when missing (PrintDocument.Print() then writes a PDF into ~/PDF/). Run as root; safe to
# run again. Needs the Debian packages cups, cups-bsd and printer-driver-cups-pdf.
set -e
running() { [ "$(lpstat -r 2>/dev/null)" = "scheduler is running" ]; }
if ! running; then
    cupsd
    i=0
    until running; do
        i=$((i + 1)); [ "$i" -le 50 ] || { echo "cupsd did not start" >&2; exit 1; }
        sleep 0.1
    done
fi
if ! lpstat -p PDF >/dev/null 2>&1; then
    lpadmin -p PDF -v cups-pdf:/ -E -P /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd
fi
