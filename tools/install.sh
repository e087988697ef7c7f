#!/usr/bin/env bash
# Installs what the build and the tests need, only when it is missing.
set -euo pipefail
SUDO=; [ "$(id -u)" = 0 ] || SUDO=sudo
PACKAGES="mono-devel xvfb xdotool imagemagick fonts-ipafont-gothic make gcc"
missing=
for p in $PACKAGES; do dpkg -s "$p" >/dev/null 2>&1 || missing="$missing $p"; done
if [ -n "$missing" ]; then
  $SUDO apt-get update -qq
  DEBIAN_FRONTEND=noninteractive $SUDO apt-get install -y --no-install-recommends $missing
fi
command -v dotnet >/dev/null || { echo "the .NET SDK (dotnet) is needed" >&2; exit 1; }
