#!/usr/bin/env bash
# Builds and starts one program on the current X display: ./start.sh 001|002|003
set -euo pipefail
cd "$(dirname "$0")"
bash build.sh
case "${1:-}" in
  001) exe=001_UserFileDelete/src/bin/Debug/UserFileDelete.exe ;;
  002) exe=002_Mng5to6cnv/src/bin/Debug/Mng5to6cnv.exe ;;
  003) exe=003_PelnoTec/src/bin/Debug/PelnoTec.exe ;;
  *) echo "usage: $0 001|002|003" >&2; exit 2 ;;
esac
cd "$(dirname "$exe")"
# Mono's file dialogs open in ~/Desktop and refuse every file while that folder is missing.
mkdir -p "$HOME/Desktop"
MONO_IOMAP=all exec mono "$(basename "$exe")"
