#!/usr/bin/env bash
# Installs the Debian packages that building, serving and testing need (run as root).
set -e
pkgs="mono-runtime mono-mcs mono-fastcgi-server4 libmono-system-web4.0-cil libmono-sqlite4.0-cil
  libmono-system-windows-forms4.0-cil nginx xvfb xauth xdotool curl"
missing=$(dpkg-query -W -f='${Status} ${Package}\n' $pkgs 2>&1 | grep -v '^install ok installed' || true)
[ -z "$missing" ] && exit 0
apt-get update -q
DEBIAN_FRONTEND=noninteractive apt-get install -y -q --no-install-recommends $pkgs
