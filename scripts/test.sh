#!/bin/bash
# Builds the suite and its tests, lays out an install in a temporary folder and runs every
# test program under Xvfb with MONO_IOMAP=all. Each test program runs from the folder its
# part lives in (Data\ of the install; the gallery player's tests from a folder of their own)
# and prints "N passed, N failed"; the totals close the run.
set -e
root=$(cd "$(dirname "$0")/.." && pwd)
cd "$root"
dotnet build FlashManager.slnx -nologo -v q
work=$(mktemp -d)
scripts/layout.sh "$work/install"
export MONO_IOMAP=all FM_INSTALL="$work/install"
if [ -z "$DISPLAY" ]; then
  Xvfb :57 -screen 0 1280x1024x24 -nolisten tcp >/dev/null 2>&1 &
  xvfb=$!
  export DISPLAY=:57
  sleep 2
fi
passed=0; failed=0
set +e
for proj in tests/*/*.??proj; do
  name=$(basename "$proj" | sed 's/\.[a-z]*proj$//')
  out="$(dirname "$proj")/bin/Debug"
  if [ "$name" = FPEP.Tests ]; then dir="$work/$name"; mkdir -p "$dir"; else dir="$FM_INSTALL/Data"; fi
  cp -r "$out"/. "$dir/"
  echo "== $name"
  (cd "$dir" && timeout 900 mono "$name.exe" "|z") | tee "$work/$name.log"
  line=$(grep -E '^[0-9]+ passed, [0-9]+ failed$' "$work/$name.log" | tail -1)
  if [ -z "$line" ]; then failed=$((failed + 1)); echo "FAIL $name: no result line"; continue; fi
  passed=$((passed + $(echo "$line" | cut -d' ' -f1)))
  failed=$((failed + $(echo "$line" | cut -d' ' -f3)))
done
[ -n "$xvfb" ] && kill $xvfb
echo "$passed passed, $failed failed"
[ "$failed" -eq 0 ]
