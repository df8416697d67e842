#!/usr/bin/env bash
# Installs from Debian's packages what the build, the tests and the program need, when missing.
set -u
pkgs=(curl mono-complete xvfb xauth xdotool xdg-utils putty-tools unixodbc odbc-mariadb mariadb-server imagemagick cups printer-driver-cups-pdf poppler-utils python3-aiosmtpd dovecot-pop3d)
need=()
for p in "${pkgs[@]}"; do dpkg -s "$p" >/dev/null 2>&1 || need+=("$p"); done
if [ ${#need[@]} -gt 0 ]; then
  apt-get update -qq && DEBIAN_FRONTEND=noninteractive apt-get install -y -qq "${need[@]}" >/dev/null || exit 1
fi
