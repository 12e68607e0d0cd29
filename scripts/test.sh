#!/usr/bin/env bash
# Installiert, was fehlt, startet die Server, baut alles und führt die Tests unter Mono und
# Xvfb aus. Die Ergebnisse stehen danach in tests/SynoNor.Tests/TestResults/ergebnis.trx.
set -uo pipefail
root=$(cd "$(dirname "$0")/.." && pwd)
bash "$root/scripts/setup.sh"
bash "$root/scripts/servers.sh"
export LANG=de_DE.UTF-8 MONO_IOMAP=all
rm -rf "$root/tests/SynoNor.Tests/TestResults"
# Ein Test, der länger als 5 Minuten hängt, bricht den Lauf ab und wird genannt; der ganze Lauf endet nach 30 Minuten.
timeout -k 1m 30m xvfb-run -a -s "-screen 0 1280x1024x24" dotnet test "$root/tests/SynoNor.Tests/SynoNor.Tests.vbproj" \
  --blame-hang-timeout 5m --blame-hang-dump-type none \
  --logger "trx;LogFileName=ergebnis.trx" --results-directory "$root/tests/SynoNor.Tests/TestResults"
