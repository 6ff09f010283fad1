#!/usr/bin/env bash
# Stand-in for a printer: Debian's CUPS with its PDF printer ("PDF", the default). Mono's printing
# (print, preview, page setup) needs an installed printer; a job becomes a PDF file in ~/PDF.
# Does nothing when cupsd or the cups-pdf backend is missing.
command -v cupsd >/dev/null 2>&1 || exit 0
[ -e /usr/lib/cups/backend/cups-pdf ] || exit 0
pgrep -x cupsd >/dev/null 2>&1 || cupsd
for i in $(seq 1 50); do lpstat -r >/dev/null 2>&1 && break; sleep 0.2; done
if ! lpstat -p PDF >/dev/null 2>&1; then
  lpadmin -p PDF -v cups-pdf:/ -m lsb/usr/cups-pdf/CUPS-PDF_opt.ppd -E && lpadmin -d PDF
fi
exit 0
