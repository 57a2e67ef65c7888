#!/usr/bin/env bash
# Starts the site in the foreground: nginx on 127.0.0.1:$PORT (default 8080) in front of Mono's FastCGI
# server on $PORT+1. SITE (default src/) is the site's folder; its App_Data/Portal.db is created from
# src/App_Data/schema.sql when there is none.
set -eu
root=$(cd "$(dirname "$0")" && pwd)
site=${SITE:-$root/src}
port=${PORT:-8080}
[ -f "$root/src/bin/App.dll" ] && [ -f "$root/src/bin/Login.dll" ] || dotnet build "$root/App.slnx"
[ -f "$site/App_Data/Portal.db" ] || sqlite3 "$site/App_Data/Portal.db" < "$root/src/App_Data/schema.sql"
run=$(mktemp -d)
cat > "$run/nginx.conf" <<CONF
user root;
pid $run/nginx.pid;
events {}
http {
  access_log off;
  server {
    listen 127.0.0.1:$port;
    root $site;
    location / {
      include /etc/nginx/fastcgi_params;
      fastcgi_param PATH_INFO "";
      fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
      fastcgi_pass 127.0.0.1:$((port + 1));
    }
  }
}
CONF
fastcgi-mono-server4 /applications=/:"$site" /socket=tcp:127.0.0.1:$((port + 1)) &
trap 'kill $! 2>/dev/null; rm -rf "$run"' EXIT
nginx -p "$run" -e "$run/error.log" -c "$run/nginx.conf" -g 'daemon off;'
