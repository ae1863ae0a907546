#!/usr/bin/env bash
# Builds everything and runs the xunit tests under Mono and Xvfb (MariaDB must be up: scripts/db-start.sh).
# The tests share one database and the module's global settings (WSREC, cUsrR ...), so each class runs on its own.
set -euo pipefail
cd "$(dirname "$0")/.."
export MONO_IOMAP=all
dotnet build braneTec.slnx -v q -clp:NoSummary -nologo
# The runner runs from the test output folder: that is the program folder (Application.StartupPath)
# where the module reads its statement templates.
tools=$(dirname "$(ls ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe)")
cp "$tools"/xunit.console.exe* "$tools"/xunit.runner.*.dll tests/bin/Debug/net48/
runner=tests/bin/Debug/net48/xunit.console.exe
dll=tests/bin/Debug/net48/braneTec.Tests.dll
# The EDI folders that earlier runs left under the test output go too, as on a new machine.
rm -rf tests/bin/Debug/net48/HIRAEDI
classes=$(grep -l "<Collection(\"db\")>" tests/*.vb | xargs grep -hoP "^Public Class \K\w+(?=Tests)" | sort -u)
out=$(mktemp)
rc=0
for c in $classes; do
  xvfb-run -a -s '-screen 0 1600x1000x24' timeout -k 10 600 mono "$runner" "$dll" -parallel none -class "braneTec.Tests.${c}Tests" | tee -a "$out" || rc=1
done
# Also writes the summary as "N passed, N failed".
sed -nE 's/.*Total: ([0-9]+), Errors: ([0-9]+), Failed: ([0-9]+), Skipped: ([0-9]+).*/\1 \2 \3 \4/p' "$out" |
  awk '{ t+=$1; e+=$2; f+=$3; s+=$4 } END { printf "%d passed, %d failed, %d skipped\n", t-e-f-s, e+f, s }'
rm -f "$out"
exit $rc
