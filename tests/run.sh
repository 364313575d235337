#!/usr/bin/env bash
# The test command: builds GARBEMEX and its tests, and runs them under Mono on the database
# garbemex_test, starting MariaDB and an Xvfb screen when they are not running.
set -eu
cd "$(dirname "$0")/.."
bash db/setup.sh garbemex_test
if [ -z "${DISPLAY:-}" ]; then
  # Xvfb takes the first free display and writes its number once it is ready.
  rm -f /tmp/garbemex-display
  Xvfb -displayfd 3 -screen 0 1600x1000x24 3>/tmp/garbemex-display >/dev/null 2>&1 &
  trap "kill $!" EXIT
  for _ in $(seq 100); do [ -s /tmp/garbemex-display ] && break; sleep 0.1; done
  export DISPLAY=:$(cat /tmp/garbemex-display)
fi
dotnet build tests/GARBEMEX.Tests.vbproj -v q -nologo
packages=$(dotnet nuget locals global-packages --list | sed 's/^global-packages: //')
export MONO_IOMAP=all
mono "$packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe" tests/bin/Debug/net48/GARBEMEX.Tests.dll -noshadow | tee /tmp/garbemex-tests.log
status=${PIPESTATUS[0]}
# The summary as a plain "N passed, N failed" line.
sed -n 's/.*Total: \([0-9]*\), Errors: \([0-9]*\), Failed: \([0-9]*\), Skipped: \([0-9]*\).*/\1 \2 \3 \4/p' /tmp/garbemex-tests.log |
  awk '{print $1-$2-$3-$4 " passed, " $2+$3 " failed, " $4 " skipped"}'
exit "$status"
