#!/usr/bin/env bash
# Builds every part and runs all the tests under Mono (see README.md).
set -euo pipefail
cd "$(dirname "$0")"
dotnet build All.slnx -nologo -v q
export MONO_IOMAP=all LANG=ja_JP.SJIS
xvfb-run -a mono ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe \
    tests/bin/Debug/Tests.dll -parallel none -noshadow "$@"
