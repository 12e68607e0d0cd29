#!/usr/bin/env bash
# Installiert aus den Debian-Paketen, was Bau, Tests und Programm brauchen (nur was fehlt).
set -euo pipefail
need=()
for p in locales mono-complete xvfb libxtst6 firebird3.0-server firebird3.0-utils mariadb-server python3-pyftpdlib python3-aiosmtpd openssh-server imagemagick nginx; do
  dpkg -s "$p" >/dev/null 2>&1 || need+=("$p")
done
if [ ${#need[@]} -gt 0 ]; then
  echo "firebird3.0-server shared/firebird/sysdba_password/first_install password masterkey" | debconf-set-selections
  export DEBIAN_FRONTEND=noninteractive
  apt-get update -q
  apt-get install -y -q "${need[@]}"
fi
# Deutsche Ländereinstellung der C-Bibliothek: damit ist Mono's Encoding.Default UTF-8 (sonst
# ASCII, und Umlaute gehen auf dem Weg zu Firebird mit Zeichensatz NONE verloren).
if ! locale -a 2>/dev/null | grep -qi '^de_DE.utf8$'; then
  sed -i 's/^# *de_DE.UTF-8 UTF-8/de_DE.UTF-8 UTF-8/' /etc/locale.gen
  locale-gen >/dev/null
fi
