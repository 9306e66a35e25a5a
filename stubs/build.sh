#!/usr/bin/env bash
# Builds the stand-ins into the program's output folder (the first argument): the native
# libuser32.so and libwinmm.so, the LD_PRELOAD library libptymodem.so, nircmd.exe and
# SerialPortEvents.exe, which starts the program.
set -eu
out=${1:?usage: stubs/build.sh OUTPUT_FOLDER}
here=$(cd "$(dirname "$0")" && pwd)
gcc -shared -fPIC -O2 -o "$out/libuser32.so" "$here/user32.c"
gcc -shared -fPIC -O2 -o "$out/libwinmm.so" "$here/winmm.c"
gcc -shared -fPIC -O2 -o "$out/libptymodem.so" "$here/ptymodem.c" -ldl
dotnet build "$here/NirCmd/NirCmd.vbproj" -nologo -v q -o "$out"
dotnet build "$here/SerialPortEvents/SerialPortEvents.vbproj" -nologo -v q -o "$out"
# Mono names another Mono process after its runtime binary, so the program is started by a copy
# of the runtime that carries the name of the module it runs, and Form1_Load sees a copy already
# running. A copy that a running program executes is left as it is: it can't be overwritten, and
# one put in its place would no longer be the running program's name.
mono=$(readlink -f "$(command -v mono)")
cmp -s "$mono" "$out/SerialPortEvents" || cp "$mono" "$out/SerialPortEvents"
