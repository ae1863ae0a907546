#!/usr/bin/env bash
# 전체 빌드 후 xunit 테스트를 Mono 와 Xvfb 아래에서 실행한다 (MariaDB 가 떠 있어야 한다: scripts/db-start.sh).
# 테스트들은 한 데이터베이스와 모듈의 전역 설정(WSREC, cUsrR ...)을 함께 쓰므로 클래스마다 따로 실행한다.
set -euo pipefail
cd "$(dirname "$0")/.."
export MONO_IOMAP=all
dotnet build braneTec.slnx -v q -clp:NoSummary -nologo
runner=$(ls ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe)
dll=tests/bin/Debug/net48/braneTec.Tests.dll
classes=$(grep -l "<Collection(\"db\")>" tests/*.vb | xargs grep -hoP "^Public Class \K\w+(?=Tests)" | sort -u)
out=$(mktemp)
rc=0
for c in $classes; do
  xvfb-run -a -s '-screen 0 1600x1000x24' timeout 600 mono "$runner" "$dll" -parallel none -class "braneTec.Tests.${c}Tests" | tee -a "$out" || rc=1
done
# 요약 줄을 "N passed, N failed" 로도 적는다.
sed -nE 's/.*Total: ([0-9]+), Errors: ([0-9]+), Failed: ([0-9]+), Skipped: ([0-9]+).*/\1 \2 \3 \4/p' "$out" |
  awk '{ t+=$1; e+=$2; f+=$3; s+=$4 } END { printf "%d passed, %d failed, %d skipped\n", t-e-f-s, e+f, s }'
rm -f "$out"
exit $rc
