#!/usr/bin/env bash
# Stand-in for a printer: the program prints and previews through System.Drawing.Printing, which
# Mono hands to CUPS and which fails with no printer installed. This starts cupsd (Debian's cups)
# when it is not running and adds the queue PDF on the cups-pdf driver (printer-driver-cups-pdf)
# as the default printer. Every page printed to it becomes a PDF file in
# /var/spool/cups-pdf/<user name>/ (e.g. /var/spool/cups-pdf/root/). Run as root; safe to run again.
set -euo pipefail

if ! lpstat -r 2>/dev/null | grep -qx "scheduler is running"; then
    mkdir -p /run/cups
    /usr/sbin/cupsd
    for _ in $(seq 1 50); do
        lpstat -r 2>/dev/null | grep -qx "scheduler is running" && break
        sleep 0.2
    done
fi

# One output folder per user, whatever the user's home is.
sed -i 's|^#\?Out .*|Out /var/spool/cups-pdf/${USER}|' /etc/cups/cups-pdf.conf

if ! lpstat -p PDF >/dev/null 2>&1; then
    lpadmin -p PDF -v cups-pdf:/ -E -m lsb/usr/cups-pdf/CUPS-PDF_opt.ppd
fi
lpadmin -d PDF
lpstat -d
