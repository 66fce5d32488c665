#!/bin/bash
# Builds every project, then runs every test assembly under Mono (inside Xvfb when no display).
set -e
cd "$(dirname "$0")"
dotnet build Quadator.slnx -nologo -v quiet
runner=$(ls "${NUGET_PACKAGES:-$HOME/.nuget/packages}"/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe)
tests=$(find . -path "*Tests/bin/Debug/*Tests.dll" | sort)
export MONO_IOMAP=all
if [ -z "$DISPLAY" ]; then x="xvfb-run -a -s -screen\ 0\ 1280x1024x24"; else x=""; fi
eval $x mono "$runner" $tests -noshadow -parallel none
