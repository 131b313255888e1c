#!/usr/bin/env bash
# Builds the program and the tests with the .NET SDK, then runs the tests under Mono
# (inside Xvfb, since some tests open forms) with a throw-away HOME for My.Settings and the data folder.
set -euo pipefail
root=$(cd "$(dirname "$0")/.." && pwd)
dotnet build "$root/tests/WinSimplePasswordManager.Tests.vbproj" -nologo -v q
packages=$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')
runner="$packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
home=$(mktemp -d)
trap 'rm -rf "$home"' EXIT
cd "$root/tests/bin/Debug/net48"
HOME="$home" MONO_IOMAP=all timeout 1200 xvfb-run -a mono "$runner" WinSimplePasswordManager.Tests.dll -noshadow -parallel none "$@"
