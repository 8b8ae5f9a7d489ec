#!/usr/bin/env bash
# Installs the Debian packages the build, the programs and the tests need, where missing.
set -euo pipefail
packages="mono-runtime libmono-system-windows-forms4.0-cil libmono-system-runtime-serialization4.0-cil
  libmono-system-xml-linq4.0-cil libgdiplus xvfb gcc"
missing=""
for p in $packages; do
  dpkg -s "$p" >/dev/null 2>&1 || missing="$missing $p"
done
if [ -n "$missing" ]; then
  sudo=""; [ "$(id -u)" = 0 ] || sudo=sudo
  $sudo apt-get update
  DEBIAN_FRONTEND=noninteractive $sudo apt-get install -y $missing
fi
