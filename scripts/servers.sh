#!/usr/bin/env bash
# Startet die Server, die Programm und Tests auf diesem Rechner brauchen (alle nur auf
# 127.0.0.1): Firebird 3, MariaDB mit der Shop-Datenbank. Schon laufende werden nicht neu
# gestartet.
set -uo pipefail
root=$(cd "$(dirname "$0")/.." && pwd)
wait_port() { for _ in $(seq 1 60); do (echo > /dev/tcp/127.0.0.1/$1) 2>/dev/null && return 0; sleep 0.5; done; echo "Port $1 antwortet nicht" >&2; return 1; }
up() { (echo > /dev/tcp/127.0.0.1/$1) 2>/dev/null; }

up 3050 || { /usr/sbin/fbguard -daemon -forever; wait_port 3050; }
if ! up 3306; then
  mkdir -p /run/mysqld && chown mysql:mysql /run/mysqld
  (mysqld_safe --user=mysql --bind-address=127.0.0.1 > /tmp/mysqld_safe.log 2>&1 &)
  wait_port 3306
fi
# Shop-Datenbank "shop" (Benutzer shop/shop) aus stubs/shop/shop.sql, nur beim ersten Mal.
if ! mysql -uroot -e "use shop" 2>/dev/null; then
  mysql -uroot -e "CREATE DATABASE shop CHARACTER SET utf8mb4; CREATE USER IF NOT EXISTS 'shop'@'localhost' IDENTIFIED BY 'shop'; CREATE USER IF NOT EXISTS 'shop'@'127.0.0.1' IDENTIFIED BY 'shop'; GRANT ALL ON shop.* TO 'shop'@'localhost'; GRANT ALL ON shop.* TO 'shop'@'127.0.0.1';"
  mysql -uroot shop < "$root/stubs/shop/shop.sql"
fi

# Stand-in für den Webserver des Herstellers (www.softwarehaus.example: Versionsprüfung,
# Änderungsliste, Fernwartung): nginx auf 127.0.0.1:443 (https) mit den Dateien aus stubs/vendor/www.
# Einstellungen des Rechners: selbst signiertes Zertifikat, dem das System und Mono vertrauen
# (update-ca-certificates), und der Hostname in /etc/hosts auf 127.0.0.1.
vendor=/var/lib/synonor-vendor
vendorhost=www.softwarehaus.example
if command -v nginx >/dev/null; then
  mkdir -p "$vendor/tmp"
  if [ ! -f "$vendor/zertifikat.pem" ]; then
    openssl req -x509 -newkey rsa:2048 -nodes -days 3650 -subj "/CN=$vendorhost" \
      -addext "subjectAltName=DNS:$vendorhost" -keyout "$vendor/schluessel.pem" -out "$vendor/zertifikat.pem" 2>/dev/null
  fi
  if ! cmp -s "$vendor/zertifikat.pem" /usr/local/share/ca-certificates/synonor-vendor.crt; then
    cp "$vendor/zertifikat.pem" /usr/local/share/ca-certificates/synonor-vendor.crt
    update-ca-certificates >/dev/null 2>&1
  fi
  grep -qE "^127\.0\.0\.1[[:space:]].*\b$vendorhost\b" /etc/hosts || echo "127.0.0.1 $vendorhost" >> /etc/hosts
  if ! up 443; then
    sed -e "s#@WWW@#$root/stubs/vendor/www#" -e "s#@STATE@#$vendor#" "$root/stubs/vendor/nginx.conf" > "$vendor/nginx.conf"
    nginx -c "$vendor/nginx.conf" && wait_port 443
  fi
fi

# SMTP-Senke (Mail-Seite, Testmail, Fehlermails): aiosmtpd auf 127.0.0.1:2525, legt jede Mail
# als Datei im Maildir /tmp/synonor-mail/new ab.
mkdir -p /tmp/synonor-mail/new /tmp/synonor-mail/cur /tmp/synonor-mail/tmp
if ! up 2525; then
  (/usr/bin/python3 -m aiosmtpd -n -l 127.0.0.1:2525 -c aiosmtpd.handlers.Mailbox /tmp/synonor-mail > /tmp/synonor-smtp.log 2>&1 &)
  wait_port 2525
fi

# Shopverbindung: FTP-Server (2121, Benutzer shop/shop) auf dem Dokumentenordner des Shops, der
# Shop-Stand-in (8080, Datenbank shop, derselbe Ordner) und ein SSH-Server (2222, Benutzer
# synonor/synonor, nur Weiterleitung zu 127.0.0.1:3306) für den MySQL-Tunnel.
shopordner=/var/lib/synonor-shop
mkdir -p "$shopordner"
if ! up 2121; then
  (setsid /usr/bin/python3 -m pyftpdlib -i 127.0.0.1 -p 2121 -w -d "$shopordner" -u shop -P shop > /tmp/synonor-ftp.log 2>&1 &)
  wait_port 2121
fi
if ! up 8080; then
  standin="$root/stubs/ShopStandIn/bin/Debug/net48/ShopStandIn.exe"
  [ -f "$standin" ] || dotnet build "$root/stubs/ShopStandIn/ShopStandIn.vbproj" -v q -nologo > /dev/null
  (setsid mono "$standin" 8080 shop "$shopordner" > /tmp/synonor-shop-standin.log 2>&1 &)
  wait_port 8080
fi
if ! up 2222; then
  id synonor > /dev/null 2>&1 || useradd -M -d /nonexistent -s /usr/sbin/nologin synonor
  echo 'synonor:synonor' | chpasswd
  mkdir -p /var/lib/synonor-ssh /run/sshd
  [ -f /var/lib/synonor-ssh/ssh_host_ed25519_key ] || ssh-keygen -q -t ed25519 -N '' -f /var/lib/synonor-ssh/ssh_host_ed25519_key
  /usr/sbin/sshd -f /dev/null -p 2222 -h /var/lib/synonor-ssh/ssh_host_ed25519_key -o ListenAddress=127.0.0.1 \
    -o PidFile=/var/lib/synonor-ssh/sshd.pid -o PasswordAuthentication=yes -o AllowUsers=synonor \
    -o AllowTcpForwarding=local -o PermitOpen=127.0.0.1:3306 -o X11Forwarding=no -o PermitTTY=no
  wait_port 2222
fi
