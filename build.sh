#!/usr/bin/env bash
# Installs what is missing, builds the native stand-ins under stubs/, then every project of All.slnx.
set -euo pipefail
cd "$(dirname "$0")"
bash tools/install.sh
for mk in stubs/*/Makefile; do
  [ -e "$mk" ] && make -s -C "$(dirname "$mk")"
done
dotnet build All.slnx -nologo -v q -clp:ErrorsOnly
