#!/bin/bash
# Builds every project, then runs each test assembly under Mono (inside Xvfb when no display).
set -e
cd "$(dirname "$0")"
if [ -z "$QUADATOR_BUILT" ]; then
  dotnet build Quadator.slnx -nologo -v quiet
  export QUADATOR_BUILT=1
fi
runner=$(ls "${NUGET_PACKAGES:-$HOME/.nuget/packages}"/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe)
export MONO_IOMAP=all
# One Xvfb for all the assemblies when there is no display; -noreset keeps it from refusing
# clients while it resets after each assembly.
[ -n "$DISPLAY" ] || exec xvfb-run -a -s "-screen 0 1280x1024x24 -noreset" "$0" "$@"
status=0
for tests in $(find . -path "*Tests/bin/Debug/*Tests.dll" | sort); do
  # libgdiplus now and then aborts (a double free while fonts are finalized) or hangs in Mono's
  # crash reporter: such a run, and only such a run, is tried once more.
  for try in 1 2; do
    rc=0
    timeout 300 mono "$runner" "$tests" -noshadow -parallel none || rc=$?
    [ $rc -eq 124 ] || [ $rc -eq 134 ] || break
    echo "$tests: the runner stopped abnormally ($rc); running it again"
  done
  [ $rc -eq 0 ] || status=1
done
exit $status
