#!/usr/bin/env bash
# The test command: builds GARBEMEX and its tests, and runs them under Mono on the database
# garbemex_test, starting MariaDB and an Xvfb screen when they are not running.
set -eu
cd "$(dirname "$0")/.."
bash db/setup.sh garbemex_test
if [ -z "${DISPLAY:-}" ]; then
  export DISPLAY=:99
  [ -e /tmp/.X11-unix/X99 ] || { (Xvfb :99 -screen 0 1600x1000x24 >/dev/null 2>&1 &); sleep 2; }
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
