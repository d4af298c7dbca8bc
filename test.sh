#!/usr/bin/env bash
# Builds the program, the stand-ins and the tests, then runs the tests under a virtual display.
set -eu
cd "$(dirname "$0")"
dotnet build tests/Tests.vbproj -c Release -nologo -v q
runner="${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe"
# The tests write settings and the language file: give them a home of their own.
export HOME="$(mktemp -d)" USERPROFILE="$HOME" MONO_IOMAP=all FONTCONFIG_FILE="$PWD/fonts.conf"
xvfb-run -a -s "-screen 0 1280x1024x24" mono "$runner" tests/bin/Release/net48/Tests.dll -noshadow "$@"
