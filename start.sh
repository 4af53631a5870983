#!/bin/sh
# Starts QuattroWrite36 with the stand-ins from stubs/: the unit stand-in behind a pty linked as
# COM3 in the program's Data folder (its NV memory in stubs/bin/unit-nv.bin), the cable shim preloaded,
# the command interpreter and flash utility stand-ins as ComSpec and on PATH.
# Arguments: the unit's MODEL TYPE FWVERSION (default D160 HS 0.8.6).
set -e
top=$(cd "$(dirname "$0")" && pwd)
sh "$top/stubs/build.sh"
dotnet build -nologo -v q "$top/src"
cd "$top/src/bin/Debug/net48/Data"
socat pty,raw,echo=0,link=COM3 SYSTEM:"mono $top/stubs/bin/Unit.exe $top/stubs/bin/unit-nv.bin ${1:-D160} ${2:-HS} ${3:-0.8.6}" &
trap "kill $!" EXIT
sleep 1
[ -n "$DISPLAY" ] || x="xvfb-run -a"
ComSpec=$top/stubs/cmd PATH=$top/stubs:$top/stubs/bin:$PATH MONO_IOMAP=all LD_PRELOAD=$top/stubs/bin/cable.so $x mono ../QuattroWrite36.exe
