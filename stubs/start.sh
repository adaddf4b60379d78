#!/bin/bash
# Starts the module as the call-recording client would: builds if needed, starts the database and the
# SQL Server stand-in under /tmp/mitavo (a second run reuses them), loads the schema and the demo rows
# into an empty database, makes the demo recordings, and runs the host stand-in under Mono.
# usage: bash stubs/start.sh [user id] [password]   (default: 1 admin)
root="$(cd "$(dirname "$0")/.." && pwd)"
cd "$root"
dotnet build MitaVo.sln -v q -nologo >/dev/null || { echo "build failed: dotnet build MitaVo.sln"; exit 1; }
bash stubs/db.sh start /tmp/mitavo/db stubs/demo.sql >/dev/null || exit 1
[ "$(id -u)" = 0 ] && bash stubs/printer.sh
for f in card1channel1/call1.WAV card1channel2/call2.WAV card2channel1/call3.WAV card1channel1/call4.WAV \
         card1channel2/call5.WAV card2channel1/call6.WAV card1channel1/call7.WAV card2channel1/call8.tif; do
    mkdir -p "/tmp/mitavo/records/Server1/$(dirname $f)"
    [ -f "/tmp/mitavo/records/Server1/$f" ] || echo "demo recording $f" > "/tmp/mitavo/records/Server1/$f"
done
MONO_IOMAP=all exec mono stubs/Host/bin/Debug/net48/Host.exe "$(cat /tmp/mitavo/db/conn)" "${1:-1}" "${2:-admin}"
