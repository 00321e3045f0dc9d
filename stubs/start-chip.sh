#!/bin/bash
# Starts the chip stand-in behind a pseudo-terminal linked at /dev/ttyUSB0 (or the device named
# second). The first argument is its register map, stubs/Chip/default-map.txt when left out.
# Build the solution first; the stand-in runs until this script is stopped.
here="$(cd "$(dirname "$0")" && pwd)"
map="$(realpath "${1:-$here/Chip/default-map.txt}")"
exec socat "pty,raw,echo=0,link=${2:-/dev/ttyUSB0}" "EXEC:mono $here/Chip/bin/Debug/net48/Chip.exe $map"
