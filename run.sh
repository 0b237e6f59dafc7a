#!/usr/bin/env bash
# Installs, builds, starts, stops and tests the Delivery Entry page (see README.md).
#   ./run.sh install | build | start | stop | test
set -euo pipefail
ROOT=$(cd "$(dirname "$0")" && pwd)
RUN=$ROOT/.run

install() {
    apt-get update
    # mono-devel brings Mono's facades (netstandard.dll), which Npgsql's package DLLs load.
    DEBIAN_FRONTEND=noninteractive apt-get install -y --no-install-recommends \
        mono-runtime mono-devel libmono-system-web4.0-cil libmono-system-web-extensions4.0-cil libmono-system-data4.0-cil \
        libmono-system-configuration4.0-cil mono-fastcgi-server4 \
        nginx-light postgresql binutils-mingw-w64-x86-64 curl chromium chromium-driver
    (cd "$ROOT" && npm ci)
}

build() {
    dotnet build "$ROOT/src/App.vbproj" -nologo -v q
}

# PostgreSQL's cluster on 127.0.0.1:5432, with the login the connection strings use.
start_postgres() {
    local cluster
    cluster=$(pg_lsclusters -h | head -n 1 | awk '{print $1 " " $2}')
    if ! pg_lsclusters -h | head -n 1 | grep -q online; then
        pg_ctlcluster $cluster start
        touch "$RUN/postgres-started"
    fi
    runuser -u postgres -- psql -q -c "DO \$\$ BEGIN IF NOT EXISTS (SELECT FROM pg_roles WHERE rolname = 'cas') THEN CREATE ROLE cas LOGIN PASSWORD 'cas'; END IF; END \$\$;"
}

# create_database NAME FRESH: makes the database with the schema and the sample data; FRESH=1 drops it first.
create_database() {
    if [ "$2" = 1 ]; then
        runuser -u postgres -- psql -q -c "DROP DATABASE IF EXISTS $1"
    fi
    if ! runuser -u postgres -- psql -tAc "SELECT 1 FROM pg_database WHERE datname = '$1'" | grep -q 1; then
        runuser -u postgres -- psql -q -c "CREATE DATABASE $1 OWNER cas"
        PGPASSWORD=cas psql -q -h 127.0.0.1 -U cas -d "$1" -v ON_ERROR_STOP=1 -f "$ROOT/db/schema.sql" -f "$ROOT/stubs/sample-data.sql"
    fi
}

# start_site NAME APPROOT HTTPPORT FCGIPORT: fastcgi-mono-server4 and nginx on 127.0.0.1.
start_site() {
    local dir=$RUN/$1
    mkdir -p "$dir/tmp"
    setsid nohup fastcgi-mono-server4 /applications=/:"$2" /socket=tcp:127.0.0.1:"$4" \
        > "$dir/mono.log" 2>&1 < /dev/null &
    echo $! > "$dir/mono.pid"
    cat > "$dir/nginx.conf" <<CONF
# Workers run as whoever starts the site, so they can read a checkout only its owner may enter.
user $(id -un) $(id -gn);
worker_processes 1;
pid $dir/nginx.pid;
error_log $dir/nginx-error.log;
events { worker_connections 64; }
http {
    include /etc/nginx/mime.types;
    access_log off;
    client_body_temp_path $dir/tmp/body;
    fastcgi_temp_path $dir/tmp/fastcgi;
    proxy_temp_path $dir/tmp/proxy;
    scgi_temp_path $dir/tmp/scgi;
    uwsgi_temp_path $dir/tmp/uwsgi;
    server {
        listen 127.0.0.1:$3;
        root $2;
        location /lib/ { alias $ROOT/node_modules/; }
        location / {
            include /etc/nginx/fastcgi_params;
            fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
            fastcgi_param PATH_INFO "";
            fastcgi_pass 127.0.0.1:$4;
        }
    }
}
CONF
    nginx -c "$dir/nginx.conf" -g 'daemon on;'
    # The first request makes Mono load the application; wait for the page to answer.
    for _ in $(seq 1 60); do
        if curl -s -o /dev/null -w '%{http_code}' "http://127.0.0.1:$3/NS/DeliveryEntry.aspx?IpNo=IP2026001&Pt_No=PT1001&DoCode=D01" | grep -q 200; then
            return 0
        fi
        sleep 1
    done
    echo "the page did not answer on port $3; see $dir" >&2
    return 1
}

stop_site() {
    local dir=$RUN/$1
    [ -f "$dir/nginx.pid" ] && kill "$(cat "$dir/nginx.pid")" 2>/dev/null || true
    [ -f "$dir/mono.pid" ] && kill -- -"$(cat "$dir/mono.pid")" 2>/dev/null || true
    rm -f "$dir/nginx.pid" "$dir/mono.pid"
}

stop_postgres() {
    if [ -f "$RUN/postgres-started" ] && ! ls "$RUN"/*/mono.pid > /dev/null 2>&1; then
        pg_ctlcluster $(pg_lsclusters -h | head -n 1 | awk '{print $1 " " $2}') stop
        rm -f "$RUN/postgres-started"
    fi
}

start() {
    mkdir -p "$RUN"
    stop_site site
    build
    start_postgres
    create_database deliveryentry 0
    start_site site "$ROOT/src" 8080 9080
    echo "Delivery Entry: http://127.0.0.1:8080/NS/DeliveryEntry.aspx?IpNo=IP2026001&Pt_No=PT1001&DoCode=D01"
}

stop() {
    stop_site site
    stop_postgres
}

# The tests run against a site of their own: ports 8180 and 9180, database deliveryentry_test.
test() {
    mkdir -p "$RUN"
    stop_site test
    build
    local site=$RUN/test/app
    rm -rf "$site" && mkdir -p "$site"
    ln -s "$ROOT/src/bin" "$site/bin"
    sed 's/Database=deliveryentry;/Database=deliveryentry_test;/' "$ROOT/src/web.config" > "$site/web.config"
    start_postgres
    create_database deliveryentry_test 1
    trap 'stop_site test; stop_postgres' EXIT
    start_site test "$site" 8180 9180
    DELIVERY_URL=http://127.0.0.1:8180 \
    DELIVERY_DB="Host=127.0.0.1;Port=5432;Database=deliveryentry_test;Username=cas;Password=cas" \
    DELIVERY_LOG=$site/logs/DeliveryEntry.log \
        dotnet test "$ROOT/tests/App.Tests.vbproj" -nologo
}

"$@"
