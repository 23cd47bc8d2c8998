#!/bin/bash
# Builds the program and its tests, then runs the tests under Mono and Xvfb with a fresh home folder.
set -e
cd "$(dirname "$0")"
dotnet build tests/Tests.vbproj -nologo -v q -o tests/out >/dev/null
RUNNER="$(find "${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3" -path '*net48*' -name xunit.console.exe | head -1)"
export HOME="$(mktemp -d)" MONO_IOMAP=all
xvfb-run -a -s '-screen 0 1920x1200x24' mono "$RUNNER" tests/out/Tests.dll -parallel none -noshadow
