#!/usr/bin/env bash
# Lays out a stand-in install of the host programs 003_PelnoTec prepares and starts, made of the
# built stand-in exe (HostProgram.cs) and small made-up files, under the names Sys_Config.ini gives:
#   make-layout.sh <dest> [10|6] [Sys_Config.ini]
# 10 (default) or 6 picks the CAD program's file version; the INI defaults to 003's bundled one.
# Afterwards each stand-in records its starts in <exe name>.log beside itself.
set -euo pipefail
here=$(cd "$(dirname "$0")" && pwd)
dest=${1:?usage: make-layout.sh <dest> [10|6] [Sys_Config.ini]}
ver=${2:-10}
ini=${3:-$here/../../003_PelnoTec/src/Default/Sys_Config.ini}
exe=$here/HostProgram$ver/bin/Debug/HostProgram$ver.exe
[ -f "$exe" ] || { echo "$exe is missing: run build.sh first" >&2; exit 1; }

# value <section> <key>: the key's value in the INI, a `\` turned into `/`.
value() {
  awk -F= -v s="[$1]" -v k="$2" '{ sub(/\r$/, "") } /^\[/ { in_s = ($0 == s); next }
    in_s && $1 == k { sub(/^[^=]*=/, ""); gsub(/\\/, "/"); print; exit }' "$ini"
}
# put <file> <text>: writes the text, making the file's folder first.
put() { mkdir -p "$(dirname "$1")"; printf '%b' "$2" > "$1"; }

mkdir -p "$dest"
dest=$(cd "$dest" && pwd)
cad=$dest/RIKCAD
presen=$dest/PRESEN
retouch=$dest/RETOUCH
concier=$dest/NORMELORConcier
mkdir -p "$cad" "$presen" "$retouch" "$concier"

# The CAD program: its exe, template with Material.pln beside it (template update), its INI and
# default INI and the 3DS file (version 6 and below), RIKCAD.ccf (version 7 and above, copied once
# to Mono's CommonApplicationData, /usr/share/NORMELOR/RIKCAD<version>/), and its libraries.
cp "$exe" "$cad/$(value RIKCAD21 ExeFile)"
tpl=$cad/$(value RIKCAD21 Template)
put "$tpl" 'stand-in template\n'
put "$(dirname "$tpl")/Material.pln" 'stand-in template update\n'
put "$cad/$(value RIKCAD21 IniFile)" '[General]\nDefaultPath=\n'
put "$cad/$(value RIKCAD21 DefIniFile)" '[General]\nDefaultPath=\n'
put "$cad/$(value RIKCAD21 Ini3DSFold)" '3DS import settings\n\nDIMENSION_X   x\nDIMENSION_Y   y\nDIMENSION_Z   z\n'
put "$cad/RIKCAD.ccf" '[General]\nDefaultPath=\n\n[3DSConverter]\nDIMENSION_X=x\nDIMENSION_Y=y\nDIMENSION_Z=z\n'
lib=$cad/RIKCAD21ﾗｲﾌﾞﾗﾘ
for f in 家具.lcf 建具.lcf 設備.lc_ 外構.lc_ MACRO.lcf; do put "$lib/$f" 'stand-in library\n'; done

# The presentation program with its INI, the retouch program and NORMELORConcier (a fixed name in the code).
cp "$exe" "$presen/$(value PRESEN ExeFile)"
put "$presen/$(value PRESEN_COMMON IniFile)" '[Environment]\nDir_Open=\nDir_Save=\nDir_Image=\n'
cp "$exe" "$retouch/$(value RETOUCH ExeFile)"
cp "$exe" "$concier/NORMELORConcier.exe"

echo "CAD program (version $ver): $cad"
echo "presentation:               $presen"
echo "retouch:                    $retouch"
echo "NORMELORConcier:            $concier"
