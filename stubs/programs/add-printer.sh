#!/bin/sh
# Stand-in for the printer a Windows desk has: Mono's print preview (Form4 YAZDIR) refuses to run
# without a default printer, so this starts CUPS (Debian's cups-daemon, cups-client) and adds the
# default queue "Yazici", which nothing is sent to (the preview only draws pages).
set -e
# cupsd may be starting or still stopping: wait until the scheduler runs, starting it whenever none is there
for i in $(seq 30); do
  lpstat -r 2>/dev/null | grep -q "scheduler is running" && break
  pgrep -x cupsd >/dev/null || cupsd
  sleep 1
done
lpstat -d 2>/dev/null | grep -q Yazici || { lpadmin -p Yazici -E -v ipp://localhost/printers/none; lpadmin -d Yazici; }
