#!/bin/bash
# Builds the usbcr.dll stand-in as a native library (/tmp/quadeto-usbcr/libusbcr.so, Native AOT)
# and the Mono config that maps usbcr.dll to it (stubs/MonoConfig/setup.sh).
# Drawer state: /tmp/quadeto-drawer-<ID> ("open N" / "closed N"); close the drawer again with
#   bash stubs/CashDrawer/start.sh --close [ID]
set -e
HERE="$(cd "$(dirname "$0")" && pwd)"
OUT=/tmp/quadeto-usbcr
if [ "$1" = "--close" ]; then
  F=${QT_DRAWER_DIR:-/tmp}/quadeto-drawer-${2:-0}
  N=$(awk '{print $2}' "$F" 2>/dev/null); echo "closed ${N:-0}" > "$F"; echo "drawer ${2:-0} closed"; exit 0
fi
if [ ! -f $OUT/libusbcr.so ] || [ -n "$(find "$HERE" -name '*.vb' -newer $OUT/libusbcr.so)" ]; then
  dotnet publish "$HERE/usbcr.vbproj" -c Release -r linux-x64 -nologo -v q -p:BaseIntermediateOutputPath=$OUT/obj/ -o $OUT >$OUT.build.log 2>&1 \
    || { grep -E "error" $OUT.build.log | sort -u; exit 1; }
fi
bash "$HERE/../MonoConfig/setup.sh" $OUT/libusbcr.so
echo "cash drawer stand-in: $OUT/libusbcr.so"
