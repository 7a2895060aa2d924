#!/bin/bash
# Printer stand-in. The program prints the sheet (Print Preview) and the graphs (ImagePrinter) on
# the default printer, and this machine has none. This starts the CUPS server and adds a cups-pdf
# queue named PDF as the default printer, so each printed job lands as a PDF file in $HOME/PDF.
# Needs Debian's cups and printer-driver-cups-pdf; run it as root.
set -e
pgrep -x cupsd >/dev/null || cupsd
for i in $(seq 50); do lpstat -r 2>/dev/null | grep -q "is running" && break; sleep 0.2; done
lpadmin -p PDF -E -v cups-pdf:/ -P /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd
lpadmin -d PDF
