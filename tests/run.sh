#!/usr/bin/env bash
# Builds src, stubs/DotNetBar and the tests, then runs the tests under Mono (xvfb-run where there is no display).
set -euo pipefail
cd "$(dirname "$0")/.."
dotnet build tests/cwOptions.Tests.vbproj -nologo -v q
runner=$(find "${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48" -name xunit.console.exe)
export MONO_IOMAP=all
# the tests write the registry and the user's folders: give them a home of their own
export HOME=$(mktemp -d)
log=$HOME/tests.log
xvfb=""; [ -n "${DISPLAY:-}" ] || xvfb="xvfb-run -a"
set +e
timeout 1200 $xvfb mono "$runner" tests/bin/Debug/net48/cwOptions.Tests.dll -noshadow -noappdomain -parallel none "$@" | tee "$log"
rc=${PIPESTATUS[0]}
set -e
grep -oE "Total: [0-9]+, Errors: [0-9]+, Failed: [0-9]+" "$log" | tail -1 |
  awk -F'[:,] *' '{print $2-$4-$6 " passed, " $4+$6 " failed"}'
exit $rc
