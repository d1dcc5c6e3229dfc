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
# Mono keeps the inotify instance of each folder watcher that starts without a folder, four for
# every form, so each test class runs in a process of its own, under the per-user limit
# (fs.inotify.max_user_instances, 128 by default).
classes=$(sed -n 's/^Public Class \(.*Tests\)$/RightWriter.Tests.\1/p' tests/RightWriter.Tests/*.vb)
cd tests/RightWriter.Tests/bin/Debug/net48
status=0
for class in $classes; do
    MONO_IOMAP=all MONO_BROWSER_ENGINE=webkit timeout 1200 xvfb-run -a ../../../../../tools/mono32.sh \
        xunit.console.exe RightWriter.Tests.dll -class "$class" "$@" 2>&1 | tee -a "$log" || status=$?
done
# xunit's summaries as the plain closing line: "N passed, N failed".
sed -n 's/.*Total: \([0-9]*\), Errors: \([0-9]*\), Failed: \([0-9]*\), Skipped: \([0-9]*\).*/\1 \2 \3 \4/p' "$log" |
    awk '{ t += $1; e += $2; f += $3; s += $4 } END { print "tests: " t - e - f - s " passed, " e + f " failed, " s " skipped" }'
rm -rf "$log" "$XDG_DATA_HOME"
exit "$status"
