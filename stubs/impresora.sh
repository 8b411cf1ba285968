#!/usr/bin/env bash
# STAND-IN for the shop's printer: a CUPS queue, IMPRESORA, that prints to /dev/null, so that
# the printer settings the program reads at start (paper sizes) exist. Needs Debian's cups.
pgrep -x cupsd >/dev/null || cupsd
for I in 1 2 3 4 5 6 7 8 9 10; do lpstat -r >/dev/null 2>&1 && break; sleep 1; done
lpstat -p IMPRESORA >/dev/null 2>&1 || lpadmin -p IMPRESORA -E -v file:///dev/null -m drv:///sample.drv/generic.ppd 2>/dev/null
lpadmin -d IMPRESORA
