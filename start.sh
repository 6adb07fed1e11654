#!/usr/bin/env bash
# Starts a program against the stand-in module: ./start.sh PART (002_AO ... 007_DIODILatched).
# It builds if needed, serves the program's COM port and module addresses, and runs the program
# under Mono; lines typed here change the module's inputs (di, ai, pulse: see the README).
set -euo pipefail
cd "$(dirname "$0")"
case "${1:-}" in
    002_AO | 004_DICounter) port=4 addresses=05 ;;
    003_ReadDIO | 005_DILatched | 007_DIODILatched) port=7 addresses=01 ;;
    006_DI) port=4 addresses="01 03" ;;
    *) echo "usage: $0 002_AO|003_ReadDIO|004_DICounter|005_DILatched|006_DI|007_DIODILatched" >&2; exit 2 ;;
esac
make -s -C stubs
dotnet build -v q --nologo "$1/src" >/dev/null
link=${TMPDIR:-/tmp}/dcon-com$port
export "DCON_COM$port=$link" LD_LIBRARY_PATH="$PWD/stubs${LD_LIBRARY_PATH:+:$LD_LIBRARY_PATH}"
stubs/module "$link" $addresses <&0 &
trap 'kill $!' EXIT
mono "$1"/src/bin/Debug/net48/*.exe
