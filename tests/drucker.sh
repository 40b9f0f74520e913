#!/bin/bash
# Startet CUPS und richtet cups-pdf als Standarddrucker "PDF" ein (Ausgabe in ~/PDF), damit
# Mono beim Drucken einen Drucker findet.
lpstat -r 2>/dev/null | grep -q "is running" || { /usr/sbin/cupsd || exit 1; sleep 2; }
if ! lpstat -p PDF >/dev/null 2>&1; then
  lpadmin -p PDF -v cups-pdf:/ -E -P /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd 2>/dev/null || exit 1
fi
lpadmin -d PDF
