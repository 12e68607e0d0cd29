#!/usr/bin/env bash
# Installiert, was fehlt, startet die Server, baut das Programm, legt den Datenordner an und
# startet SynoNor (unter Xvfb, wenn kein Bildschirm da ist). Weitere Argumente gehen an das
# Programm, z.B. scripts/start.sh /L:ABC /D /A
set -euo pipefail
root=$(cd "$(dirname "$0")/.." && pwd)
bash "$root/scripts/setup.sh"
bash "$root/scripts/servers.sh"
dotnet build "$root/src/SynoNor.vbproj" -v q -nologo
bash "$root/scripts/install.sh"
export LANG=de_DE.UTF-8 MONO_IOMAP=all
cd "$root/src/bin/Debug/net48"
if [ -n "${DISPLAY:-}" ]; then exec mono SynoNor.exe "$@"; else exec xvfb-run -a -s "-screen 0 1280x1024x24" mono SynoNor.exe "$@"; fi
