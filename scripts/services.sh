# Sourced by test.sh and start.sh: installs what a new machine lacks, builds, starts and stops the services.
ROOT="$(cd "$(dirname "${BASH_SOURCE[0]}")/.." && pwd)"
# LVX_SLOT (optional) gives a build its own bin/ and .run/ folders (see Directory.Build.props).
BIN="$ROOT/bin/${LVX_SLOT:+$LVX_SLOT/}"
RUN="$ROOT/.run/${LVX_SLOT:+$LVX_SLOT/}"
export MONO_IOMAP=all
# Mono's file dialogs fall back to the user's Desktop folder when the folder they showed last is gone; a Windows profile
# always has one, and without it each Open or Save only says that the folder does not exist, and the dialog stays up.
mkdir -p "$HOME/Desktop"
MARIADB_PORT="${LVX_MARIADB_PORT:-3307}"

lvx_install() {
    local need=()
    command -v mono >/dev/null || need+=(mono-complete)
    command -v xvfb-run >/dev/null || need+=(xvfb xauth)
    command -v mariadbd >/dev/null || [ -x /usr/sbin/mariadbd ] || need+=(mariadb-server)
    if [ ${#need[@]} -gt 0 ]; then
        apt-get update -qq && DEBIAN_FRONTEND=noninteractive apt-get install -y -qq "${need[@]}" >/dev/null
    fi
}

lvx_build() {
    dotnet build "$ROOT/LORVAVEX.sln" -nologo -v:q -clp:ErrorsOnly
}

lvx_start_services() {
    # One set of services at a time on this machine: they listen on fixed local ports. The lock is held until the shell ends.
    if [ -z "${LVX_LOCKED:-}" ]; then
        exec 9>/tmp/lvx-test.lock
        flock 9
        export LVX_LOCKED=1
    fi
    mkdir -p "$RUN"
    if [ ! -d "$RUN/mariadb/mysql" ]; then
        mkdir -p "$RUN/mariadb"
        mariadb-install-db --no-defaults --datadir="$RUN/mariadb" --user="$(id -un)" --auth-root-authentication-method=normal >/dev/null
    fi
    # Its own temp folder: a MariaDB that starts deletes the temporary tables that it finds in its temp folder.
    mariadbd --no-defaults --datadir="$RUN/mariadb" --user="$(id -un)" --bind-address=127.0.0.1 --port="$MARIADB_PORT" \
        --socket="$RUN/mariadb.sock" --pid-file="$RUN/mariadb.pid" --tmpdir="$RUN" --lower-case-table-names=1 --skip-log-bin --innodb-strict-mode=0 \
        >"$RUN/mariadb.log" 2>&1 9>&- &
    for _ in $(seq 1 60); do
        mariadb-admin --no-defaults --socket="$RUN/mariadb.sock" -uroot ping >/dev/null 2>&1 && break
        sleep 0.5
    done
    # The stand-ins (stubs/SqlServer, stubs/LicenseService): each port is in its .exe.config; a stand-in is up once its port answers.
    LVX_MARIADB_PORT="$MARIADB_PORT" lvx_start_standin SqlServerStandIn sqlserver "${LVX_SQLSERVER_PORT:-}"
    lvx_start_standin LicenseServiceStandIn license ""
}

lvx_start_standin() { # EXE-NAME RUN-NAME [PORT]
    [ -f "${BIN}$1.exe" ] || return 0
    mono "${BIN}$1.exe" >"$RUN/$2.log" 2>&1 9>&- &
    echo $! >"$RUN/$2.pid"
    local port="${3:-$(sed -n 's/.*key="Port" value="\([0-9]*\)".*/\1/p' "${BIN}$1.exe.config")}"
    for _ in $(seq 1 60); do
        (exec 3<>"/dev/tcp/127.0.0.1/$port") 2>/dev/null && break
        sleep 0.5
    done
}

lvx_stop_services() {
    local p
    for p in sqlserver license; do
        [ -f "$RUN/$p.pid" ] || continue
        kill "$(cat "$RUN/$p.pid")" 2>/dev/null
        tail --pid="$(cat "$RUN/$p.pid")" -f /dev/null 2>/dev/null
        rm -f "$RUN/$p.pid"
    done
    mariadb-admin --no-defaults --socket="$RUN/mariadb.sock" -uroot shutdown >/dev/null 2>&1 || true
}
