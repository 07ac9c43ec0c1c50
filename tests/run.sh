#!/usr/bin/env bash
# Builds the solution and runs the xunit tests under Mono (under Xvfb where there is no display).
set -euo pipefail
cd "$(dirname "$0")/.."
dotnet build PrepayCard.slnx -nologo -v q
runner="$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe"
xvfb=""; [ -n "${DISPLAY:-}" ] || xvfb="xvfb-run -a"
MONO_IOMAP=all $xvfb mono "$runner" tests/bin/Debug/PrepayCard.Tests.dll -parallel none "$@"
