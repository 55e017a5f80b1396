#!/usr/bin/env bash
# Kit Production. ./run.sh start: installs what it needs, builds, starts PostgreSQL with the schema,
# fastcgi-mono-server4 and nginx, and says the address. ./run.sh test: the same, then the tests.
set -euo pipefail
cd "$(dirname "$0")"
ROOT=$PWD
RUN=$ROOT/.run
export MONO_IOMAP=all

install() {
    if ! command -v mono >/dev/null || ! command -v pg_ctlcluster >/dev/null || ! command -v fastcgi-mono-server4 >/dev/null || ! command -v nginx >/dev/null; then
        apt-get update -qq
        DEBIAN_FRONTEND=noninteractive apt-get install -y -qq mono-complete postgresql mono-fastcgi-server4 nginx-light >/dev/null
    fi
}

database() {
    local cluster
    cluster=$(pg_lsclusters -h | head -1 | awk '{print $1" "$2}')
    pg_ctlcluster $cluster start 2>/dev/null || true
    until pg_isready -q -h localhost; do sleep 1; done
    su postgres -c "psql -qtAc \"SELECT 1 FROM pg_roles WHERE rolname='cssd'\"" | grep -q 1 ||
        su postgres -c "psql -qc \"CREATE ROLE cssd LOGIN PASSWORD 'cssd'\""
    su postgres -c "psql -qtAc \"SELECT 1 FROM pg_database WHERE datname='cssd'\"" | grep -q 1 ||
        su postgres -c "psql -qc 'CREATE DATABASE cssd OWNER cssd'"
    PGPASSWORD=cssd psql -qtAc "SELECT to_regclass('hospital') IS NULL" -h localhost -U cssd -d cssd | grep -q t &&
        PGPASSWORD=cssd psql -q -h localhost -U cssd -d cssd -v ON_ERROR_STOP=1 -f src/App_Data/schema.sql || true
}

build() {
    dotnet build src/App.vbproj -nologo -v q
}

start() {
    mkdir -p "$RUN"
    stop
    fastcgi-mono-server4 /applications=/:"$ROOT/src/" /socket=tcp:127.0.0.1:9000 >"$RUN/fastcgi.log" 2>&1 &
    echo $! >"$RUN/fastcgi.pid"
    cat >"$RUN/nginx.conf" <<CONF
pid $RUN/nginx.pid;
error_log $RUN/nginx-error.log;
events {}
http {
    access_log off;
    client_body_temp_path $RUN/body; fastcgi_temp_path $RUN/fastcgi; proxy_temp_path $RUN/proxy;
    uwsgi_temp_path $RUN/uwsgi; scgi_temp_path $RUN/scgi;
    server {
        listen 127.0.0.1:8080;
        root $ROOT/src;
        location / {
            include /etc/nginx/fastcgi_params;
            fastcgi_param PATH_INFO "";
            fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
            fastcgi_pass 127.0.0.1:9000;
        }
    }
}
CONF
    nginx -c "$RUN/nginx.conf"
    until curl -s -o /dev/null http://localhost:8080/Login.aspx; do sleep 1; done
    echo "Kit Production: http://localhost:8080/CSSD/KitProduction.aspx (sign in at http://localhost:8080/Login.aspx)"
}

stop() {
    [ -f "$RUN/nginx.pid" ] && kill "$(cat "$RUN/nginx.pid")" 2>/dev/null || true
    [ -f "$RUN/fastcgi.pid" ] && kill "$(cat "$RUN/fastcgi.pid")" 2>/dev/null || true
    sleep 1
}

case "${1:-start}" in
    start) install; build; database; start ;;
    test) install; build; database; start; dotnet test tests/Tests.vbproj -nologo ;;
    stop) stop ;;
esac
