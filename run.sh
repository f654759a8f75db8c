#!/bin/bash
# Starts VL Check Update here, with what it needs (see README.md):
#   ./run.sh              builds and starts the program, with sample updates on the FTP server
#   ./run.sh COMMAND...   runs COMMAND (the tests) with the same display, FTP server and settings
cd "$(dirname "$0")"
export LANG=es_AR.UTF-8 MONO_IOMAP=all PATH="$PWD/stubs:$PATH"
export VL_FTP_DIR=${VL_FTP_DIR:-$PWD/ftp} VL_FTP_PORT=${VL_FTP_PORT:-2121}
mkdir -p "$VL_FTP_DIR"
if [ -z "$DISPLAY" ]; then
    export DISPLAY=:99
    Xvfb :99 -screen 0 1024x768x24 >/dev/null 2>&1 &
    sleep 1
    trayer --edge top --align right --widthtype pixel --width 100 --height 32 >/dev/null 2>&1 &
fi
/usr/bin/python3 -m pyftpdlib -i 127.0.0.1 -p "$VL_FTP_PORT" -u vl -P vl -d "$VL_FTP_DIR" >/dev/null 2>&1 &
sleep 1
if [ $# -gt 0 ]; then exec "$@"; fi
dotnet build stubs/instalador >/dev/null || exit 1
for update in PRECIOS_20250301 PRECIOS_20250415 RUBROS_20241110; do
    cp stubs/instalador/bin/Debug/net48/Instalador.exe "$VL_FTP_DIR/$update.exe"
done
dotnet build src >/dev/null || exit 1
exec mono src/bin/Debug/net48/VLCheckUpdate.exe
