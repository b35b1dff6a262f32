#!/usr/bin/env bash
# Builds the example and opens the Options dialog under Mono (xvfb-run where there is no display).
set -euo pipefail
cd "$(dirname "$0")"
dotnet build example.vbproj -nologo -v q >/dev/null
export MONO_IOMAP=all
xvfb=""; [ -n "${DISPLAY:-}" ] || xvfb="xvfb-run -a"
exec $xvfb mono bin/Debug/net48/example.exe "$@"
