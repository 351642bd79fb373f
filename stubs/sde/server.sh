#!/usr/bin/env bash
# Stand-in for the geodatabase server: a MariaDB server on loopback with its own data folder,
# holding the schemas, Oracle-style functions and sample rows of this folder.
#   server.sh start   initialise a fresh data folder, start the server, load the data
#   server.sh stop    stop it
# Settings (environment, else login.env): SDE_HOST, SDE_PORT, SDE_USER, SDE_PASSWORD, SDE_DATADIR.
set -e
HERE=$(cd "$(dirname "$0")" && pwd)
set -a; . "$HERE/login.env"; set +a
DIR=${SDE_DATADIR:-${TMPDIR:-/tmp}/sde-stand-in-$SDE_PORT}
SOCK=$DIR/mysqld.sock
PIDFILE=$DIR/mysqld.pid

stop() {
    [ -f "$PIDFILE" ] || { rm -rf "$DIR"; return 0; }
    local pid
    pid=$(cat "$PIDFILE")
    kill "$pid" 2>/dev/null || true
    for _ in $(seq 60); do kill -0 "$pid" 2>/dev/null || break; sleep 0.5; done
    rm -rf "$DIR"
}

sql() { mariadb --no-defaults --socket="$SOCK" -u root "$@"; }

start() {
    command -v mariadbd >/dev/null || {
        apt-get update -qq
        DEBIAN_FRONTEND=noninteractive apt-get install -y -qq mariadb-server >/dev/null
    }
    stop
    rm -rf "$DIR"
    mkdir -p "$DIR/data"
    mariadb-install-db --no-defaults --datadir="$DIR/data" --user=root \
        --lower-case-table-names=1 --skip-test-db >"$DIR/install.log" 2>&1
    mariadbd --no-defaults --datadir="$DIR/data" --user=root --socket="$SOCK" --pid-file="$PIDFILE" \
        --bind-address="$SDE_HOST" --port="$SDE_PORT" --lower-case-table-names=1 --skip-name-resolve \
        --log-error="$DIR/error.log" >/dev/null 2>&1 &
    for _ in $(seq 60); do sql -e 'select 1' >/dev/null 2>&1 && break; sleep 0.5; done
    sql -e 'select 1' >/dev/null || { cat "$DIR/error.log" >&2; exit 1; }
    sql <<EOF
DELETE FROM mysql.global_priv WHERE User = '';
FLUSH PRIVILEGES;
CREATE DATABASE \`$SDE_USER\`;
CREATE USER '$SDE_USER'@'%' IDENTIFIED BY '$SDE_PASSWORD';
GRANT ALL ON \`$SDE_USER\`.* TO '$SDE_USER'@'%';
EOF
    sql < "$HERE/schema.sql"
    sql "$SDE_USER" < "$HERE/user_schema.sql"
    sql < "$HERE/data.sql"
    sql <<EOF
GRANT SELECT ON sde.* TO '$SDE_USER'@'%';
GRANT SELECT ON sde_data.* TO '$SDE_USER'@'%';
GRANT SELECT, INSERT ON gis_stats.* TO '$SDE_USER'@'%';
GRANT EXECUTE ON mdsys.* TO '$SDE_USER'@'%';
GRANT EXECUTE ON sdo_geom.* TO '$SDE_USER'@'%';
EOF
    echo "geodatabase stand-in on $SDE_HOST:$SDE_PORT, login $SDE_USER / $SDE_PASSWORD (data in $DIR)" >&2
}

case "$1" in
start) start ;;
stop) stop ;;
*) echo "usage: $0 start|stop" >&2; exit 2 ;;
esac
