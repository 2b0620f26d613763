#!/bin/bash
# Builds the Drug Schedule Status page and serves it: MariaDB on 127.0.0.1, Mono's ASP.NET
# (fastcgi-mono-server4 on 127.0.0.1:9000) and nginx on 127.0.0.1:8080.
#   ./run.sh start   serves the page until Ctrl+C, then stops what it started
#   ./run.sh test    loads the test rows, runs the tests, stops everything and exits with their status
set -e
cd "$(dirname "$0")"
ROOT=$PWD
RUN=$(mktemp -d)

need=()
command -v fastcgi-mono-server4 >/dev/null || need+=(mono-fastcgi-server4 libmono-system-web-extensions4.0-cil)
command -v nginx >/dev/null || need+=(nginx-light)
command -v mysqld_safe >/dev/null || need+=(mariadb-server)
command -v x86_64-w64-mingw32-windres >/dev/null || need+=(binutils-mingw-w64-x86-64)
if [ ${#need[@]} -gt 0 ]; then
    apt-get update && DEBIAN_FRONTEND=noninteractive apt-get install -y "${need[@]}"
fi

dotnet build src/App.vbproj

stop() {
    set +e
    kill $FASTCGI $(cat "$RUN/nginx.pid" 2>/dev/null) 2>/dev/null
    mysqladmin shutdown 2>/dev/null
    wait
    rm -rf "$RUN"
}
trap stop EXIT
trap exit INT TERM

mkdir -p /run/mysqld && chown mysql:mysql /run/mysqld
mysqld_safe --bind-address=127.0.0.1 >"$RUN/mariadb.log" 2>&1 &
for i in $(seq 60); do mysqladmin ping >/dev/null 2>&1 && break; sleep 1; done
mysql <src/App_Data/DrugSchedule.sql

fastcgi-mono-server4 /applications=/:"$ROOT/src" /socket=tcp:127.0.0.1:9000 >"$RUN/fastcgi.log" 2>&1 &
FASTCGI=$!

cat >"$RUN/nginx.conf" <<CONF
pid $RUN/nginx.pid;
error_log $RUN/nginx.log;
events {}
http {
    access_log off;
    client_body_temp_path $RUN;
    fastcgi_temp_path $RUN;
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

URL=http://localhost:8080/EMR/DrugScheduleStatusView.aspx
if [ "$1" = test ]; then
    mysql <tests/DrugSchedule.sql
    for i in $(seq 60); do curl -s -o /dev/null "$URL" && break; sleep 1; done
    dotnet test tests
else
    echo "Serving $URL (logs in $RUN); Ctrl+C stops."
    wait $FASTCGI
fi
