#!/usr/bin/env bash
# Builds the app, creates the SQLite database from the shipped schema when it is missing, and
# serves the web root (src/, or WEB_ROOT) with fastcgi-mono-server4 behind nginx on
# 127.0.0.1:PORT (8080 unless PORT says otherwise). Stays in the foreground; stops both servers
# when it ends.
set -euo pipefail
here=$(cd "$(dirname "$0")" && pwd)
port=${PORT:-8080}
fastcgi_port=${FASTCGI_PORT:-$((port + 1))}
root=${WEB_ROOT:-$here/src}

dotnet build "$here/stubs/Stubs.vbproj" --nologo -v quiet
[ -f "$root/App_Data/Insurance.db" ] || sqlite3 "$root/App_Data/Insurance.db" < "$root/App_Data/Schema.sql"

run=$(mktemp -d)
pids=()
trap 'kill "${pids[@]}" 2>/dev/null; wait; rm -rf "$run"' EXIT
trap 'exit 0' INT TERM

cat > "$run/nginx.conf" <<CONF
$([ "$(id -u)" = 0 ] && echo 'user root;')
daemon off;
pid $run/nginx.pid;
error_log $run/error.log;
events {}
http {
    include /etc/nginx/mime.types;
    access_log off;
    client_body_temp_path $run/body;
    fastcgi_temp_path $run/fastcgi;
    proxy_temp_path $run/proxy;
    uwsgi_temp_path $run/uwsgi;
    scgi_temp_path $run/scgi;
    server {
        listen 127.0.0.1:$port;
        root $root;
        location /javascript/ {
            alias /usr/share/javascript/;
        }
        location / {
            fastcgi_pass 127.0.0.1:$fastcgi_port;
            include /etc/nginx/fastcgi_params;
            fastcgi_param PATH_INFO "";
            fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
        }
    }
}
CONF

fastcgi-mono-server4 --applications="/:$root" --socket="tcp:127.0.0.1:$fastcgi_port" &
pids+=($!)
nginx -c "$run/nginx.conf" &
pids+=($!)
echo "Serving http://127.0.0.1:$port/Insurance/Ins_AddProcRequest.aspx"
wait -n
