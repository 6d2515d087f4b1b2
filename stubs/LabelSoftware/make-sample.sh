#!/usr/bin/env bash
# Makes a fresh stand-in of the label software's install folder and of the printer driver's
# folder (the one the start commands name as windir):
#   make-sample.sh TARGET [WINDIR_TARGET]
# TARGET gets D5500llb.exe (compiled from D5500llb.cs), Logo\*.ldt (small PNG images),
# Form\*.frm (blank forms), LabelP.mdb and lblSAVE.mdb (SQLite files made from
# 006_CALPSLibrary/src/LabelP.sql and sample-rows.sql). WINDIR_TARGET (default: a folder
# "windir" beside TARGET) gets D5500DRV.ini. Needs mono (mcs), sqlite3 and python3.
set -euo pipefail
here=$(cd "$(dirname "$0")" && pwd)
schema="$here/../../006_CALPSLibrary/src/LabelP.sql"
[ $# -ge 1 ] || { echo "usage: $0 TARGET [WINDIR_TARGET]" >&2; exit 2; }
target=$1
windir=${2:-$(dirname "$target")/windir}

mkdir -p "$target" "$windir"
rm -rf "$target/Logo" "$target/Form"
rm -f "$target/LabelP.mdb" "$target/lblSAVE.mdb" "$target/D5500llb.exe" "$target/D5500llb.log"
mkdir -p "$target/Logo" "$target/Form"

mcs -nologo -target:winexe -r:System.Windows.Forms -r:System.Drawing \
    -out:"$target/D5500llb.exe" "$here/D5500llb.cs"

for db in LabelP.mdb lblSAVE.mdb; do
    cat "$schema" "$here/sample-rows.sql" | sqlite3 -bail "$target/$db"
done

# The forms named in MST_フォーム (blank placeholders).
for f in ABCC1 ABCC2 ABCC3 ABCM1 ABCM2 ABCH1 ABCH2 ABCH3 XYZC1 XYZC2 XYZM1 XYZH1 XYZH2; do
    : > "$target/Form/$f.frm"
done

# One logo per carrier of the driver file: a 64x32 PNG in the carrier's colour.
python3 - "$target/Logo" <<'EOF'
import struct, sys, zlib
def png(path, rgb, w=64, h=32):
    def chunk(kind, data):
        return struct.pack(">I", len(data)) + kind + data + struct.pack(">I", zlib.crc32(kind + data) & 0xffffffff)
    row = b"\0" + bytes(rgb) * w
    with open(path, "wb") as f:
        f.write(b"\x89PNG\r\n\x1a\n" + chunk(b"IHDR", struct.pack(">IIBBBBB", w, h, 8, 2, 0, 0, 0))
                + chunk(b"IDAT", zlib.compress(row * h)) + chunk(b"IEND", b""))
for name, rgb in {"JL131": (200, 0, 0), "NH205": (0, 60, 160), "CX160": (0, 100, 90),
                  "KE180": (80, 150, 220), "LH020": (240, 180, 0)}.items():
    png(sys.argv[1] + "/" + name + ".ldt", rgb)
EOF

# [AIRLINE] TwoLetter=ThreeCode,Logo  [AIRLINECODE] ThreeCode=TwoLetter,Logo
# [Distination] colour=BackColor,ForeColor
cat > "$windir/D5500DRV.ini" <<'EOF'
[AIRLINE]
JL=131,JL131
NH=205,NH205
CX=160,CX160
KE=180,KE180
LH=020,LH020

[AIRLINECODE]
131=JL,JL131
205=NH,NH205
160=CX,CX160
180=KE,KE180
020=LH,LH020

[Distination]
RED=001,0
BLUE=002,1
GREEN=003,0
YELLOW=004,0
PINK=005,0
EOF
echo "label folder: $target  driver folder (windir): $windir"
