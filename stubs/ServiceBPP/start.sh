#!/bin/bash
# Starts the ServiceBPP stand-in (SOAP on 127.0.0.1:18082) in the background; idempotent.
# Usage: bash stubs/ServiceBPP/start.sh    (state file /tmp/quadeto-bpp.txt, log /tmp/quadeto-ServiceBPP.log)
set -e
HERE="$(cd "$(dirname "$0")" && pwd)"
OUT=/tmp/quadeto-ServiceBPP
dotnet build "$HERE/ServiceBPP.vbproj" -c Release -nologo -v q -p:BaseIntermediateOutputPath=$OUT/obj/ -p:OutputPath=$OUT/bin/ >$OUT.build.log 2>&1 \
  || { grep -E "error" $OUT.build.log | sort -u; exit 1; }
if ! ([ -f $OUT.pid ] && kill -0 "$(cat $OUT.pid)" 2>/dev/null); then
  nohup dotnet $OUT/bin/ServiceBPP.dll "$@" >$OUT.log 2>&1 &
  echo $! > $OUT.pid
fi
for i in $(seq 1 40); do
  (exec 3<>/dev/tcp/127.0.0.1/18082) 2>/dev/null && break
  sleep 0.25
done
(exec 3<>/dev/tcp/127.0.0.1/18082) 2>/dev/null || { echo "stand-in did not start; see $OUT.log"; exit 1; }
echo "ServiceBPP stand-in on http://127.0.0.1:18082/ ; log $OUT.log ; stop: kill \$(cat $OUT.pid)"
