#!/usr/bin/env bash
# Builds the program, the stand-ins and the tests, starts the stand-in servers on this machine, and
# runs the tests under mono with xunit's console runner. Needs an X display (xvfb-run gives one).
set -euo pipefail
cd "$(dirname "$0")/.."
source stubs/standins.sh
dotnet build tests/UMP.Tests/UMP.Tests.vbproj -nologo -v q
out=tests/UMP.Tests/bin/Debug/net48
cp "$(dotnet nuget locals global-packages -l | sed "s/^[^/]*//")/xunit.runner.console/2.9.3/tools/net48/"* "$out/"
rm -rf "$out/data" "$out/images" "$out/playlist" "$out/cache" "$out/home"
# A home of its own keeps the tests' registry (Mono keeps it under ~/.mono) and trusted CA apart.
export HOME="$(pwd)/$out/home"
start_standins "$out"
cd "$out"
mono xunit.console.exe UMP.Tests.dll -noshadow -noappdomain -parallel none
