#!/usr/bin/env bash
# Builds the site and starts it on loopback: PostgreSQL with src/App_Data/schema.sql, fastcgi-mono-server4 and nginx.
# A start first stops what an earlier one left running; --fresh also makes the database anew from the schema;
# --stop only stops. LP_PORT sets the site's port (8090); the database listens on 55432, as src/web.config says.
set -euo pipefail
root=$(cd "$(dirname "$0")" && pwd)
run=/tmp/lpadmin-$(printf %s "$root" | md5sum | cut -c1-8)  # outside the checkout, so that the postgres user reaches it
port=${LP_PORT:-8090}
fcgi_port=${LP_FCGI_PORT:-9090}
pg_bin=$(ls -d /usr/lib/postgresql/*/bin | sort -V | tail -n 1)
pg() { runuser -u postgres -- "$pg_bin/$@"; }
pg_start() { pg pg_ctl -D "$run/pg" -l "$run/pg/log" -o "-p 55432 -k $run/pg -c listen_addresses=127.0.0.1" -w start >/dev/null; }

for pid in "$run"/*.pid; do [ -f "$pid" ] && { kill "$(cat "$pid")" 2>/dev/null || true; rm -f "$pid"; }; done
[ -f "$run/pg/postmaster.pid" ] && pg pg_ctl -D "$run/pg" -m fast -w stop >/dev/null
[ "${1:-}" = --stop ] && exit 0
[ "${1:-}" = --fresh ] && rm -rf "$run/pg"
dotnet build "$root/src" -nologo -v q
mkdir -p "$run/nginx"

if [ ! -d "$run/pg" ]; then
    install -d -o postgres "$run/pg"
    pg initdb -D "$run/pg" -A trust -U labportal >/dev/null
    pg_start
    psql -q -h 127.0.0.1 -p 55432 -U labportal -d postgres -c "CREATE DATABASE labportal"
    psql -q -h 127.0.0.1 -p 55432 -U labportal -d labportal -v ON_ERROR_STOP=1 -f "$root/src/App_Data/schema.sql"
else
    pg_start
fi

setsid fastcgi-mono-server4 /applications=/:"$root/src" /socket=tcp:127.0.0.1:$fcgi_port >"$run/fastcgi.log" 2>&1 </dev/null &
echo $! >"$run/fastcgi.pid"

cat >"$run/nginx.conf" <<CONF
daemon off;
pid $run/nginx/nginx.pid;
error_log $run/nginx/error.log;
events {}
http {
    access_log off;
    client_body_temp_path $run/nginx/body;
    fastcgi_temp_path $run/nginx/fastcgi;
    proxy_temp_path $run/nginx/proxy;
    server {
        listen 127.0.0.1:$port;
        root $root/src;
        location / {
            include /etc/nginx/fastcgi_params;
            fastcgi_param PATH_INFO "";
            fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
            fastcgi_pass 127.0.0.1:$fcgi_port;
        }
    }
}
CONF
setsid nginx -c "$run/nginx.conf" >"$run/nginx/out.log" 2>&1 </dev/null &
echo $! >"$run/nginx.pid"

for _ in $(seq 120); do
    [ "$(curl -s -o /dev/null -w '%{http_code}' "http://127.0.0.1:$port/Login.aspx")" = 200 ] && break
    sleep 1
done
echo "LP admin page: http://127.0.0.1:$port/LP/LPAdmin.aspx (sign in as admin, password admin)"
