#!/usr/bin/env bash
# Builds and starts RightWriter from its output folder on the 32-bit Mono runtime, with
# MONO_IOMAP=all and the renderer stand-in; under Xvfb where no display is set.
set -euo pipefail
cd "$(dirname "$0")/.."
dotnet build src -v quiet -nologo
cd src/bin/Debug/net48
export MONO_IOMAP=all MONO_BROWSER_ENGINE=webkit
if [ -n "${DISPLAY:-}" ]; then
    exec ../../../../tools/mono32.sh RightWriter.exe
fi
exec xvfb-run -a ../../../../tools/mono32.sh RightWriter.exe
