#!/bin/bash
# Starts the card terminal stand-ins: one socat pseudo-terminal per terminal, whose other side is
# the EDC peer (Program.vb). The register opens the ports named by My.Settings.PortBCA /
# PortMandiri / PortPTM: /tmp/quadeto-edc-bca, /tmp/quadeto-edc-mandiri, /tmp/quadeto-edc-ptm.
# Usage: bash stubs/EDC/start.sh [--limit N]   (idempotent; logs /tmp/quadeto-edc-*.log)
set -e
HERE="$(cd "$(dirname "$0")" && pwd)"
OUT=/tmp/quadeto-EDC
command -v socat >/dev/null || { echo "socat is not installed (apt-get install socat)"; exit 1; }
dotnet build "$HERE/EDC.vbproj" -c Release -nologo -v q -p:BaseIntermediateOutputPath=$OUT/obj/ -p:OutputPath=$OUT/bin/ >$OUT.build.log 2>&1 \
  || { grep -E "error" $OUT.build.log | sort -u; exit 1; }
for BANK in bca mandiri ptm; do
  PID=/tmp/quadeto-edc-$BANK.pid
  if ! ([ -f $PID ] && kill -0 "$(cat $PID)" 2>/dev/null); then
    nohup socat pty,raw,echo=0,link=/tmp/quadeto-edc-$BANK \
      EXEC:"dotnet $OUT/bin/EDC.dll --bank $BANK $*" >/tmp/quadeto-edc-$BANK.log 2>&1 &
    echo $! > $PID
  fi
done
bash "$HERE/../MonoConfig/setup.sh" >/dev/null
for i in $(seq 1 20); do [ -e /tmp/quadeto-edc-ptm ] && break; sleep 0.25; done
echo "(run the program with MONO_CFG_DIR=/tmp/quadeto-monocfg, see stubs/MonoConfig/setup.sh)"
echo "EDC stand-ins on /tmp/quadeto-edc-bca, /tmp/quadeto-edc-mandiri, /tmp/quadeto-edc-ptm"
echo "stop: kill \$(cat /tmp/quadeto-edc-*.pid)"
