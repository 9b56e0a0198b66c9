#!/usr/bin/env bash
# Builds the site, starts PostgreSQL and loads the schema and settings into a new database
# "pharmacy", then serves src/ through fastcgi-mono-server4 behind nginx on 127.0.0.1.
set -euo pipefail
here=$(cd "$(dirname "$0")" && pwd)
port=${PORT:-8080}
run=/tmp/purchasereturn
mkdir -p "$run"

[ -f "$run/nginx.pid" ] && nginx -c "$run/nginx.conf" -s stop 2>/dev/null || true
pkill -f "fastcgi-mono-server4.exe /applications=/:$here/src/" || true
dotnet build "$here/src/App.vbproj" -nologo -v q

pg_ctlcluster 15 main status >/dev/null 2>&1 || pg_ctlcluster 15 main start
su postgres -c "psql -q -v ON_ERROR_STOP=1" <<'SQL'
DROP DATABASE IF EXISTS pharmacy WITH (FORCE);
DROP ROLE IF EXISTS pharmacy;
CREATE ROLE pharmacy LOGIN PASSWORD 'pharmacy';
CREATE DATABASE pharmacy OWNER pharmacy;
SQL
export PGPASSWORD=pharmacy
psql -q -h 127.0.0.1 -U pharmacy -d pharmacy -v ON_ERROR_STOP=1 -f "$here/src/Database/schema.sql" -f "$here/src/Database/settings.sql"

cat > "$run/nginx.conf" <<CONF
worker_processes 1;
pid $run/nginx.pid;
error_log $run/nginx-error.log;
events { worker_connections 64; }
http {
    access_log $run/nginx-access.log;
    client_body_temp_path $run/body;
    fastcgi_temp_path $run/fastcgi;
    proxy_temp_path $run/proxy;
    uwsgi_temp_path $run/uwsgi;
    scgi_temp_path $run/scgi;
    server {
        listen 127.0.0.1:$port;
        root $here/src;
        location / {
            include /etc/nginx/fastcgi_params;
            fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
            fastcgi_param PATH_INFO "";
            fastcgi_pass 127.0.0.1:9000;
        }
    }
}
CONF
nohup fastcgi-mono-server4 /applications=/:"$here/src/" /socket=tcp:127.0.0.1:9000 >"$run/fastcgi.log" 2>&1 &
nginx -c "$run/nginx.conf"

url="http://127.0.0.1:$port/stubs/SignIn.aspx"
for i in $(seq 1 120); do
    curl -sf -o /dev/null "$url" && break
    sleep 1
done
curl -sf -o /dev/null "$url"
echo "Sign in at $url"
