# SQL Server stand-in: replaces SQL Server, which can't be had here, by handing the work to PostgreSQL.
# (bash script: run it as bash stubs/db.sh ...)
#
# Starts or stops a throwaway PostgreSQL cluster and the TDS stand-in (stubs/SqlServer) in front of it.
#   bash stubs/db.sh start <dir> [demo.sql]
#       First time: creates a cluster under <dir>/pg (owned by the postgres user when run as root), on a free
#       port of 127.0.0.1 with its socket inside it, and the database mitavo. Every time: starts what is not
#       running, starts the stand-in on another free port (pid in <dir>/standin.pid, log in <dir>/standin.log),
#       which loads src/Schema.sql when mitavo has no tables and demo.sql when the table it first inserts into
#       is empty; writes the SqlClient connection string to <dir>/conn and prints it (only that, on stdout).
#   bash stubs/db.sh stop <dir>
#       Stops the stand-in and the cluster started for <dir>.
# Needs PostgreSQL's server (apt-get install postgresql; a system cluster it may start is left alone) and a
# built stand-in (dotnet build stubs/SqlServer/SqlServerStandIn.vbproj).
set -euo pipefail

usage() { echo "usage: bash stubs/db.sh start <dir> [demo.sql] | stop <dir>" >&2; exit 2; }
say() { echo "db.sh: $*" >&2; }
die() { say "$*"; exit 1; }

cmd=${1:-}
dir=${2:-}
demo=${3:-}
[ -n "$cmd" ] && [ -n "$dir" ] || usage
root=$(cd "$(dirname "${BASH_SOURCE[0]}")/.." && pwd)
dll=$root/stubs/SqlServer/bin/Debug/net10.0/SqlServerStandIn.dll
mkdir -p "$dir"
dir=$(cd "$dir" && pwd)
if [ -n "$demo" ]; then
    [ -f "$demo" ] || die "no demo file $demo"
    demo=$(cd "$(dirname "$demo")" && pwd)/$(basename "$demo")
