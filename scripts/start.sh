#!/bin/bash
# Starts one program of the suite as a user starts it: builds, lays out the install in
# ./install (once), starts Xvfb when there is no display, and runs the program with mono and
# MONO_IOMAP=all from the install.
# Usage: scripts/start.sh Runner.exe [FILE]            the launcher (starts Data/FM2.exe)
#        scripts/start.sh Data/FM2.exe "|z[FILE]"      the main window itself
#        scripts/start.sh Data/FDTZ.exe "ADDRESS|0"    the link detector (|1: rendered body too)
#        scripts/start.sh Data/FGE.exe "FILE>EXTRA?|FILE>|TARGET.exe"   the gallery packer
#        scripts/start.sh Data/CLZA2.exe FOLDER        the drive/folder searcher ("A|B|": roots)
#        scripts/start.sh gallery FOLDER               the gallery player (FPEP.exe) in FOLDER
set -e
root=$(cd "$(dirname "$0")/.." && pwd)
cd "$root"
[ -e install/Runner.exe ] || { dotnet build FlashManager.slnx -nologo -v q; scripts/layout.sh install; }
export MONO_IOMAP=all
if [ -z "$DISPLAY" ]; then
  Xvfb :58 -screen 0 1280x1024x24 -nolisten tcp >/dev/null 2>&1 &
  export DISPLAY=:58
  sleep 2
fi
program=$1; shift
if [ "$program" = gallery ]; then
  cp -r install/Data/FPEP3/. "$1/"
  cd "$1" && exec mono FPEP.exe
fi
cd "install/$(dirname "$program")" && exec mono "$(basename "$program")" "$@"
