#!/usr/bin/env bash
# Builds the suite, starts MariaDB and the SQL Server stand-in, runs the tests, stops what it started.
# Prints "N passed, N failed"; exits non-zero on any failure.
set -u
source "$(dirname "$0")/scripts/services.sh"
# One test run at a time on this machine: the services listen on fixed local ports.
exec 9>/tmp/lvx-test.lock
flock 9
export LVX_LOCKED=1
lvx_install
lvx_build || { echo "0 passed, 1 failed"; exit 1; }
lvx_start_services
trap lvx_stop_services EXIT
# The runner runs from the programs' folder, as the programs do: what the code starts from its own folder (F6, F8) is there.
cp -n ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net472/* "$BIN"
RUNNER="${BIN}xunit.console.exe"
# Each test class runs in a runner process of its own. Mono itself can die of a native fault (a SIGSEGV in its
# native libraries, seen once in CI with no test's failure before it): a class whose process ends without its
# summary is run once more, and counts as failed if that ends the same way. A class that still hangs is stopped.
CLASSES=$(sed -n 's/^Public Class \([A-Za-z0-9]*Tests\)\s*$/\1/p' "$ROOT"/tests/LORVAVEX.Tests/*.vb)
OUT=""
for CLASS in $CLASSES; do
    for TRY in 1 2; do
        ONE="$(timeout 1500 xvfb-run -a mono "$RUNNER" "${BIN}LORVAVEX.Tests.dll" -noshadow -noappdomain -parallel none -class "LORVAVEX.Tests.$CLASS" 2>&1)"
        RC=$?
        echo "$ONE" | grep -q 'Total:' && break
        [ $RC = 124 ] && break
        echo "$CLASS: the runner ended without its summary (exit $RC)$([ $TRY = 1 ] && echo ', run again')" >&2
        echo "$ONE" | grep -vE '^\s*$' | tail -15 >&2
    done
    echo "$ONE" | grep -q 'Total:' || ONE="$ONE
   $CLASS  Total: 1, Errors: 1, Failed: 0, Skipped: 0"
    OUT="$OUT
$ONE"
done
echo "$OUT" | grep -vE '^\s*$' | grep -vE 'Total:|Discover|Starting:|Finished:|xUnit.net Console|=== TEST EXECUTION' | tail -40
# The names of the failed tests, whatever the length of the output.
echo "$OUT" | grep -E '\[FAIL\]' || true
# Each class's summary line: "Total: N, Errors: N, Failed: N, Skipped: N".
SUM() { echo "$OUT" | sed -n "s/.*Total: .*$1: \([0-9]*\).*/\1/p" | awk '{s+=$1} END {print s+0}'; }
TOTAL=$(echo "$OUT" | sed -n 's/.*Total: \([0-9]*\).*/\1/p' | awk '{s+=$1} END {print s+0}')
FAILED=$(SUM Failed); ERRORS=$(SUM Errors); SKIPPED=$(SUM Skipped)
[ -n "$CLASSES" ] || ERRORS=1
FAILED=$((FAILED + ERRORS))
PASSED=$((TOTAL - FAILED - SKIPPED))
echo "$PASSED passed, $FAILED failed"
[ "$FAILED" -eq 0 ] && [ "$PASSED" -gt 0 ]
