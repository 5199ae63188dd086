#!/usr/bin/env bash
# A printer for the program's previews and printing: Debian's CUPS with the cups-pdf driver, one queue "PDF"
# set as the default. Mono's print preview (PrintPreviewDialog, PreviewPrintController) refuses to run with
# no printer installed ("No printers are installed"); printed jobs land as PDF files in the cups-pdf output
# folder (/var/spool/cups-pdf/ANONYMOUS, or ~/PDF of the printing user). Safe to run again.
set -euo pipefail

if ! dpkg -s cups printer-driver-cups-pdf >/dev/null 2>&1; then
  apt-get update -qq
  DEBIAN_FRONTEND=noninteractive apt-get install -y -qq --no-install-recommends cups printer-driver-cups-pdf >/dev/null
fi

running() { lpstat -r 2>/dev/null | grep -q "scheduler is running"; }
if ! running; then
  /usr/sbin/cupsd
  for _ in $(seq 1 50); do running && break; sleep 0.2; done
fi

if ! lpstat -p PDF >/dev/null 2>&1; then
  lpadmin -p PDF -E -v cups-pdf:/ -P /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd
fi
lpadmin -d PDF
cupsenable PDF
cupsaccept PDF
