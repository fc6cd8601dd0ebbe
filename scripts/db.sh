#!/usr/bin/env bash
# Start or stop the MariaDB server for Galvevo.
#
#   scripts/db.sh start   initialise .run/mysql if needed, start the server on
#                         127.0.0.1:3307 (socket .run/mysqld.sock), then drop,
#                         recreate and load database galvevo from db/schema.sql
#                         and db/seed.sql. If the server already runs, only reload.
#                         Then makes the seeded photos' files (make_pictures).
#   scripts/db.sh stop    stop the server started by "start".
#
# Program connection string:
#   server=127.0.0.1;port=3307;database=galvevo;uid=galvevo;pwd=galvevo;charset=utf8mb4;Allow User Variables=True;Convert Zero Datetime=True
# Needs the Debian package mariadb-server (no service has to run).
set -euo pipefail

ROOT=$(cd "$(dirname "${BASH_SOURCE[0]}")/.." && pwd)
RUN="$ROOT/.run"
DATADIR="$RUN/mysql"
SOCK="$RUN/mysqld.sock"
# A Unix socket path must stay short; fall back to /tmp for a deep checkout.
if [ "${#SOCK}" -gt 100 ]; then
    SOCK="/tmp/galvevo-mysqld-$(printf '%s' "$ROOT" | md5sum | cut -c1-8).sock"
fi
PIDFILE="$RUN/mysqld.pid"
ERRLOG="$RUN/mysqld.log"
CNF="$ROOT/db/my.cnf"
PORT=3307
DB=galvevo
DB_USER=galvevo
DB_PASS=galvevo

export PATH="$PATH:/usr/sbin:/usr/local/sbin"

die() { echo "db.sh: $*" >&2; exit 1; }

pick() {  # first command found among the arguments
    local c
    for c in "$@"; do
        if command -v "$c" >/dev/null 2>&1; then command -v "$c"; return 0; fi
    done
    return 1
}

find_tools() {
    SERVER=$(pick mariadbd mysqld) || die "mariadbd not found (apt-get install mariadb-server)"
    INSTALL_DB=$(pick mariadb-install-db mysql_install_db) || die "mariadb-install-db not found"
    CLIENT=$(pick mariadb mysql) || die "mariadb client not found"
    ADMIN=$(pick mariadb-admin mysqladmin) || die "mariadb-admin not found"
}

# The OS user runs the server and owns the data; install-db gives this user a
# socket-authenticated admin account (root for root).
OS_USER=$(id -un)
USER_OPT=()
if [ "$(id -u)" -eq 0 ]; then USER_OPT=(--user=root); fi

sql_admin() {  # run SQL as the admin account over the socket
    "$CLIENT" --no-defaults --socket="$SOCK" -u "$OS_USER" --default-character-set=utf8mb4 "$@"
}

server_pid() {
    [ -f "$PIDFILE" ] || return 1
    local pid
    pid=$(cat "$PIDFILE" 2>/dev/null) || return 1
    [ -n "$pid" ] && kill -0 "$pid" 2>/dev/null || return 1
    case "$(cat "/proc/$pid/comm" 2>/dev/null || echo mariadbd)" in
        mariadbd|mysqld) echo "$pid" ;;
        *) return 1 ;;
    esac
}

alive() {
    "$ADMIN" --no-defaults --socket="$SOCK" -u "$OS_USER" --connect-timeout=2 ping >/dev/null 2>&1
}

init_datadir() {
    [ -d "$DATADIR/mysql" ] && return 0
    echo "db.sh: initialising $DATADIR"
    mkdir -p "$DATADIR"
    "$INSTALL_DB" --defaults-file="$CNF" ${USER_OPT[@]+"${USER_OPT[@]}"} \
        --datadir="$DATADIR" --auth-root-authentication-method=socket \
        --auth-root-socket-user="$OS_USER" --skip-test-db \
        >"$RUN/install-db.log" 2>&1 \
        || { cat "$RUN/install-db.log" >&2; rm -rf "$DATADIR"; die "mariadb-install-db failed"; }
}

start_server() {
    rm -f "$SOCK" "$PIDFILE"    # stale files of a server that is not running
    echo "db.sh: starting MariaDB on 127.0.0.1:$PORT"
    : >"$ERRLOG"
    # setsid: the server outlives this script and its terminal.
    setsid "$SERVER" --defaults-file="$CNF" ${USER_OPT[@]+"${USER_OPT[@]}"} \
        --datadir="$DATADIR" --socket="$SOCK" --pid-file="$PIDFILE" \
        --port="$PORT" --log-error="$ERRLOG" \
        </dev/null >/dev/null 2>&1 &
    SERVER_PID=$!
    wait_alive
}

wait_alive() {  # up to 60 s for the server to answer
    local i
    for i in $(seq 1 120); do
        if alive; then return 0; fi
        if ! server_pid >/dev/null && { [ -z "${SERVER_PID:-}" ] || ! kill -0 "$SERVER_PID" 2>/dev/null; }; then
            tail -n 30 "$ERRLOG" >&2
            die "server is not running (log: $ERRLOG)"
        fi
        sleep 0.5
    done
    tail -n 30 "$ERRLOG" >&2
    die "server did not answer within 60 s (log: $ERRLOG)"
}

