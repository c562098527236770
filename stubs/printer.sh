#!/bin/sh
# Stand-in for a printer: a local CUPS server (Debian's cups) with a PDF queue (printer-driver-cups-pdf).
pgrep -x cupsd >/dev/null || cupsd
lpstat -v 2>/dev/null | grep -q cups-pdf: || lpadmin -p PDF -E -v cups-pdf:/ -P /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd -o printer-is-shared=false && lpadmin -d PDF
