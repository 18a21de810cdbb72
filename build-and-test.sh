#!/bin/sh
# Builds the program, its reports, the stand-ins and the tests, then runs the tests under Mono.
# Needs DISPLAY set to a running X server (Xvfb), as the forms are real Windows Forms.
set -e
cd "$(dirname "$0")"
dotnet build tests/ICFMR.Tests/ICFMR.Tests.vbproj
packages="${NUGET_PACKAGES:-$HOME/.nuget/packages}"
# Mono itself has once aborted a run in native code (in Xlib, under libgdiplus: "Native Crash Reporting"), and
# its crash reporter then hung. So each run is bounded, and a run that Mono aborts so is run again, twice at most;
# a test that fails is not.
for run in 1 2 3; do
    status=0
    MONO_IOMAP=all timeout -s KILL 600 mono "$packages/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe" \
        tests-out/ICFMR.Tests.dll -parallel none > tests-out/tests.log 2>&1 || status=$?
    cat tests-out/tests.log
    grep -q "Native Crash Reporting" tests-out/tests.log || exit $status
    echo "Mono aborted the test run in native code (run $run of 3)."
done
exit 1
