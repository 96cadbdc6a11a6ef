#!/usr/bin/env bash
# Stand-in for the restaurant's SQL Server: a private PostgreSQL 15 cluster on 127.0.0.1:55432.
#
#   stubs/db/cluster.sh FOLDER         create (first time) and start the cluster in FOLDER,
#                                      with database "adisyon" loaded from host.sql
#   stubs/db/cluster.sh stop FOLDER    stop it
#
# Idempotent: a second start only makes sure the server runs. Trust authentication, user "adisyon".
# Run as root, the server runs as the "postgres" system user (initdb refuses root).
set -euo pipefail

PORT=55432
DB=adisyon
USR=adisyon
HERE="$(cd "$(dirname "${BASH_SOURCE[0]}")" && pwd)"

eylem=start
if [ "${1:-}" = "stop" ] || [ "${1:-}" = "start" ]; then eylem="$1"; shift; fi
[ $# -ge 1 ] || { echo "usage: $0 [start|stop] FOLDER" >&2; exit 2; }
mkdir -p "$1"
DIR="$(cd "$1" && pwd)"
DATA="$DIR/data"

BIN="$(dirname "$(command -v initdb 2>/dev/null || true)")"
if [ ! -x "$BIN/pg_ctl" ]; then BIN="$(pg_config --bindir 2>/dev/null || true)"; fi
if [ ! -x "$BIN/pg_ctl" ]; then BIN="$(ls -d /usr/lib/postgresql/15/bin 2>/dev/null || true)"; fi
[ -x "$BIN/pg_ctl" ] || { echo "PostgreSQL 15 server binaries not found" >&2; exit 1; }

# run a server program as a non-root user
pg() {
    if [ "$(id -u)" = "0" ]; then runuser -u postgres -- "$@"; else "$@"; fi
}

calisiyor() { pg "$BIN/pg_ctl" -D "$DATA" status >/dev/null 2>&1; }

if [ "$eylem" = "stop" ]; then
    if [ -f "$DATA/PG_VERSION" ] && calisiyor; then pg "$BIN/pg_ctl" -D "$DATA" -m fast -w stop; fi
    exit 0
fi

if [ ! -f "$DATA/PG_VERSION" ]; then
    [ "$(id -u)" = "0" ] && chown postgres "$DIR"
    pg "$BIN/initdb" -D "$DATA" -U "$USR" -E UTF8 --locale=C.UTF-8 \
        --locale-provider=icu --icu-locale=tr-TR --auth=trust >/dev/null
    cat >> "$DATA/postgresql.conf" <<EOF
listen_addresses = '127.0.0.1'
port = $PORT
unix_socket_directories = '$DIR'
datestyle = 'iso, dmy'
lc_messages = 'C'
fsync = off
EOF
fi

if ! calisiyor; then
    pg "$BIN/pg_ctl" -D "$DATA" -l "$DIR/server.log" -w start >/dev/null
fi

PSQL=(psql -X -q -v ON_ERROR_STOP=1 -h 127.0.0.1 -p "$PORT" -U "$USR")
if [ "$("${PSQL[@]}" -d postgres -tAc "SELECT 1 FROM pg_database WHERE datname = '$DB'")" != "1" ]; then
    "${PSQL[@]}" -d postgres -c "CREATE DATABASE $DB"
    "${PSQL[@]}" -d postgres -c "ALTER DATABASE $DB SET datestyle = 'iso, dmy'"
    "${PSQL[@]}" -d "$DB" -f "$HERE/host.sql"
fi
echo "PostgreSQL running on 127.0.0.1:$PORT, database $DB (folder $DIR)"