load_database() {
    echo "db.sh: (re)creating database $DB"
    sql_admin <<SQL
DROP DATABASE IF EXISTS $DB;
DROP DATABASE IF EXISTS dbo;
CREATE DATABASE $DB CHARACTER SET utf8mb4 COLLATE utf8mb4_general_ci;
CREATE USER IF NOT EXISTS '$DB_USER'@'127.0.0.1' IDENTIFIED BY '$DB_PASS';
CREATE USER IF NOT EXISTS '$DB_USER'@'localhost' IDENTIFIED BY '$DB_PASS';
ALTER USER '$DB_USER'@'127.0.0.1' IDENTIFIED BY '$DB_PASS';
ALTER USER '$DB_USER'@'localhost' IDENTIFIED BY '$DB_PASS';
GRANT ALL PRIVILEGES ON $DB.* TO '$DB_USER'@'127.0.0.1', '$DB_USER'@'localhost';
GRANT ALL PRIVILEGES ON dbo.* TO '$DB_USER'@'127.0.0.1', '$DB_USER'@'localhost';
FLUSH PRIVILEGES;
SQL
    sql_admin "$DB" <"$ROOT/db/schema.sql" || die "loading db/schema.sql failed"
    sql_admin "$DB" <"$ROOT/db/seed.sql" || die "loading db/seed.sql failed"
    # The program's account, over TCP as the program connects.
    "$CLIENT" --no-defaults --protocol=TCP -h 127.0.0.1 -P "$PORT" \
        -u "$DB_USER" -p"$DB_PASS" --default-character-set=utf8mb4 "$DB" \
        -e "SELECT COUNT(*) FROM employee" >/dev/null \
        || die "user $DB_USER cannot connect over TCP"
    echo "db.sh: ready: server=127.0.0.1;port=$PORT;database=$DB;uid=$DB_USER;pwd=$DB_PASS"
}

# The seeded photos' files (their folders are dated by the seed's news day): one placeholder
# JPEG at each stored path, under the server folder (App.config serverpath) of each built
# program folder. A register photo (...\CENTERSTORIES\...) also gets the copies the program
# reads for it (thumbnail, large, semi-processed, processed); a library photo
# (\\LibraryServerIP\...) goes where changepath.pathchnage maps the share.
make_pictures() {
    local img="$RUN/photo.jpg" dir server p f
    convert -size 160x120 xc:steelblue -fill orange -draw "circle 80,60 80,25" "$img" \
        || die "convert (ImageMagick) failed"
    local paths
    paths=$(sql_admin -N -r "$DB" -e "SELECT filepath FROM photoinfo UNION SELECT path FROM storypictures
        UNION SELECT filepath FROM photoinfo_agency UNION SELECT filepath FROM photolibrary")
    for dir in "$ROOT"/src/bin/*/net48 "$ROOT"/tests/bin/*/net48; do
        [ -f "$dir/Galvevo.exe.config" ] || continue
        server=$(sed -n 's/.*key="serverpath" value="\([^"]*\)".*/\1/p' "$dir/Galvevo.exe.config")
        while IFS= read -r p; do
            p=$(printf '%s' "$p" | sed -e 's/^\\\\[^\\]*\\//' -e 's/\\/\//g')
            for f in "$p" "${p/CENTERSTORIES/PICTURES/THUMB}" "${p/CENTERSTORIES/PICTURES/LARGE}" \
                     "${p/CENTERSTORIES/SEMIPROCESSEDIMAGE}" "${p/CENTERSTORIES/PROCESSEDIMAGE}"; do
                mkdir -p "$(dirname "$dir/$server/$f")"
                cp "$img" "$dir/$server/$f"
            done
        done <<<"$paths"
    done
}

stop_server() {
    local pid
    if ! pid=$(server_pid); then
        echo "db.sh: not running"
        rm -f "$PIDFILE"
        return 0
    fi
    echo "db.sh: stopping MariaDB (pid $pid)"
    "$ADMIN" --no-defaults --socket="$SOCK" -u "$OS_USER" shutdown >/dev/null 2>&1 || kill "$pid" 2>/dev/null || true
    local i
    for i in $(seq 1 120); do
        kill -0 "$pid" 2>/dev/null || { rm -f "$PIDFILE"; return 0; }
        sleep 0.5
    done
    die "server (pid $pid) did not stop within 60 s"
}

case "${1:-}" in
    start)
        find_tools
        mkdir -p "$RUN"
        if server_pid >/dev/null; then
            echo "db.sh: already running"
            wait_alive
        else
            init_datadir
            start_server
        fi
        load_database
        make_pictures
        ;;
    stop)
        find_tools
        stop_server
        ;;
    *)
        echo "usage: $0 start|stop" >&2
        exit 2
        ;;
esac
