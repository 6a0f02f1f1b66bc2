#!/bin/sh
# Stand-in printer for File > Print and Print preview: these machines have no printer, so this
# installs Debian's cups and printer-driver-cups-pdf, starts cupsd when it isn't running, and adds
# a cups-pdf queue named PDF as the default printer. Printed pages land as PDF files in ~/PDF.
# Run once, as root, before printing.
set -e
if ! dpkg -s cups printer-driver-cups-pdf >/dev/null 2>&1; then
    apt-get update -qq
    DEBIAN_FRONTEND=noninteractive apt-get install -y -qq cups printer-driver-cups-pdf
fi
pgrep -x cupsd >/dev/null || cupsd
sleep 1
lpadmin -p PDF -v cups-pdf:/ -P /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd -E
lpadmin -d PDF
lpstat -d
