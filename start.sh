#!/usr/bin/env bash
# Builds the screen and starts it: MariaDB (with src/App_Data/schema.sql) on 127.0.0.1:3306,
# fastcgi-mono-server4 on 127.0.0.1:9000 and nginx in front of it on 127.0.0.1:8080.
# Run files (data, logs, pids) go to .run/. A second run restarts the servers, keeping the data.
set -euo pipefail
root=$(cd "$(dirname "$0")" && pwd)
run=$root/.run
mkdir -p "$run"
cd "$root/src"
[ -d node_modules ] || npm ci --no-audit --no-fund --silent
dotnet build -nologo -v q App.vbproj > "$run/build.log" || { cat "$run/build.log"; exit 1; }

for p in nginx fastcgi; do
  [ -f "$run/$p.pid" ] && kill "$(cat "$run/$p.pid")" 2>/dev/null || true
done
if ! mariadb-admin --socket="$run/db.sock" ping >/dev/null 2>&1; then
  if [ ! -d "$run/db" ]; then
    mariadb-install-db --user=root --datadir="$run/db" --lower-case-table-names=1 > "$run/db-install.log"
  fi
  mariadbd --user=root --datadir="$run/db" --socket="$run/db.sock" --bind-address=127.0.0.1 --port=3306 \
    --lower-case-table-names=1 --log-error="$run/db.log" --pid-file="$run/db.pid" &
  for _ in $(seq 60); do mariadb-admin --socket="$run/db.sock" ping >/dev/null 2>&1 && break; sleep 0.5; done
fi
mariadb --socket="$run/db.sock" -e "CREATE DATABASE IF NOT EXISTS lab;
  CREATE USER IF NOT EXISTS 'labapp'@'127.0.0.1' IDENTIFIED BY 'labapp'; GRANT ALL ON lab.* TO 'labapp'@'127.0.0.1';
  SET GLOBAL sql_mode = CONCAT(@@GLOBAL.sql_mode, ',NO_BACKSLASH_ESCAPES');"
mariadb --socket="$run/db.sock" lab < "$root/src/App_Data/schema.sql"

sleep 0.5
nohup fastcgi-mono-server4 /applications=/:"$root/src/" /socket=tcp:127.0.0.1:9000 > "$run/fastcgi.log" 2>&1 &
echo $! > "$run/fastcgi.pid"
mkdir -p "$run/nginx"
cat > "$run/nginx.conf" <<CONF
daemon off;
pid $run/nginx/nginx.pid;
error_log $run/nginx/error.log;
events {}
http {
  include /etc/nginx/mime.types;
  access_log off;
  client_body_temp_path $run/nginx/body; fastcgi_temp_path $run/nginx/fastcgi; proxy_temp_path $run/nginx/proxy;
  uwsgi_temp_path $run/nginx/uwsgi; scgi_temp_path $run/nginx/scgi;
  server {
    listen 127.0.0.1:8080;
    root $root/src;
    location /node_modules/ { }
    location / {
      fastcgi_pass 127.0.0.1:9000;
      include /etc/nginx/fastcgi_params;
      fastcgi_param PATH_INFO "";
      fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
    }
  }
}
CONF
nohup nginx -c "$run/nginx.conf" > "$run/nginx/out.log" 2>&1 &
echo $! > "$run/nginx.pid"
for _ in $(seq 120); do curl -sf -o /dev/null "http://127.0.0.1:8080/Login.aspx" && break; sleep 0.5; done
echo "Test Status screen: http://127.0.0.1:8080/LabResult/TestStatus.aspx"
echo "Sign-in stand-in:   http://127.0.0.1:8080/Login.aspx"
