#!/usr/bin/env bash
# Stand-in for a printer: CUPS with its PDF printer as the default queue "PDF"; each job becomes
# a PDF file in /tmp/collec-pdf. Needs Debian's cups-daemon, cups-client, printer-driver-cups-pdf.
set -e
mkdir -p /tmp/collec-pdf && chmod 1777 /tmp/collec-pdf
sed -i 's|^#\?Out .*|Out /tmp/collec-pdf|' /etc/cups/cups-pdf.conf
pgrep -x cupsd >/dev/null || cupsd
for i in $(seq 1 40); do lpstat -r 2>/dev/null | grep -q "is running" && break; sleep 0.5; done
lpstat -v PDF >/dev/null 2>&1 || lpadmin -p PDF -v cups-pdf:/ -E -P /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd
lpadmin -d PDF
