#!/usr/bin/env bash
# Builds the site and starts it: MariaDB with the schema and sample data (loaded anew), the FastCGI
# Mono server and nginx on 127.0.0.1:$PORT (default 8080). Prints the URL of the Indent home page.
set -euo pipefail
cd "$(dirname "$0")"
PORT=${PORT:-8080}
FASTCGI_PORT=${FASTCGI_PORT:-9000}
RUN=$PWD/.run
mkdir -p "$RUN" src/App_Data
dotnet build src/App.vbproj -nologo -v q

mysqladmin ping --silent 2>/dev/null || service mariadb start
mysql -u root <<'SQL'
CREATE DATABASE IF NOT EXISTS indent;
CREATE USER IF NOT EXISTS 'indent'@'localhost' IDENTIFIED BY 'indent';
CREATE USER IF NOT EXISTS 'indent'@'127.0.0.1' IDENTIFIED BY 'indent';
GRANT ALL ON indent.* TO 'indent'@'localhost';
GRANT ALL ON indent.* TO 'indent'@'127.0.0.1';
SQL
cat db/schema.sql db/sample.sql | mysql -u root indent

[ -f "$RUN/fastcgi.pid" ] && kill "$(cat "$RUN/fastcgi.pid")" 2>/dev/null && sleep 1
MONO_IOMAP=all nohup fastcgi-mono-server4 /applications=/:"$PWD/src" /socket=tcp:127.0.0.1:$FASTCGI_PORT \
    > "$RUN/fastcgi.log" 2>&1 &
echo $! > "$RUN/fastcgi.pid"

cat > "$RUN/nginx.conf" <<CONF
worker_processes 1;
pid $RUN/nginx.pid;
error_log $RUN/nginx-error.log;
events { worker_connections 64; }
http {
    access_log off;
    server {
        listen 127.0.0.1:$PORT;
        root $PWD/src;
        location / {
            include /etc/nginx/fastcgi_params;
            fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
            fastcgi_param PATH_INFO "";
            fastcgi_pass 127.0.0.1:$FASTCGI_PORT;
        }
    }
}
CONF
[ -f "$RUN/nginx.pid" ] && nginx -c "$RUN/nginx.conf" -s stop 2>/dev/null && sleep 1
nginx -c "$RUN/nginx.conf"

URL=http://127.0.0.1:$PORT/Indent/Default.aspx
for _ in $(seq 60); do
    curl -s -o /dev/null "http://127.0.0.1:$PORT/Login.ashx" && break
    sleep 1
done
echo "$URL"
