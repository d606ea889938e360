#!/bin/bash
# Builds the program, TorsaVel, their tests and examples, then runs every test under Mono and Xvfb.
set -e -o pipefail
cd "$(dirname "$0")"
export MONO_IOMAP=all ComSpec="$PWD/stubs/cmd" LANG=C.UTF-8
for p in MKV2AC3/tests/MKV2AC3.Tests.vbproj TorsaVel/tests/TorsaVel.Tests.csproj \
         examples/TorsaVelEvents/TorsaVelEvents.csproj examples/Dialogs/Dialogs.vbproj; do
  dotnet build "$p" -c Release -nologo -v:q
done
runner=MKV2AC3/tests/bin/Release/net48/xunit.console.exe
status=0
# Without the right to raise a priority (CAP_SYS_NICE), as an ordinary user runs the program.
for t in MKV2AC3/tests/bin/Release/net48/MKV2AC3.Tests.dll TorsaVel/tests/bin/Release/net48/TorsaVel.Tests.dll; do
  xvfb-run -a setpriv --bounding-set -sys_nice mono "$runner" "$t" -parallel none -noshadow | tee -a /tmp/mkv2ac3-tests.$$ || status=1
done
# One closing line for all runs: "N passed, N failed".
grep -o 'Total: [0-9]*, Errors: [0-9]*, Failed: [0-9]*, Skipped: [0-9]*' /tmp/mkv2ac3-tests.$$ |
  awk -F'[:,] *' '{t+=$2; e+=$4; f+=$6; s+=$8} END {printf "%d passed, %d failed, %d skipped\n", t-e-f-s, e+f, s}'
rm -f /tmp/mkv2ac3-tests.$$
exit $status
