#!/usr/bin/env bash
# The test command: builds the program and the tests with the .NET SDK, then runs the tests with xunit.console under
# Mono and Xvfb (Spanish culture). The local servers must be up (scripts/servers.sh). Extra arguments go to
# xunit.console (e.g. -class NorlaLor.Tests.LoginTests). Prints "N passed, N failed"; exits non-zero when a test fails.
set -uo pipefail
root=$(cd "$(dirname "$0")/.." && pwd)
cd "$root/tests/NorlaLor.Tests"
if ! dotnet build -v q -nologo >"${TMPDIR:-/tmp}/norlalor-build.log" 2>&1; then
  grep -E " error " "${TMPDIR:-/tmp}/norlalor-build.log" | sort -u; echo "0 passed, 1 failed"; exit 1
fi
pkgs=$(dotnet nuget locals global-packages -l | sed 's/^global-packages: *//')
runner="$pkgs/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
cd bin/Debug/net48
# Windows folders the code writes to (C:\temporal\...): with MONO_IOMAP=all, file contents land under ./C:/temporal
mkdir -p "C:/temporal"; [ -e "c:" ] || ln -s "C:" "c:"
mkdir -p "$HOME/Desktop"  # Mono's file dialog falls back to the Desktop and hangs when it is missing
# Templates the code opens under C:\ (valuation and TNP workbooks, the default support picture); templates/Documentos goes to My Documents
find "$root/templates" -mindepth 1 -maxdepth 1 ! -name Documentos -exec cp -r {} "C:/" \;
# Templates the code opens in My Documents (SpecialFolder.Personal: $HOME under Mono); a user's own copy stays
cp -rn "$root/templates/Documentos/." "$HOME/"
# An empty temp folder of its own: Mono's file dialog hangs making thumbnails of stray pictures in the folder it shows
export TMPDIR=$(mktemp -d); trap 'rm -rf "$TMPDIR"' EXIT
# no-gdb-backtrace also turns off Mono's crash report, which can hang after a crash at unload (see below)
LANG=es_ES.UTF-8 LC_ALL=es_ES.UTF-8 MONO_IOMAP=all MONO_DEBUG=no-gdb-backtrace xvfb-run -a mono "$runner" NorlaLor.Tests.dll -parallel none -verbose "$@" > test.log 2>&1
grep -vE '\[(STARTING|FINISHED)\]' test.log
# Mono may crash while it unloads the test domain after the last test, before the runner prints its summary: then the
# counts come from the per-test lines (-verbose), provided the run reached its end.
summary=$(grep -oE 'Total: [0-9]+, Errors: [0-9]+, Failed: [0-9]+, Skipped: [0-9]+' test.log | tail -1)
if [ -n "$summary" ]; then
  read -r total errors failed skipped <<<"$(echo "$summary" | grep -oE '[0-9]+' | tr '\n' ' ')"
  failed=$((failed + errors))
elif grep -q 'Finished: *NorlaLor.Tests' test.log; then
  total=$(($(grep -c '\[FINISHED\]' test.log) + $(grep -c '\[SKIP\]' test.log))); failed=$(grep -c '\[FAIL\]' test.log); skipped=$(grep -c '\[SKIP\]' test.log)
else
  echo "0 passed, 1 failed"; exit 1
fi
echo "$((total - failed - skipped)) passed, $failed failed"
[ "$failed" -eq 0 ] && [ "$total" -gt 0 ]
