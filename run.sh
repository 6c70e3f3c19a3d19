#!/usr/bin/env bash
# Starts AsCpuTempGraphe under Mono, passing switches on: ./run.sh /DebugOut0
set -e
here=$(cd "$(dirname "$0")" && pwd)
out="$here/src/bin/Debug/net48"
[ -f "$out/AsCpuTempGraphe.exe" ] || dotnet build "$here/src/AsCpuTempGraphe.vbproj" >&2
# The program splits its own path at "\": started through this link, Mono hands it "<out>/.\AsCpuTempGraphe.exe".
ln -sfn AsCpuTempGraphe.exe "$out/.\\AsCpuTempGraphe.exe"
# Logs go to the desktop folder; images to %UserProfile%\DeskTop, whose letter case MONO_IOMAP does not map.
mkdir -p "$HOME/Desktop"
[ -e "$HOME/DeskTop" ] || ln -s Desktop "$HOME/DeskTop"
# Mono names every other Mono process after the binary it runs: a copy of mono under the program's
# name lets the program find a second running copy of itself.
[ -x "$out/AsCpuTempGraphe" ] || cp "$(readlink -f "$(command -v mono)")" "$out/AsCpuTempGraphe"
cd "$out"
MONO_IOMAP=all UserProfile="$HOME" FONTCONFIG_FILE="$here/fonts.conf" exec ./AsCpuTempGraphe '.\AsCpuTempGraphe.exe' "$@"
