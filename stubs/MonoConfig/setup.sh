#!/bin/bash
# Builds the Mono configuration directory the program runs with under the stand-ins:
#   MONO_CFG_DIR=/tmp/quadeto-monocfg mono QuadeTo.exe
# It is /etc/mono plus two per-assembly configs: System (serial ports on pseudo-terminals, for
# stubs/EDC) and QuadeTo (usbcr.dll -> the cash drawer stand-in of stubs/CashDrawer).
# Usage: bash stubs/MonoConfig/setup.sh [path of libusbcr.so]   (idempotent)
set -e
HERE="$(cd "$(dirname "$0")" && pwd)"
CFG=/tmp/quadeto-monocfg
USBCR=${1:-/tmp/quadeto-usbcr/libusbcr.so}
MONOLIB=$(dirname "$(ls /usr/lib/libMonoPosixHelper.so /usr/lib/*/libMonoPosixHelper.so 2>/dev/null | head -1)")
mkdir -p $CFG/mono
for f in /etc/mono/*; do ln -sfn "$f" "$CFG/mono/$(basename "$f")"; done
mkdir -p $CFG/mono/assemblies/System $CFG/mono/assemblies/QuadeTo
sed "s#@MONOLIB@#$MONOLIB#g" "$HERE/assemblies/System/System.config" > $CFG/mono/assemblies/System/System.config
sed "s#@USBCR@#$USBCR#g" "$HERE/assemblies/QuadeTo/QuadeTo.config" > $CFG/mono/assemblies/QuadeTo/QuadeTo.config
echo "Mono config for the stand-ins in $CFG (run: MONO_CFG_DIR=$CFG mono QuadeTo.exe)"
