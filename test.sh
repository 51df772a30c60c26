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
# The runner names each test as it starts and ends (-verbose), so the last one named tells where a run stopped.
# Mono itself can die of a native fault (a SIGSEGV in its X11 driver, seen when code opened a window on a worker
# thread, see README): a run whose runner ends without its summary is run once more, and counts as failed if that
# one ends the same way. A run that still hangs is stopped: the tries share 80 minutes, and the test it stopped in is named.
DEADLINE=$((SECONDS + 4800))
for TRY in 1 2; do
    [ $((DEADLINE - SECONDS)) -gt 60 ] || break
    OUT="$(timeout $((DEADLINE - SECONDS)) xvfb-run -a mono "$RUNNER" "${BIN}LORVAVEX.Tests.dll" -noshadow -noappdomain -parallel none -verbose 2>&1)"
    RC=$?
    echo "$OUT" | grep -q 'Total:' && break
    [ $RC = 124 ] && { echo "The run was stopped at its time limit in:" >&2; echo "$OUT" | grep '\[STARTING\]' | tail -1 >&2; break; }
    echo "The runner ended without its summary (exit $RC)$([ $TRY = 1 ] && echo ', run again'):" >&2
    echo "$OUT" | grep -vE '^\s*$' | tail -15 >&2
done
echo "$OUT" | grep -vE '^\s*$' | grep -vE '\[(STARTING|FINISHED)\]' | tail -40
# The names of the failed tests, whatever the length of the output.
echo "$OUT" | grep -E '\[FAIL\]' || true
TOTAL=$(echo "$OUT" | sed -n 's/.*Total: \([0-9]*\).*/\1/p' | tail -1)
FAILED=$(echo "$OUT" | sed -n 's/.*Failed: \([0-9]*\).*/\1/p' | tail -1)
ERRORS=$(echo "$OUT" | sed -n 's/.*Errors: \([0-9]*\).*/\1/p' | tail -1)
SKIPPED=$(echo "$OUT" | sed -n 's/.*Skipped: \([0-9]*\).*/\1/p' | tail -1)
TOTAL=${TOTAL:-0}; FAILED=${FAILED:-0}; ERRORS=${ERRORS:-1}; SKIPPED=${SKIPPED:-0}
FAILED=$((FAILED + ERRORS))
PASSED=$((TOTAL - FAILED - SKIPPED))
echo "$PASSED passed, $FAILED failed"
[ "$FAILED" -eq 0 ] && [ "$PASSED" -gt 0 ]
