#!/usr/bin/env bash
# Builds every project of the solution, then runs every test assembly under Mono
# (under Xvfb when there is no display) and prints "N passed, N failed".
set -uo pipefail
cd "$(dirname "$0")"
export LANG=ja_JP.UTF-8 MONO_IOMAP=all
dotnet build ExecutionManager2013.slnx -c Release -nologo -v q || exit 1
runner=$(ls ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe)
dlls=$(ls tests/*/bin/Release/*.Tests.dll)
x=""; [ -z "${DISPLAY:-}" ] && x="xvfb-run -a"
rc=0; : > /tmp/em2013-tests.log
# One process per test assembly, so that no assembly's windows or timers reach another's.
for dll in $dlls; do
  LD_PRELOAD=$PWD/stubs/NC2Device/bin/Release/libptymodem.so $x mono "$runner" "$dll" -noappdomain -parallel none | tee -a /tmp/em2013-tests.log
  [ "${PIPESTATUS[0]}" -eq 0 ] || rc=1
done
sum() { grep -E "^\s+[^ ]+\s+Total: " /tmp/em2013-tests.log | grep -v GRAND | sed -E "s/.*$1: *([0-9]+).*/\1/" | awk '{s+=$1} END {print s+0}'; }
total=$(sum Total); failed=$(( $(sum Failed) + $(sum Errors) )); skipped=$(sum Skipped)
echo "$(( ${total:-0} - ${failed:-0} - ${skipped:-0} )) passed, ${failed:-0} failed"
[ "$rc" -eq 0 ] && [ "${failed:-0}" -eq 0 ] && [ "${total:-0}" -gt 0 ]
