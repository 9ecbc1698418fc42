#!/bin/bash
# Builds THERMOLOG and starts it from its output folder, where socat joins COM1 (port index 0, the
# default) to the logger stand-in holding the records of stubs/sample.txt.
set -euo pipefail
cd "$(dirname "$0")"
dotnet build src/THERMOLOGVB.vbproj
dotnet build stubs/logger/Logger.vbproj
gcc -shared -fPIC -o stubs/modemlines.so stubs/modemlines.c -ldl
root=$PWD
cd src/bin/Debug/net48
socat pty,raw,echo=0,link=COM1 "EXEC:mono $root/stubs/logger/bin/Debug/net48/Logger.exe $root/stubs/sample.txt" &
line=$!
trap 'kill $line' EXIT
sleep 1
display=()
[ -n "${DISPLAY:-}" ] || display=(xvfb-run -a)
LD_PRELOAD="$root/stubs/modemlines.so" MONO_IOMAP=all "${display[@]}" mono THERMOLOGVB.exe
