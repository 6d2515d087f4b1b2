#!/bin/sh
# Stand-in for the label printers installed on Windows (the LX-D5500 printer drivers the
# program looks for in PrinterSettings.InstalledPrinters). Mono lists the CUPS queues, so this
# starts cupsd (as root) when it is not running and adds one queue per driver name:
#   Canon_LX-D5500(NE)  matches "*LX-D5500(NE)*" (type 1)
#   Canon_LX-D5500      matches only "*LX-D5500*" (type 2)
# CUPS names hold no spaces, so no queue can match "*LX 760*".
# Each queue is raw and writes to file:///dev/null (allowed without FileDevice Yes); CUPS keeps
# a job's data in /var/spool/cups/d<job>-001 and `lpstat -W completed -o` lists done jobs.
# Safe to run again: only what is missing is started or added.

QUEUES='Canon_LX-D5500(NE) Canon_LX-D5500'

if ! LC_ALL=C lpstat -r 2>/dev/null | grep -q 'is running'; then
    if [ "$(id -u)" -ne 0 ]; then
        echo "printers.sh: cupsd is not running; run this script as root" >&2
        exit 1
    fi
    mkdir -p /run/cups
    cupsd || exit 1
    i=0
    until LC_ALL=C lpstat -r 2>/dev/null | grep -q 'is running'; do
        i=$((i + 1))
        if [ $i -gt 50 ]; then
            echo "printers.sh: cupsd did not start" >&2
            exit 1
        fi
        sleep 0.2
    done
fi

for q in $QUEUES; do
    if ! lpstat -p "$q" >/dev/null 2>&1; then
        lpadmin -p "$q" -E -v file:///dev/null || exit 1
    fi
done
exit 0
