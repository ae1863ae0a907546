#!/usr/bin/env bash
# 전체 빌드 후 xunit 테스트를 Mono 와 Xvfb 아래에서 실행한다 (MariaDB 가 떠 있어야 한다: scripts/db-start.sh).
set -euo pipefail
cd "$(dirname "$0")/.."
export MONO_IOMAP=all
dotnet build braneTec.slnx -v q -clp:NoSummary -nologo
runner=$(ls ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe)
out=$(mktemp)
set +e
xvfb-run -a -s '-screen 0 1600x1000x24' mono "$runner" tests/bin/Debug/net48/braneTec.Tests.dll -parallel none | tee "$out"
rc=${PIPESTATUS[0]}
set -e
# 요약 줄을 "N passed, N failed" 로도 적는다.
sed -nE 's/.*Total: ([0-9]+), Errors: ([0-9]+), Failed: ([0-9]+), Skipped: ([0-9]+).*/\1 \2 \3 \4/p' "$out" |
  awk '{ printf "%d passed, %d failed, %d skipped\n", $1-$2-$3-$4, $2+$3, $4 }'
rm -f "$out"
exit $rc
