#!/bin/bash
# Builds CommSendPlus, its stand-ins (stubs/) and its tests into out/, then runs the tests under
# Mono, under Xvfb when there is no DISPLAY. The last line says how many passed and failed.
set -e
cd "$(dirname "$0")"
mkdir -p out/stubs
gcc -shared -fPIC -O2 -Wall -o out/stubs/libwinmm.so stubs/win32/win32.c -ldl
dotnet build src -c Release -o out
for stub in System.Management SerialEvents Device; do
    dotnet build stubs/$stub -c Release -o out/stubs
done
dotnet build tests -c Release -o out/tests
cd out/tests
export MONO_PATH="$PWD/../stubs" LD_LIBRARY_PATH="$PWD/../stubs"
run=(env LD_PRELOAD="$PWD/../stubs/libwinmm.so" mono xunit.console.exe CommSendPlus.Tests.dll -parallel none)
if [ -z "$DISPLAY" ]; then run=(xvfb-run -a "${run[@]}"); fi
"${run[@]}" | tee results.txt || true
grep -o 'Total: [0-9]*, Errors: [0-9]*, Failed: [0-9]*' results.txt | tail -1 |
    awk -F'[:,] *' '{ print $2 - $4 - $6 " passed, " $4 + $6 " failed" }'
