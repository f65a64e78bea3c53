#!/bin/sh
# Builds ZalneVio GPSxl8r if needed, puts the translation table where the program reads it, and
# starts it under Mono (under Xvfb when there is no display).
set -e
cd "$(dirname "$0")"
exe=src/bin/Debug/net48/ZalneVio.exe
[ -f "$exe" ] || dotnet build src/ZalneVio.vbproj -v q
table="${XDG_CONFIG_HOME:-$HOME/.config}/ZalneVio/ZalneVio GPSxl8r/1.0.0"
[ -f "$table/Default.txt" ] || { mkdir -p "$table"; cp src/Default.txt "$table/"; }
export PATH="$PWD/stubs:$PATH" MONO_IOMAP=all
if [ -n "$DISPLAY" ]; then exec mono "$exe" "$@"; else exec xvfb-run -a mono "$exe" "$@"; fi