fi
cd /   # every path is absolute now; the postgres user may not be allowed into the caller's folder
pgbin=$(ls -d /usr/lib/postgresql/*/bin 2>/dev/null | sort -V | tail -1)
[ -n "$pgbin" ] && [ -x "$pgbin/initdb" ] || die "PostgreSQL's server is not installed (apt-get install postgresql)"

# PostgreSQL refuses to run as root: as root, its commands run as the postgres user.
as_pg() {
    if [ "$(id -u)" = 0 ]; then runuser -u postgres -- "$@"; else "$@"; fi
}
listening() { (exec 3<>"/dev/tcp/127.0.0.1/$1") 2>/dev/null; }
free_port() {
    local p
    for p in $(shuf -i 20000-45000 -n 200); do
        listening "$p" || { echo "$p"; return; }
    done
    die "no free port found"
}
standin_running() {
    local pid
    pid=$(cat "$dir/standin.pid" 2>/dev/null) || return 1
    [ -n "$pid" ] && kill -0 "$pid" 2>/dev/null && grep -q SqlServerStandIn "/proc/$pid/cmdline" 2>/dev/null
}
# The cluster's folder: <dir>/pg, or, when the postgres user cannot reach into <dir> (say under /root),
# a folder in /tmp that <dir>/pg links to.
pg_folder() {
    if [ -L "$dir/pg" ] && [ ! -e "$dir/pg" ]; then rm "$dir/pg"; fi   # its /tmp folder was cleaned away
    if [ ! -e "$dir/pg" ]; then
        mkdir -p "$dir/pg"
        if [ "$(id -u)" = 0 ]; then
            chown postgres:postgres "$dir/pg"
            if ! runuser -u postgres -- test -w "$dir/pg"; then
                rmdir "$dir/pg"
                ln -s "$(mktemp -d /tmp/standin-pg.XXXXXX)" "$dir/pg"
                chown postgres:postgres "$(readlink -f "$dir/pg")"
            fi
        fi
    fi
    readlink -f "$dir/pg"
}

start() {
    local pg pgport port pgstarted=0
    pg=$(pg_folder)
    if [ ! -f "$pg/data/PG_VERSION" ]; then
        say "creating a PostgreSQL cluster in $pg/data"
        as_pg mkdir -p "$pg/sock"
        if ! as_pg "$pgbin/initdb" -D "$pg/data" -U postgres -A trust -E UTF8 --locale=C.UTF-8 >"$dir/initdb.log" 2>&1; then
            as_pg rm -rf "$pg/data"
            as_pg "$pgbin/initdb" -D "$pg/data" -U postgres -A trust -E UTF8 --no-locale >"$dir/initdb.log" 2>&1 ||
                die "initdb failed, see $dir/initdb.log"
        fi
        as_pg tee -a "$pg/data/postgresql.conf" >/dev/null <<EOF
# throwaway cluster for the SQL Server stand-in
listen_addresses = '127.0.0.1'
unix_socket_directories = '$pg/sock'
fsync = off
synchronous_commit = off
full_page_writes = off
shared_buffers = 32MB
max_connections = 300
EOF
    fi
    if as_pg "$pgbin/pg_ctl" -D "$pg/data" status >/dev/null 2>&1; then
        pgport=$(cat "$dir/pgport")
    else
        pgport=$(cat "$dir/pgport" 2>/dev/null || true)
        if [ -z "$pgport" ] || listening "$pgport"; then pgport=$(free_port); fi
        echo "$pgport" >"$dir/pgport"
        say "starting PostgreSQL on 127.0.0.1:$pgport"
        as_pg "$pgbin/pg_ctl" -D "$pg/data" -l "$pg/log" -o "-p $pgport" -w -t 60 start >/dev/null ||
            die "PostgreSQL did not start, see $pg/log"
        pgstarted=1
    fi
    local psql=("$pgbin/psql" -X -q -h 127.0.0.1 -p "$pgport" -U postgres)
    if [ "$("${psql[@]}" -d postgres -tAc "SELECT 1 FROM pg_database WHERE datname = 'mitavo'")" != 1 ]; then
        "${psql[@]}" -d postgres -c "CREATE DATABASE mitavo" >/dev/null
    fi

    # A stand-in still talking to an earlier PostgreSQL is restarted with the new one.
    if standin_running && [ "$pgstarted" = 1 ]; then stop_standin; fi
    if standin_running; then
        port=$(cat "$dir/port")
    else
        [ -f "$dll" ] || die "no $dll: run dotnet build stubs/SqlServer/SqlServerStandIn.vbproj first"
        port=$(free_port)
        echo "$port" >"$dir/port"
        local data=()
        if [ -n "$demo" ]; then
            local table
            table=$(grep -ioE 'insert[[:space:]]+into[[:space:]]+\[?[A-Za-z_][A-Za-z0-9_]*' "$demo" | head -1 | awk '{print $NF}' | tr -d '[')
            data=(--script-if-empty "$demo" "${table:-OfflineCallInfo}")
        fi
        say "starting the SQL Server stand-in on 127.0.0.1:$port"
        nohup dotnet "$dll" --port "$port" --pg "Host=127.0.0.1;Port=$pgport;Username=postgres" --db mitavo \
            --script "$root/src/Schema.sql" "${data[@]}" >"$dir/standin.log" 2>&1 </dev/null &
        echo $! >"$dir/standin.pid"
        local i
        for i in $(seq 1 240); do
            listening "$port" && break
            if ! standin_running; then
                cat "$dir/standin.log" >&2
                die "the stand-in stopped, see $dir/standin.log"
            fi
            sleep 0.5
        done
        listening "$port" || die "the stand-in does not answer on $port, see $dir/standin.log"
    fi
    echo "Data Source=127.0.0.1,$port;Initial Catalog=mitavo;User ID=sa;Password=standin" >"$dir/conn"
    cat "$dir/conn"
}

stop_standin() {
    local pid i
    if standin_running; then
        pid=$(cat "$dir/standin.pid")
        kill "$pid" 2>/dev/null || true
        for i in $(seq 1 40); do
            kill -0 "$pid" 2>/dev/null || break
            sleep 0.25
        done
        kill -9 "$pid" 2>/dev/null || true
    fi
    rm -f "$dir/standin.pid"
}

stop() {
    stop_standin
    if [ -e "$dir/pg" ]; then
        local pg
        pg=$(readlink -f "$dir/pg")
        if [ -f "$pg/data/PG_VERSION" ] && as_pg "$pgbin/pg_ctl" -D "$pg/data" status >/dev/null 2>&1; then
            as_pg "$pgbin/pg_ctl" -D "$pg/data" -m fast -w stop >/dev/null
        fi
    fi
    say "stopped"
}

case "$cmd" in
    start) start ;;
    stop) stop ;;
    *) usage ;;
esac
