#!/bin/sh
# Builds stubs/native (the stand-in for the Windows DLL functions the code calls) into the
# output folder given as $1, and gives every assembly there that has no .config of its own the
# dllmap that points those DLL names at it.
set -e
here=$(cd "$(dirname "$0")" && pwd)
out=${1:-.}
mkdir -p "$out"
lib="$out/libsonative.so"
ls "$here"/*.c >/dev/null 2>&1 && if [ ! -f "$lib" ] || [ -n "$(find "$here" -name '*.c' -newer "$lib")" ]; then
  gcc -shared -fPIC -O2 -o "$lib.tmp.$$" "$here"/*.c -lm -lpthread
  mv -f "$lib.tmp.$$" "$lib"
fi
for a in "$out"/*.dll "$out"/*.exe; do
  [ -f "$a" ] || continue
  [ -f "$a.config" ] || cp "$here/dllmap.config" "$a.config"
done
