#!/usr/bin/env bash
# Installs, once, what Debian must provide for building, testing and running the program.
set -euo pipefail
packages="mono-complete xvfb xauth gcc cups cups-bsd printer-driver-cups-pdf xchm xdg-utils dillo fonts-liberation"
missing=""
for p in $packages; do
  dpkg -s "$p" >/dev/null 2>&1 || missing="$missing $p"
done
if [ -n "$missing" ]; then
  apt-get update
  DEBIAN_FRONTEND=noninteractive apt-get install -y --no-install-recommends $missing
fi
