#!/usr/bin/env bash
# Installiert aus den Debian-Paketen, was Bau, Tests und Programm brauchen (nur was fehlt).
set -euo pipefail
need=()
for p in mono-complete xvfb firebird3.0-server firebird3.0-utils mariadb-server python3-pyftpdlib python3-aiosmtpd openssh-server imagemagick; do
  dpkg -s "$p" >/dev/null 2>&1 || need+=("$p")
done
[ ${#need[@]} -eq 0 ] && exit 0
echo "firebird3.0-server shared/firebird/sysdba_password/first_install password masterkey" | debconf-set-selections
export DEBIAN_FRONTEND=noninteractive
apt-get update -q
apt-get install -y -q "${need[@]}"
