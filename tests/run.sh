#!/usr/bin/env bash
# Builds the program and its tests, then runs the tests under Mono. Needs a display (xvfb-run).
set -eu
cd "$(dirname "$0")"
dotnet build -nologo -v q CUECorrector.Tests.vbproj
runner="${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
# The settings file goes to a fresh application-data folder.
export HOME="$(mktemp -d)" XDG_CONFIG_HOME= MONO_IOMAP=all
# From the output folder, where the program finds ARCDDriveOffset.txt.
cd bin/Debug/net48
mono "$runner" CUECorrector.Tests.dll -parallel none "$@"
