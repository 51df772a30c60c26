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
# thread, see README), and a test can hang (a modal window that nothing answers): a run whose runner ends without its
# summary, or that shows no line for 10 minutes (the longest test takes about one), is stopped, the test it stopped
# in is named, and it is run once more; it counts as failed if that one ends the same way. Both tries end 75 minutes
# after this script started (CI stops the whole job at 90, installs and build included).
DEADLINE=4500
LOG="$(mktemp)"
for TRY in 1 2; do
    [ $((DEADLINE - SECONDS)) -gt 60 ] || break
    timeout $((DEADLINE - SECONDS)) xvfb-run -a mono "$RUNNER" "${BIN}LORVAVEX.Tests.dll" -noshadow -noappdomain -parallel none -verbose >"$LOG" 2>&1 &
    RUNNING=$!
    STALLED=""
    while kill -0 $RUNNING 2>/dev/null; do
        sleep 5
        if [ -z "$STALLED" ] && [ $(($(date +%s) - $(stat -c %Y "$LOG"))) -gt 600 ]; then
            STALLED=1
            pkill -KILL -f "^mono $RUNNER"
        fi
    done
    wait $RUNNING
    RC=$?
    OUT="$(cat "$LOG")"
    echo "$OUT" | grep -q 'Total:' && break
    if [ $RC = 124 ] || [ -n "$STALLED" ]; then
        echo "The run was stopped $([ $RC = 124 ] && echo 'at its time limit' || echo 'after 10 minutes with no line') in:" >&2
        echo "$OUT" | grep '\[STARTING\]' | tail -1 >&2
    else
        echo "The runner ended without its summary (exit $RC):" >&2
        echo "$OUT" | grep -vE '^\s*$' | tail -15 >&2
    fi
    [ $RC = 124 ] && break
    [ $TRY = 1 ] && echo "Run again." >&2
done
rm -f "$LOG"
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
