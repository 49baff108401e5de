#!/bin/bash
# Starts the ServiceVMS stand-in (SOAP on 127.0.0.1:18081) in the background; idempotent.
# Usage: bash stubs/ServiceVMS/start.sh    (state file /tmp/quadeto-vms.txt, log /tmp/quadeto-ServiceVMS.log)
set -e
HERE="$(cd "$(dirname "$0")" && pwd)"
OUT=/tmp/quadeto-ServiceVMS
dotnet build "$HERE/ServiceVMS.vbproj" -c Release -nologo -v q -p:BaseIntermediateOutputPath=$OUT/obj/ -p:OutputPath=$OUT/bin/ >$OUT.build.log 2>&1 \
  || { grep -E "error" $OUT.build.log | sort -u; exit 1; }
if ! ([ -f $OUT.pid ] && kill -0 "$(cat $OUT.pid)" 2>/dev/null); then
  nohup dotnet $OUT/bin/ServiceVMS.dll "$@" >$OUT.log 2>&1 &
  echo $! > $OUT.pid
fi
for i in $(seq 1 40); do
  (exec 3<>/dev/tcp/127.0.0.1/18081) 2>/dev/null && break
  sleep 0.25
done
(exec 3<>/dev/tcp/127.0.0.1/18081) 2>/dev/null || { echo "stand-in did not start; see $OUT.log"; exit 1; }
echo "ServiceVMS stand-in on http://127.0.0.1:18081/ ; log $OUT.log ; stop: kill \$(cat $OUT.pid)"
