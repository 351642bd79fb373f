#!/usr/bin/env bash
# Starts (in the background) or stops the web stand-in (server.py): the search server and update page.
# Settings: WEB_PORT (default 8642), WEB_UPDATE_PAGE; the pid and log files go to WEB_RUN_DIR (default /tmp).
cd "$(dirname "$0")"
PORT=${WEB_PORT:-8642}
PID=${WEB_RUN_DIR:-/tmp}/web-standin-$PORT.pid
case "$1" in
start)
    if [ -f "$PID" ] && kill -0 "$(cat "$PID")" 2>/dev/null; then exit 0; fi
    WEB_PORT=$PORT nohup python3 server.py >"${PID%.pid}.log" 2>&1 &
    echo $! >"$PID"
    for _ in $(seq 50); do
        (exec 3<>"/dev/tcp/127.0.0.1/$PORT") 2>/dev/null && exit 0
        kill -0 "$(cat "$PID")" 2>/dev/null || break
        sleep 0.1
    done
    echo "web stand-in did not start on port $PORT (see ${PID%.pid}.log)" >&2
    exit 1
    ;;
stop)
    [ -f "$PID" ] && kill "$(cat "$PID")" 2>/dev/null
    rm -f "$PID"
    ;;
*)
    echo "usage: $0 start|stop" >&2
    exit 2
    ;;
esac
