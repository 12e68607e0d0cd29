#!/usr/bin/env bash
# Legt den Datenordner des Programms an (Standard: /usr/share/Allerex/SynoNor, der
# CommonApplicationData-Ordner unter Mono; anderer Ordner über SYNONOR_DATA), mit den Ordnern in
# jeder Schreibweise, die der Code benutzt, den Firebird-Datenbanken auf dem lokalen Server
# (Hauptdatenbank und leere Lieferantenvorlage aus src/Datenbank/*.sql), der INI für den
# Serverbetrieb und den PHP-Dateien, die die FTP-Seite hochlädt. Vorhandene Datenbanken bleiben.
set -euo pipefail
root=$(cd "$(dirname "$0")/.." && pwd)
data=${SYNONOR_DATA:-/usr/share/Allerex/SynoNor}
for d in Datenbank DATENBANK Protokoll PROTOKOLL Lizenz Statistik PHPSkripte TEMP_ARTIKEL; do mkdir -p "$data/$d"; done

make_db() { # $1 Datei, $2 Schema
  [ -f "$1" ] && return 0
  { echo "CREATE DATABASE 'localhost:$1' USER 'SYSDBA' PASSWORD 'masterkey';"; cat "$2"; } > "$data/.schema.sql"
  isql-fb -q -i "$data/.schema.sql"
  rm -f "$data/.schema.sql"
}
make_db "$data/Datenbank/SynoNor.FDB" "$root/src/Datenbank/SynoNor.sql"
make_db "$data/DATENBANK/BLANKOLIEFERANT.FDB" "$root/src/Datenbank/BLANKOLIEFERANT.sql"

printf '[Database]\r\nFBServer=localhost\r\nDATABASEALIAS=%s\r\n' "$data/Datenbank/SynoNor.FDB" > "$data/Datenbank/SynoNor.INI"
if [ -d "$root/src/PHPSkripte" ]; then cp -f "$root/src/PHPSkripte/"*.php "$data/PHPSkripte/"; fi
echo "Datenordner: $data"
