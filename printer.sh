#!/usr/bin/env bash
# The printer stand-in: Debian's CUPS with a PDF queue named PDF as the default printer. A print
# ends as a PDF file in the PDF folder of the user's home (cups-pdf's default).
command -v cupsd >/dev/null || exit 0
pgrep -x cupsd >/dev/null || /usr/sbin/cupsd
for i in $(seq 50); do lpstat -r 2>/dev/null | grep -q "is running" && break; sleep 0.2; done
lpstat -p PDF >/dev/null 2>&1 || lpadmin -p PDF -v cups-pdf:/ -E -P /usr/share/ppd/cups-pdf/CUPS-PDF_noopt.ppd
lpadmin -d PDF
