#!/bin/sh
# Builds the stand-ins into stubs/bin: the unit (Unit.exe), the flash utility (FL7_119.exe) and the
# cable's modem-line shim (cable.so).
set -e
cd "$(dirname "$0")"
dotnet build -nologo -v q unit -o bin
dotnet build -nologo -v q fl7 -o bin
chmod +x bin/*.exe
gcc -shared -fPIC -o bin/cable.so cable.c -ldl
