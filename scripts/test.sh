#!/usr/bin/env bash
# Builds every project of the repository and runs all tests, starting the database servers they need.
set -euo pipefail
cd "$(dirname "$0")/.."
export LANG=pt_BR.UTF-8 LC_ALL=pt_BR.UTF-8 MONO_IOMAP=all DOTNET_CLI_UI_LANGUAGE=en
for s in mariadb postgres web pix; do
  scripts/$s.sh start
done
dotnet build Financeiro.slnx -nologo -v q
status=0 passed=0 failed=0
log=$(mktemp)
for p in tests/*/*.??proj; do
  xvfb-run -a dotnet test "$p" --no-build -nologo | tee "$log" || status=1
  line=$(grep -E '^(Passed|Failed)!' "$log" | tail -n 1 || true)
  n=$(sed -nE 's/.*Passed: *([0-9]+).*/\1/p' <<<"$line"); passed=$((passed + ${n:-0}))
  n=$(sed -nE 's/.*Failed: *([0-9]+).*/\1/p' <<<"$line"); failed=$((failed + ${n:-0}))
done
rm -f "$log"
echo "$passed passed, $failed failed"
exit $status
