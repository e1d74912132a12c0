#!/bin/bash
# Builds every part and the stand-ins, then runs the tests under a virtual display, one test class
# to a test host, as each program runs in a process of its own (the forms' default instances and
# the modules' state live as long as the process). The tests start the stand-ins they talk to
# themselves (socat joins each to a pty).
set -e
cd "$(dirname "$0")"
gcc -shared -fPIC -o stubs/ptyshim.so stubs/ptyshim.c -ldl
dotnet build Motion.slnx
export MONO_IOMAP=all APPDATA="${APPDATA:-$HOME/.config}" LD_PRELOAD="$PWD/stubs/ptyshim.so"
mkdir -p "$APPDATA"
# Mono's file dialogs fall back on ~/Desktop; where it is missing they show a box that answers nothing.
mkdir -p "$HOME/Desktop"
passed=0 failed=0
for class in $(grep -ho "^Public Class [A-Za-z0-9_]*Tests\b" tests/*.vb | awk '{print $3}' | sort); do
    out=$(mktemp)
    # A virtual display that could not be opened (seen once, right after the previous host's) is tried once more.
    for try in 1 2; do
        rc=0
        timeout -k 20 1500 xvfb-run -a dotnet test tests/Tests.vbproj --no-build --filter "FullyQualifiedName~Tests.$class." --logger "console;verbosity=normal" > "$out" 2>&1 || rc=$?
        grep -q "Could not open display" "$out" || break
    done
    cat "$out"
    p=$(grep -c "^\s*Passed Tests\." "$out" || true)
    f=$(grep -c "^\s*Failed Tests\." "$out" || true)
    if [ "$rc" != 0 ] && [ "$f" = 0 ]; then f=1; echo "$class: the test run ended with $rc"; fi
    passed=$((passed + p)) failed=$((failed + f))
    rm -f "$out"
done
echo "$passed passed, $failed failed"
[ "$failed" = 0 ]
