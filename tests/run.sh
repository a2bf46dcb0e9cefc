#!/bin/bash
# Builds every project of KinGUII.sln and runs all tests with xunit's console runner under mono
# and Xvfb. The last line is "N passed, N failed".
set -eo pipefail
cd "$(dirname "$0")/.."
dotnet build KinGUII.sln -nologo -v q
# The mkin stand-in that the generated R scripts load, installed into stubs/R/library.
[ -d stubs/R/library/mkin ] || { mkdir -p stubs/R/library && R CMD INSTALL -l stubs/R/library stubs/R/Packages/mkin; }
packages=$(dotnet nuget locals global-packages -l | sed 's/^global-packages: *//')
log=$(mktemp)
status=0
MONO_IOMAP=all timeout 1200 xvfb-run -a mono "$packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe" \
  tests/KinGUII.Tests/bin/Debug/net48/KinGUII.Tests.dll -noshadow -parallel none | tee "$log" || status=$?
sed -n 's/.*Total: \([0-9]*\), Errors: \([0-9]*\), Failed: \([0-9]*\), Skipped: \([0-9]*\).*/\1 \2 \3 \4/p' "$log" |
  awk '{ t += $1; e += $2; f += $3; s += $4 } END { printf "%d passed, %d failed\n", t - f - e - s, f + e }'
rm -f "$log"
exit $status
