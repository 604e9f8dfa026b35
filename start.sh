#!/usr/bin/env bash
# Builds the site and serves it on http://127.0.0.1:$PORT/ (8080 unless PORT names another) with
# fastcgi-mono-server4 behind nginx, in the foreground; stopping it (Ctrl-C) stops both.
# SITE names the site folder to serve (site/ unless set); its database is made from the schema when missing.
set -euo pipefail
cd "$(dirname "$0")"
PORT=${PORT:-8080}
SITE=$(realpath "${SITE:-site}")
FASTCGI_PORT=$((PORT + 1000))
dotnet build src/App.vbproj -nologo -v quiet -o "$SITE/bin"
[ -f "$SITE/App_Data/CRM.db" ] || sqlite3 "$SITE/App_Data/CRM.db" < "$SITE/App_Data/CRM.sql"

run=$(mktemp -d)
cat > "$run/nginx.conf" <<CONF
pid $run/nginx.pid;
error_log stderr;
events {}
http {
    access_log off;
    client_body_temp_path $run;
    server {
        listen 127.0.0.1:$PORT;
        root $SITE;
        location / {
            include /etc/nginx/fastcgi_params;
            fastcgi_param PATH_INFO "";
            fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
            fastcgi_pass 127.0.0.1:$FASTCGI_PORT;
        }
    }
}
CONF
trap 'kill $(jobs -p) 2>/dev/null || true; wait; rm -rf "$run"' EXIT
fastcgi-mono-server4 /applications=/:"$SITE" /socket=tcp:127.0.0.1:$FASTCGI_PORT &
nginx -c "$run/nginx.conf" -g 'daemon off;' &
echo "Serving $SITE on http://127.0.0.1:$PORT/CRM/CRMIssue.aspx"
wait -n
