#!/bin/bash
# Builds every part and runs all tests under Mono inside Xvfb.
set -euo pipefail
cd "$(dirname "$0")"
dotnet build All.proj -nologo -v q
export MONO_IOMAP=all
xvfb-run -a -s "-screen 0 1280x1024x24" \
  timeout 1200 mono "${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe" tests/bin/Debug/Tests.dll -parallel none -noshadow
