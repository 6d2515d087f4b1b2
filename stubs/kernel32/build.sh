#!/bin/sh
# Builds the kernel32 stand-in (kernel32.c) into libkernel32.so with the machine's gcc.
# Usage: build.sh [OUTDIR]   (default: bin/ beside this script). Rebuilds only when the
# source is newer than the library.
dir=$(cd "$(dirname "$0")" && pwd)
out=${1:-$dir/bin}
mkdir -p "$out" || exit 1
if [ ! -f "$out/libkernel32.so" ] || [ "$dir/kernel32.c" -nt "$out/libkernel32.so" ]; then
    gcc -shared -fPIC -O2 -Wall -o "$out/libkernel32.so" "$dir/kernel32.c" || exit 1
fi
