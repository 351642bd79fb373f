#!/usr/bin/env bash
# The project's one script.
#   ./run.sh test            install what is missing, build every project, run every test project
#   ./run.sh start [options] start the program: the host stand-in with the add-in
set -e
cd "$(dirname "$0")"
export MONO_IOMAP=all
# Mono's corlib finds ole32 (stubs/native) only through the library search path.
export LD_LIBRARY_PATH=$PWD/stubs/native${LD_LIBRARY_PATH:+:$LD_LIBRARY_PATH}
# Every project of the build; test projects are found under tests/.
PROJECTS="stubs/ESRI/ESRI.ArcGIS.csproj
001_ESRIArcGISArcCatalog/src/ESRI.ArcGIS.ArcCatalog.csproj
003_gardaLor/src/gardaLor.csproj
002_SolbeNix/src/SolbeNix.vbproj
stubs/ArcMap/ArcMap.csproj"

install() {
    local need=()
    command -v mono >/dev/null || need+=(mono-complete)
    command -v Xvfb >/dev/null || need+=(xvfb)
    command -v xauth >/dev/null || need+=(xauth)
    command -v python3 >/dev/null || need+=(python3)
    command -v gcc >/dev/null || need+=(gcc)
    command -v make >/dev/null || need+=(make)
    if [ ${#need[@]} -gt 0 ]; then
        apt-get update -qq
        DEBIAN_FRONTEND=noninteractive apt-get install -y -qq "${need[@]}" >/dev/null
    fi
}

# Builds the projects named (default: all) and the native stand-ins.
build() {
    make -s -C stubs/native
    for p in ${*:-$PROJECTS}; do
        dotnet build "$p" -nologo -v q -clp:ErrorsOnly
    done
}

display() {
    if [ -z "$DISPLAY" ]; then
        Xvfb :87 -nolisten tcp >/dev/null 2>&1 &
        XVFB=$!
        export DISPLAY=:87
    fi
}

sde() {
    set -a; . stubs/sde/login.env; set +a
    stubs/sde/server.sh start
    SDE=1
}

# The web stand-in answers the add-in's http addresses (search server, update page) as its proxy.
web() {
    export WEB_PORT=${WEB_PORT:-8642} http_proxy=http://127.0.0.1:${WEB_PORT:-8642} no_proxy=localhost,127.0.0.1
    stubs/web/server.sh start
}

stop_services() {
    stubs/web/server.sh stop
    [ -n "$XVFB" ] && kill "$XVFB" 2>/dev/null || true
    [ -n "$SDE" ] && stubs/sde/server.sh stop || true
}

case "$1" in
test)
    install
    build $PROJECTS tests/*/*.*proj
    display
    trap stop_services EXIT
    sde
    web
    fail=0
    for p in tests/*/*.*proj; do
        dotnet test "$p" -nologo --no-build || fail=1
    done
    exit $fail
    ;;
start)
    shift
    install
    build stubs/ArcMap/ArcMap.csproj
    display
    trap stop_services EXIT
    sde
    web
    mono stubs/ArcMap/bin/Debug/net48/ArcMap.exe "$@"
    ;;
*)
    echo "usage: ./run.sh test | ./run.sh start [options]" >&2
    exit 2
    ;;
esac
