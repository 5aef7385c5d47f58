#!/usr/bin/env bash
# Builds everything and runs all tests: installs what is missing, starts the demo site on
# 127.0.0.1 (stopped at the end), runs both test projects and prints "N passed, N failed".
set -u
cd "$(dirname "$0")"
./install-deps.sh || exit 1
export PORT=${PORT:-8090} FCGI_PORT=${FCGI_PORT:-9090}
export DEMO_URL="http://127.0.0.1:$PORT"
001_BeldeRiaDemo/start.sh >/dev/null || exit 1
trap '001_BeldeRiaDemo/start.sh stop' EXIT
passed=0; failed=0; status=0
dotnet build 002_BeldeRiaUtils/src -nologo -v q >/dev/null && dotnet build stubs/devenv -nologo -v q >/dev/null || exit 1
for project in 001_BeldeRiaDemo/Tests 002_BeldeRiaUtils/Tests; do
  # OpenVSProject's message box needs a display: each run gets its own Xvfb.
  out=$(xvfb-run -a dotnet test "$project" -nologo 2>&1); rc=$?
  echo "$out"
  [ $rc -eq 0 ] || status=1
  p=$(echo "$out" | grep -oE 'Passed: +[0-9]+' | grep -oE '[0-9]+' | tail -1)
  f=$(echo "$out" | grep -oE 'Failed: +[0-9]+' | grep -oE '[0-9]+' | tail -1)
  passed=$((passed + ${p:-0})); failed=$((failed + ${f:-0}))
done
echo "tests: $passed passed, $failed failed"
exit $status
