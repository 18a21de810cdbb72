#!/bin/sh
# Builds the program, its reports, the stand-ins and the tests, then runs the tests under Mono.
# Needs DISPLAY set to a running X server (Xvfb), as the forms are real Windows Forms.
set -e
cd "$(dirname "$0")"
dotnet build tests/ICFMR.Tests/ICFMR.Tests.vbproj
packages="${NUGET_PACKAGES:-$HOME/.nuget/packages}"
MONO_IOMAP=all mono "$packages/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe" tests-out/ICFMR.Tests.dll -parallel none
