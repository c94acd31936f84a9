#!/usr/bin/env bash
# Stand-in for the shop's Windows printers: CUPS with Debian's cups-pdf as the queue "PDF", made
# the default printer, so that what RalnoRex prints through System.Drawing.Printing (pre-bills,
# reprints, department slips on the Windows driver) comes out as a PDF file, one per job, in
# ~/PDF of the user who printed (/root/PDF for root). Installs the packages where they are
# missing, starts the CUPS scheduler where none runs, adds the queue where it is missing.
# Needs root. Run by .ci/run before the tests; by hand: sudo stubs/CupsPdf/setup.sh
set -u
need=""
for p in cups cups-client cups-bsd printer-driver-cups-pdf; do dpkg -s "$p" >/dev/null 2>&1 || need="$need $p"; done
if [ -n "$need" ]; then
  apt-get update -qq && DEBIAN_FRONTEND=noninteractive apt-get install -y -qq $need >/dev/null || exit 1
fi
running() { lpstat -r 2>/dev/null | grep -q "is running"; }
if ! running; then
  cupsd || exit 1
  for i in $(seq 20); do running && break; sleep 0.5; done
fi
if ! lpstat -p PDF >/dev/null 2>&1; then
  lpadmin -p PDF -E -v cups-pdf:/ -P /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd || exit 1
fi
lpstat -d 2>/dev/null | grep -q ": PDF$" || lpadmin -d PDF
cupsenable PDF; cupsaccept PDF
lpstat -p PDF -d
