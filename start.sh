#!/bin/bash
# Starts MariaDB when it is not running, loads src/schema.sql, builds, and serves src/ with
# fastcgi-mono-server4 behind nginx at http://127.0.0.1:$PORT/cashout_group.aspx until stopped.
# "./start.sh test" builds the tests too, runs them against the started page, then stops it.
set -e
cd "$(dirname "$0")"
PORT=${PORT:-8080}
FCGI_PORT=${FCGI_PORT:-9000}
pgrep -x mariadbd >/dev/null || service mariadb start
mysql < src/schema.sql
if [ "$1" = test ]; then dotnet build tests; else dotnet build src/App.vbproj; fi
run=$(mktemp -d)
cat > "$run/nginx.conf" <<CONF
daemon off;
pid $run/nginx.pid;
error_log $run/error.log;
events {}
http {
    access_log off;
    client_body_temp_path $run;
    fastcgi_temp_path $run;
    server {
        listen 127.0.0.1:$PORT;
        root $PWD/src;
        location / {
            fastcgi_pass 127.0.0.1:$FCGI_PORT;
            include /etc/nginx/fastcgi_params;
            fastcgi_param PATH_INFO "";
            fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
        }
    }
}
CONF
trap 'kill $(jobs -p) 2>/dev/null' EXIT
fastcgi-mono-server4 /applications=/:"$PWD/src" /socket=tcp:127.0.0.1:$FCGI_PORT &
nginx -c "$run/nginx.conf" &
echo "Serving http://127.0.0.1:$PORT/cashout_group.aspx"
if [ "$1" = test ]; then
    for i in $(seq 60); do curl -sf -o /dev/null http://127.0.0.1:$PORT/cashout_group.aspx && break; sleep 2; done
    PAGE_URL=http://127.0.0.1:$PORT/cashout_group.aspx dotnet test tests --no-build
else
    wait
fi
