#!/bin/bash
# Makes the POS bill printer available: starts the CUPS scheduler when it is not running and adds
# the cups-pdf queue "PDF" (the printer name seeded for POS101) when it is missing. Mono's
# System.Drawing.Printing lists CUPS queues as PrinterSettings.InstalledPrinters (through libcups)
# and prints to them; cups-pdf writes each job as a PDF into ~/PDF of the user who printed.
# Prints nothing on success.
set -e
running() { lpstat -r 2>/dev/null | grep -qx "scheduler is running"; }
running || cupsd
for i in 1 2 3 4 5 6 7 8 9 10; do running && break; sleep 0.5; done
if ! lpstat -p PDF >/dev/null 2>&1; then
  lpadmin -p PDF -E -v cups-pdf:/ -P /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd 2>/dev/null
fi
