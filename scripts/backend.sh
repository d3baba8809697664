#!/usr/bin/env bash
# The stand-in for the MelmeTec program's backend: MariaDB with the melmetec database and
# stubs/ApiServer (an HttpListener run under mono). This script does not build
# (dotnet build stubs/ApiServer/ApiServer.vbproj) and does not install packages.
#
#   scripts/backend.sh start               start MariaDB if needed, create database and user
#                                          melmetec/melmetec, load stubs/ApiServer/schema.sql afresh,
#                                          start ApiServer.exe and wait until it answers
#   scripts/backend.sh reset               reload schema.sql only (back to the reference rows)
#   scripts/backend.sh stop                stop ApiServer; stop MariaDB only if this script started it
#   scripts/backend.sh station TOKEN [TYPE]
#                                          give the station of TYPE (default 100, the plain one) the
#                                          token TOKEN, the program's IdEstacion() (the string hash of
#                                          its install folder); a station of a new TYPE is added.
#                                          TOKEN may be the install folder itself (any argument with
#                                          a "/", e.g. src/bin/Debug/): its token is computed
#   scripts/backend.sh version X           publish version X (what versionactual answers until the next
#                                          start or reset; else the stand-in's appSetting Version)
#   scripts/backend.sh status              say what runs
#
# State (pid files, log) lives in $MELMETEC_BACKEND_RUN (default /tmp/melmetec-backend).
set -euo pipefail

ROOT="$(cd "$(dirname "${BASH_SOURCE[0]}")/.." && pwd)"
STUB="$ROOT/stubs/ApiServer"
EXE="$STUB/bin/Debug/ApiServer.exe"
SCHEMA="$STUB/schema.sql"
RUN="${MELMETEC_BACKEND_RUN:-/tmp/melmetec-backend}"
PIDFILE="$RUN/apiserver.pid"
LOG="$RUN/apiserver.log"
STARTED_DB="$RUN/mariadb.started-by-backend.sh"
DB=melmetec DBUSER=melmetec DBPASS=melmetec

mkdir -p "$RUN"

