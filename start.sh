#!/usr/bin/env bash
# Usage: bash start.sh PROGRAM [arguments]   (PROGRAM: LORVAVEX, CHK_NET, ABCP, eBOOK)
# Builds if needed, starts MariaDB and the stand-ins, runs PROGRAM.exe under Mono on the current display (or Xvfb).
set -u
[ $# -ge 1 ] || { echo "usage: bash start.sh PROGRAM [arguments]"; exit 2; }
source "$(dirname "$0")/scripts/services.sh"
PROGRAM="$1"; shift
# One run at a time on this machine (tests too): the services listen on fixed local ports.
exec 9>/tmp/lvx-test.lock
flock 9
export LVX_LOCKED=1
lvx_install
[ -f "${BIN}$PROGRAM.exe" ] || lvx_build || exit 1
[ -f "${BIN}$PROGRAM.exe" ] || { echo "$PROGRAM.exe is not built yet (README, section \"Left out\")"; exit 1; }
lvx_start_services
trap lvx_stop_services EXIT
cd "$BIN"
if [ -n "${DISPLAY:-}" ]; then
    mono "$PROGRAM.exe" "$@"
else
    xvfb-run -a mono "$PROGRAM.exe" "$@"
fi
