#!/bin/bash
# Builds, tests and serves the two sites (see README.md):
#   ./run.sh test         build everything, start MariaDB and both sites, run all the tests, stop
#   ./run.sh capitolo3    serve 001_Capitolo3 on 127.0.0.1:$CAPITOLO3_PORT (8080) until Ctrl+C
#   ./run.sh capitolo07   start MariaDB with the Northwind data, serve 002_Capitolo07 on
#                         127.0.0.1:$CAPITOLO07_PORT (8081) until Ctrl+C
set -euo pipefail
ROOT=$(cd "$(dirname "$0")" && pwd)
RUN=${RUN_DIR:-$ROOT/.run}
export CAPITOLO3_PORT=${CAPITOLO3_PORT:-8080} CAPITOLO07_PORT=${CAPITOLO07_PORT:-8081}
export PATH="$ROOT/stubs:$PATH"
PIDS=()
trap 'kill ${PIDS[@]+"${PIDS[@]}"} 2>/dev/null; wait' EXIT

start_db() {
    local dir=$RUN/db
    mkdir -p "$dir"
    [ -d "$dir/data/mysql" ] || mariadb-install-db --user=root --datadir="$dir/data" \
        --auth-root-authentication-method=normal --skip-test-db > "$dir/install.log"
    mariadbd --no-defaults --user=root --datadir="$dir/data" --socket="$dir/mysqld.sock" \
        --pid-file="$dir/mysqld.pid" --bind-address=127.0.0.1 --port=3306 --skip-name-resolve \
        --character-set-server=utf8mb4 --collation-server=utf8mb4_general_ci \
        --old-mode=NO_NULL_COLLATION_IDS --log-error="$dir/error.log" &
    PIDS+=($!)
    for _ in $(seq 60); do mariadb-admin --socket="$dir/mysqld.sock" -uroot ping > /dev/null 2>&1 && break; sleep 0.5; done
    cat "$ROOT/002_Capitolo07/db/northwind-schema.sql" "$ROOT/002_Capitolo07/db/northwind-data.sql" |
        mariadb --socket="$dir/mysqld.sock" -uroot
}

# start_site NAME WEB_ROOT PORT: Mono's FastCGI server behind nginx.
start_site() {
    local dir=$RUN/$1
    mkdir -p "$dir/tmp"
    fastcgi-mono-server4 --applications=/:"$2" --socket=tcp:127.0.0.1:$(($3 + 1000)) > "$dir/fastcgi.log" 2>&1 &
    PIDS+=($!)
    cat > "$dir/nginx.conf" <<CONF
daemon off;
pid $dir/nginx.pid;
error_log $dir/nginx-error.log;
events { worker_connections 64; }
http {
  access_log off;
  client_body_temp_path $dir/tmp;
  fastcgi_temp_path $dir/tmp;
  server {
    listen 127.0.0.1:$3;
    root $2;
    location / {
      fastcgi_pass 127.0.0.1:$(($3 + 1000));
      include /etc/nginx/fastcgi_params;
      fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
      fastcgi_param PATH_INFO "";
    }
  }
}
CONF
    nginx -c "$dir/nginx.conf" &
    PIDS+=($!)
    for _ in $(seq 120); do curl -s -o /dev/null "http://127.0.0.1:$3/" && break; sleep 0.5; done
    echo "$1 is served on http://127.0.0.1:$3/"
}

case "${1:-}" in
    test)
        dotnet build "$ROOT/Capitoli.slnx"
        start_db
        start_site capitolo3 "$ROOT/001_Capitolo3/src/Capitolo3" "$CAPITOLO3_PORT"
        start_site capitolo07 "$ROOT/002_Capitolo07/src" "$CAPITOLO07_PORT"
        dotnet test --no-build "$ROOT/Capitoli.slnx"
        ;;
    capitolo3)
        dotnet build "$ROOT/001_Capitolo3/src/Capitolo3/Capitolo3.csproj"
        start_site capitolo3 "$ROOT/001_Capitolo3/src/Capitolo3" "$CAPITOLO3_PORT"
        echo "Press Ctrl+C to stop it."
        wait
        ;;
    capitolo07)
        dotnet build "$ROOT/002_Capitolo07/src/App.vbproj"
        start_db
        start_site capitolo07 "$ROOT/002_Capitolo07/src" "$CAPITOLO07_PORT"
        echo "Press Ctrl+C to stop it and MariaDB."
        wait
        ;;
    *)
        sed -n '2,6p' "$0"; exit 2
        ;;
esac
