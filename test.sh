#!/bin/bash
# Builds every part and the stand-ins, then runs all tests under a virtual display. The tests
# start the stand-ins they talk to themselves (socat joins each to a pty).
set -e
cd "$(dirname "$0")"
gcc -shared -fPIC -o stubs/ptyshim.so stubs/ptyshim.c -ldl
dotnet build Motion.slnx
export MONO_IOMAP=all APPDATA="${APPDATA:-$HOME/.config}" LD_PRELOAD="$PWD/stubs/ptyshim.so"
mkdir -p "$APPDATA"
xvfb-run -a dotnet test Motion.slnx --no-build --logger "console;verbosity=normal"
