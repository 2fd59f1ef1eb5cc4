#!/usr/bin/env bash
# Builds everything and runs the tests under Mono (under xvfb-run where there is no display).
set -eo pipefail
cd "$(dirname "$0")"
dotnet build tests/Tests.vbproj -nologo -v q -clp:NoSummary
packages=$(dotnet nuget locals global-packages --list | sed 's/^global-packages: //')
runner="$packages/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe"
export MONO_IOMAP=all
if [ -z "${DISPLAY:-}" ]; then run="xvfb-run -a"; else run=""; fi
$run mono "$runner" tests/bin/Debug/net48/Tests.dll -noshadow "$@"
