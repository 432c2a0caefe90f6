#!/usr/bin/env bash
# Builds the program, its stand-ins and the tests, then runs the tests one at a time under Mono.
# The program's windows need an X display: xvfb-run -a bash tests/run.sh
set -eo pipefail
cd "$(dirname "$0")"
dotnet build WinCTForWireless.Tests.vbproj -nologo -v q
runner="$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')xunit.runner.console/2.9.3/tools/net48"
cd bin/Debug/net48
cp -u "$runner"/* .
MONO_IOMAP=all LD_PRELOAD="$PWD/libpty_ioctl.so" mono xunit.console.exe WinCTForWireless.Tests.dll -parallel none -noshadow -noappdomain "$@"
