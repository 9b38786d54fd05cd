#!/usr/bin/env bash
# Builds the program and its tests, then runs the tests under Mono on a virtual display.
set -eo pipefail
cd "$(dirname "$0")"
dotnet build CALRORIX.Tests.vbproj -v q -nologo
packages=$(dotnet nuget locals global-packages --list | sed 's/^[^:]*: *//')
set +e
# libgdiplus can abort the whole runner natively while freeing a font; a run that ends without
# its summary is tried once more.
for attempt in 1 2; do
  # Mono keeps the registry settings under $HOME/.mono: the tests get a home of their own.
  HOME=$(mktemp -d) xvfb-run -a mono "$packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe" \
    bin/Debug/net48/CALRORIX.Tests.dll -parallel none -noshadow "$@" | tee /tmp/calrorix-tests.log
  status=${PIPESTATUS[0]}
  grep -q 'TEST EXECUTION SUMMARY' /tmp/calrorix-tests.log && break
done
set -e
grep -o 'Total: [0-9]*, Errors: [0-9]*, Failed: [0-9]*, Skipped: [0-9]*' /tmp/calrorix-tests.log |
  awk '{t=$2+0; e=$4+0; f=$6+0; s=$8+0; print t-e-f-s " passed, " e+f " failed, " s " skipped"}'
exit "$status"
