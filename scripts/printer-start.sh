#!/usr/bin/env bash
# Printer: Debian's CUPS with the cups-pdf printer "PDF" as the default. Pages land as PDF files
# under ~/PDF of the user who prints (cups-pdf's `Out` in /etc/cups/cups-pdf.conf).
set -euo pipefail
export DEBIAN_FRONTEND=noninteractive
need=()
for p in cups printer-driver-cups-pdf; do
  dpkg -s "$p" >/dev/null 2>&1 || need+=("$p")
done
if [ ${#need[@]} -gt 0 ]; then
  apt-get update -qq
  apt-get install -y -qq "${need[@]}" >/dev/null
fi
running() { lpstat -r 2>/dev/null | grep -qx "scheduler is running"; }
if ! running; then
  service cups start >/dev/null 2>&1 || cupsd
  for i in $(seq 1 30); do running && break; sleep 1; done
fi
running
lpstat -p PDF >/dev/null 2>&1 || lpadmin -p PDF -v cups-pdf:/ -E -P /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd
lpadmin -d PDF