# The API address: the Prefix of the built program's configuration.
prefix() {
    local p=""
    [ -f "$EXE.config" ] && p="$(sed -n 's/.*key="Prefix"[^>]*value="\([^"]*\)".*/\1/p' "$EXE.config" | head -n1)"
    echo "${p:-http://127.0.0.1:8089/}"
}

db_up() { mysqladmin --protocol=socket -uroot ping >/dev/null 2>&1; }

# mysql as the melmetec user over TCP, like the stand-in.
sql() { mysql --protocol=tcp -h127.0.0.1 -P3306 -u"$DBUSER" -p"$DBPASS" --default-character-set=utf8mb4 "$DB" "$@"; }

start_db() {
    if db_up; then return 0; fi
    echo "starting MariaDB"
    if [ -x /etc/init.d/mariadb ]; then
        service mariadb start </dev/null >/dev/null || true
    fi
    if ! db_up; then
        mkdir -p /run/mysqld && chown mysql:mysql /run/mysqld 2>/dev/null || true
        setsid nohup mysqld_safe </dev/null >"$RUN/mysqld_safe.log" 2>&1 &
    fi
    for _ in $(seq 1 60); do db_up && break; sleep 0.5; done
    db_up || { echo "MariaDB did not start" >&2; exit 1; }
    touch "$STARTED_DB"
}

create_db() {
    mysql --protocol=socket -uroot <<SQL
CREATE DATABASE IF NOT EXISTS $DB CHARACTER SET utf8mb4 COLLATE utf8mb4_general_ci;
CREATE USER IF NOT EXISTS '$DBUSER'@'127.0.0.1' IDENTIFIED BY '$DBPASS';
CREATE USER IF NOT EXISTS '$DBUSER'@'localhost' IDENTIFIED BY '$DBPASS';
GRANT ALL PRIVILEGES ON $DB.* TO '$DBUSER'@'127.0.0.1';
GRANT ALL PRIVILEGES ON $DB.* TO '$DBUSER'@'localhost';
FLUSH PRIVILEGES;
SQL
    # MySql.Data 6.9 (the stand-in's and the program's connector) reads SHOW COLLATION when it
    # connects and fails on the NULL ids of MariaDB's UCA-14 collations (10.10+). The old_mode
    # NO_NULL_COLLATION_IDS makes SHOW COLLATION give them ids; it changes nothing else.
    # A session setting would come too late (the connector asks before its first statement).
    mysql --protocol=socket -uroot -e "SET GLOBAL old_mode = IF(FIND_IN_SET('NO_NULL_COLLATION_IDS', @@global.old_mode), @@global.old_mode, CONCAT_WS(',', NULLIF(@@global.old_mode, ''), 'NO_NULL_COLLATION_IDS'))"
}

load_schema() { sql <"$SCHEMA"; echo "schema loaded: $SCHEMA"; }

server_pid() {
    [ -f "$PIDFILE" ] || return 1
    local pid; pid="$(cat "$PIDFILE")"
    kill -0 "$pid" 2>/dev/null && echo "$pid"
}

answers() { curl -s -m 3 -o /dev/null --data-binary 'submit=versionactual' "$(prefix)"; }

stop_server() {
    local pid
    if pid="$(server_pid)"; then
        kill "$pid" 2>/dev/null || true
        for _ in $(seq 1 20); do kill -0 "$pid" 2>/dev/null || break; sleep 0.25; done
        kill -9 "$pid" 2>/dev/null || true
        echo "ApiServer stopped (pid $pid)"
    fi
    rm -f "$PIDFILE"
}

start_server() {
    [ -f "$EXE" ] || { echo "$EXE is missing: dotnet build stubs/ApiServer/ApiServer.vbproj" >&2; exit 1; }
    stop_server
    if answers; then echo "something else already answers on $(prefix)" >&2; exit 1; fi
    # In its own session, so that it outlives the caller's process group; the pid is mono's.
    PIDFILE="$PIDFILE" EXE="$EXE" setsid bash -c 'echo $$ >"$PIDFILE"; exec mono "$EXE"' </dev/null >>"$LOG" 2>&1 &
    for _ in $(seq 1 20); do [ -s "$PIDFILE" ] && break; sleep 0.1; done
    for _ in $(seq 1 60); do
        if answers; then echo "ApiServer answers on $(prefix) (pid $(cat "$PIDFILE"), log $LOG)"; return 0; fi
        kill -0 "$(cat "$PIDFILE")" 2>/dev/null || break
        sleep 0.5
    done
    echo "ApiServer did not answer on $(prefix); see $LOG" >&2
    tail -n 20 "$LOG" >&2 || true
    exit 1
}

station() {
    local token="${1:?usage: backend.sh station TOKEN|DIR/ [TYPE]}" type="${2:-100}"
    if [[ "$token" == */* ]]; then
        # A folder: the token of the program installed there (its BaseDirectory's string hash under mono).
        [ -d "$token" ] || { echo "no such folder: $token" >&2; exit 1; }
        token="$(mono "$EXE" --token "$(cd "$token" && pwd)/")"
    fi
    [[ "$token" =~ ^[-A-Za-z0-9_.]+$ ]] || { echo "bad token: $token" >&2; exit 1; }
    [[ "$type" =~ ^[0-9]+$ ]] || { echo "bad station type: $type" >&2; exit 1; }
    sql <<SQL
-- A token names one station: another station holding it gets its placeholder back.
UPDATE MelmeTecCompanyEstacion SET token = CONCAT('ESTACION-', tipoestacion)
 WHERE token = '$token' AND tipoestacion <> $type;
UPDATE MelmeTecCompanyEstacion SET token = '$token' WHERE IdCompany = 1 AND tipoestacion = $type LIMIT 1;
INSERT INTO MelmeTecCompanyEstacion (IdCompany, token, etiqueta, Nombre, fecreg, tipoestacion, CajaActual, numcaja,
    IdAlmVta, IdUbi, impboletafactura, impmeson, impmovcaja, impinventario,
    encabezadofactura, piefactura, encabezadonota, pienota)
SELECT 1, '$token', CONCAT('ESTACION ', $type), CONCAT('EST', $type), NOW(), $type, 1, 1, 1, 1,
    'MELMETEC_RAW', 'MELMETEC_RAW', 'MELMETEC_RAW', 'MELMETEC_INV',
    '{"efactura":[]}', '{"pfactura":[]}', '{"enota":[]}', '{"pnota":[]}'
 FROM DUAL WHERE NOT EXISTS (SELECT 1 FROM MelmeTecCompanyEstacion WHERE token = '$token');
SELECT IdCompany, token, etiqueta, tipoestacion, CajaActual, impboletafactura FROM MelmeTecCompanyEstacion WHERE token = '$token';
SQL
}

case "${1:-}" in
    start)
        start_db
        create_db
        load_schema
        start_server
        ;;
    reset)
        load_schema
        ;;
    stop)
        stop_server
        if [ -f "$STARTED_DB" ]; then
            echo "stopping MariaDB (started by this script)"
            if [ -x /etc/init.d/mariadb ]; then service mariadb stop >/dev/null 2>&1 || true; fi
            if db_up; then mysqladmin --protocol=socket -uroot shutdown || true; fi
            rm -f "$STARTED_DB"
        fi
        ;;
    station)
        shift
        station "$@"
        ;;
    version)
        [[ "${2:-}" =~ ^[0-9A-Za-z.]+$ ]] || { echo "usage: backend.sh version X" >&2; exit 2; }
        sql -e "DELETE FROM MelmeTecVersion; INSERT INTO MelmeTecVersion (Version) VALUES ('$2')"
        ;;
    status)
        if db_up; then echo "MariaDB: running"; else echo "MariaDB: stopped"; fi
        if pid="$(server_pid)"; then echo "ApiServer: pid $pid on $(prefix)"; else echo "ApiServer: stopped"; fi
        ;;
    *)
        sed -n '2,21p' "$0" | sed 's/^# \{0,1\}//'
        exit 2
        ;;
esac
