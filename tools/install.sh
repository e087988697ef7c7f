#!/usr/bin/env bash
# Installs what the build and the tests need, only when it is missing.
set -euo pipefail
SUDO=; [ "$(id -u)" = 0 ] || SUDO=sudo
PACKAGES="mono-devel xvfb xdotool imagemagick fonts-ipafont-gothic make gcc mdbtools unixodbc unixodbc-dev odbc-mdbtools libmspack-dev gcab"
missing=
for p in $PACKAGES; do dpkg -s "$p" >/dev/null 2>&1 || missing="$missing $p"; done
if [ -n "$missing" ]; then
  $SUDO apt-get update -qq
  DEBIAN_FRONTEND=noninteractive $SUDO apt-get install -y --no-install-recommends $missing
fi
command -v dotnet >/dev/null || { echo "the .NET SDK (dotnet) is needed" >&2; exit 1; }
# 002 opens Access files through ODBC by the Windows driver's name: register the stand-in
# stubs/AccessOdbc/libAccessOdbc.so (built by build.sh) under that name, once per path.
ACCESS_ODBC="$(cd "$(dirname "$0")/.." && pwd)/stubs/AccessOdbc/libAccessOdbc.so"
if ! odbcinst -q -d -n "Microsoft Access Driver (*.mdb)" 2>/dev/null | grep -qxF "Driver=$ACCESS_ODBC"; then
  ini=$(mktemp)
  printf '[Microsoft Access Driver (*.mdb)]\nDescription=mdbtools with full column names (stubs/AccessOdbc)\nDriver=%s\nFileUsage=1\n' "$ACCESS_ODBC" >"$ini"
  $SUDO odbcinst -i -d -f "$ini" >/dev/null
  rm -f "$ini"
fi
