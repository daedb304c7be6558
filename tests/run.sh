#!/usr/bin/env bash
# Builds the program and the tests, then runs the tests under Mono on a virtual display. The
# runner is copied to a new temp folder first: the program keeps its data beside its exe, which
# under test is the runner.
set -e
cd "$(dirname "$0")/.."
dotnet build tests -c Release
run=$(mktemp -d)
cp "${NUGET_PACKAGES:-$HOME/.nuget/packages}"/xunit.runner.console/2.9.3/tools/net472/* "$run"
MONO_IOMAP=all xvfb-run -a mono "$run/xunit.console.exe" tests/bin/Release/net48/ShuffleMusicPlayer.Tests.exe -parallel none -noappdomain
