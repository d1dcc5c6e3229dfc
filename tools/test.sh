#!/usr/bin/env bash
# Builds RightWriter, its stand-ins and its tests, then runs the tests as the program runs:
# from the output folder, on the 32-bit Mono runtime, under Xvfb, with MONO_IOMAP=all and
# the renderer stand-in. Arguments go to the xunit console runner (e.g. -method NAME).
set -euo pipefail
cd "$(dirname "$0")/.."
dotnet build tests/RightWriter.Tests
log=$(mktemp)
# The tests' settings (user.config) start empty, in a folder of their own.
export XDG_DATA_HOME=$(mktemp -d)
cd tests/RightWriter.Tests/bin/Debug/net48
status=0
MONO_IOMAP=all MONO_BROWSER_ENGINE=webkit timeout 1200 xvfb-run -a ../../../../../tools/mono32.sh \
    xunit.console.exe RightWriter.Tests.dll "$@" 2>&1 | tee "$log" || status=$?
# xunit's summary as the plain closing line: "N passed, N failed".
sed -n 's/.*Total: \([0-9]*\), Errors: \([0-9]*\), Failed: \([0-9]*\), Skipped: \([0-9]*\).*/\1 \2 \3 \4/p' "$log" |
    awk '{ print "tests: " $1 - $2 - $3 - $4 " passed, " $2 + $3 " failed, " $4 " skipped" }'
rm -rf "$log" "$XDG_DATA_HOME"
exit "$status"
