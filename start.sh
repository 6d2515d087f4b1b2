#!/usr/bin/env bash
# Starts one program as its users start it, with what it needs from stubs/ (see README.md):
#   ./start.sh 001|003|004|007 [arguments for the program]
# The stand-in label folder and driver folder are made once under $SAMPLE (default ~/D5500).
set -euo pipefail
# A file argument goes on as an absolute path, as Windows hands it from a file association or dialog.
for a in "$@"; do [ -f "$a" ] && a=$(realpath "$a"); set -- "$@" "$a"; shift; done
cd "$(dirname "$0")"
case "${1:-}" in
    001) exe=001_CarrierSetup/src/bin/Debug/CarrierSetup.exe ;;
    003) exe=003_CLP5500/src/bin/Debug/CLP5500.exe ;;
    004) exe=004_AircargoLabelDbUpdate/src/bin/Debug/AircargoLabelDbUpdate.exe ;;
    007) exe=007_ForwarderSetup/src/bin/Debug/ForwarderSetup.exe ;;
    *) echo "usage: $0 001|003|004|007 [arguments]" >&2; exit 2 ;;
esac
shift
sample=${SAMPLE:-$HOME/D5500}
dotnet build All.slnx -nologo -v q >/dev/null
[ -d "$sample/D5500LB" ] || bash stubs/LabelSoftware/make-sample.sh "$sample/D5500LB" "$sample/windir"
sh stubs/printers.sh
export MONO_IOMAP=all LANG=ja_JP.SJIS windir="$sample/windir"
if [ -z "${DISPLAY:-}" ]; then exec xvfb-run -a mono "$exe" "$@"; fi
exec mono "$exe" "$@"
