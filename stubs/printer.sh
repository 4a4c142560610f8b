#!/usr/bin/env bash
# A printer for this machine (a device: plain stand-in). Debian's CUPS with the cups-pdf backend
# gives a print queue, MT1050_PDF, that writes each job as a PDF file; Mono's printing reaches it.
set -e
pgrep -x cupsd >/dev/null || cupsd
for i in $(seq 20); do lpstat -r >/dev/null 2>&1 && break; sleep 0.5; done
lpstat -v MT1050_PDF >/dev/null 2>&1 ||
  lpadmin -p MT1050_PDF -v cups-pdf:/ -P /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd -E 2>/dev/null
