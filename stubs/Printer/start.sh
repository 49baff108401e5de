#!/bin/bash
# Receipt printer stand-in: the program prints its receipts (modPrintStruk through each form's
# PrintDocument) to My.Settings.PrinterCashier. This starts Debian's CUPS and adds a PDF queue
# named QuadeToPDF (cups-pdf); each receipt becomes a PDF in ~/PDF of the printing user.
# Set Option Printer -> Printer Cashier (My.Settings.PrinterCashier) to QuadeToPDF.
# Usage: bash stubs/Printer/start.sh   (idempotent; needs cups-daemon cups-client printer-driver-cups-pdf)
set -e
NAME=${1:-QuadeToPDF}
for p in cupsd lpadmin; do command -v $p >/dev/null || [ -x /usr/sbin/$p ] || { echo "CUPS is not installed (apt-get install cups-daemon cups-client printer-driver-cups-pdf)"; exit 1; }; done
PPD=$(ls /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd 2>/dev/null || true)
[ -n "$PPD" ] || { echo "cups-pdf is not installed (apt-get install printer-driver-cups-pdf)"; exit 1; }
pgrep -x cupsd >/dev/null || /usr/sbin/cupsd
for i in $(seq 1 20); do lpstat -r 2>/dev/null | grep -q "is running" && break; sleep 0.25; done
if ! lpstat -p "$NAME" >/dev/null 2>&1; then
  /usr/sbin/lpadmin -p "$NAME" -E -v cups-pdf:/ -P "$PPD" 2>/dev/null
fi
lpstat -p "$NAME"
echo "receipts print to PDF files in \$HOME/PDF (My.Settings.PrinterCashier = $NAME)"
