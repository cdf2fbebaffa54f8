#!/bin/bash
# Builds the install folder of the suite from the build output: Runner.exe at its root, the
# programs in Data\, Playlists\ and Screenshots\ beside Data. Files that are art or outside
# programs (player movies, skins, *.PHXD, Interop.ShockwaveFlashObjects.dll, PGE.exe, SSE.exe,
# FPEP3\FPEE.exe) are blank placeholder files; SCH*.PXD hold the values the code reads.
# Usage: scripts/layout.sh TARGET   (after the build)
set -e
root=$(cd "$(dirname "$0")/.." && pwd)
target=${1:?usage: layout.sh TARGET}
data="$target/Data"
mkdir -p "$data"/{VFILE,VFILE2,VFILE3,FPEP,FPEP2,FPEP3} "$target/Playlists" "$target/Screenshots"
out() { echo "$root/$1/bin/Debug"; }
cp -r "$(out Runner/src)"/. "$target/"
for part in FDTZ/src FGE/src FM2/src CLZA2/src; do
  [ -d "$(out $part)" ] && cp -r "$(out $part)"/. "$data/"
done
stub="$(out stubs/AxShockwaveFlashObjects)/AxInterop.ShockwaveFlashObjects.dll"
for d in "" FPEP FPEP2 FPEP3; do cp "$stub" "$data/$d/"; done
# The gallery player that FGE packs, with what it needs beside it.
if [ -d "$(out FPEP/src)" ]; then
  cp -r "$(out FPEP/src)"/. "$data/FPEP3/"
else
  : > "$data/FPEP3/FPEP.exe"
fi
blank() { for f in "$@"; do [ -e "$data/$f" ] || : > "$data/$f"; done; }
blank ef3.swf SkinOverPlayStopSeekFullVol.swf SkinUnderPlayStopSeekFullVol.swf \
  Interop.ShockwaveFlashObjects.dll PGE.exe SSE.exe \
  FPEP/ef3.swf FPEP/FPEE.PHXD FPEP/FPEE2.PHXD FPEP/FPEP.PHXD FPEP/FPEP2.PHXD FPEP/Interop.ShockwaveFlashObjects.dll \
  FPEP2/ef3s.swf FPEP2/Interop.ShockwaveFlashObjects.dll FPEP3/Interop.ShockwaveFlashObjects.dll FPEP2/FPEE.PHXD FPEP2/FPEE2.PHXD FPEP2/FPEP.PHXD FPEP2/FPEP2.PHXD \
  FPEP3/ef3c.swf FPEP3/FPEE.PHXD FPEP3/FPEP.PHXD FPEP3/FPEE.exe
for v in VFILE VFILE2 VFILE3; do
  echo -n true > "$data/$v/SCH.PXD"; echo -n 0 > "$data/$v/SCH2.PXD"; echo -n 0 > "$data/$v/SCH3.PXD"
done
echo -n true > "$data/SCH.PXD"
[ -e "$data/SCH4.PXD" ] || echo -n 0 > "$data/SCH4.PXD"
# CLZA2.exe stays missing until its own part builds, as the install check expects.
