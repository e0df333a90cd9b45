#!/usr/bin/env bash
# Builds every project of the repository and runs all tests, starting the database servers they need.
set -euo pipefail
cd "$(dirname "$0")/.."
export LANG=pt_BR.UTF-8 LC_ALL=pt_BR.UTF-8 MONO_IOMAP=all
for s in mariadb postgres web; do
  [ -x scripts/$s.sh ] && scripts/$s.sh start
done
dotnet build Financeiro.slnx -nologo -v q
status=0
for p in tests/*/*.??proj; do
  xvfb-run -a dotnet test "$p" --no-build -nologo || status=1
done
exit $status
