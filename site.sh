#!/usr/bin/env bash
# Builds the site and serves it on 127.0.0.1 in the foreground: nginx on the port given (8080 by default)
# in front of fastcgi-mono-server4 on that port + 1000. Stopping it (Ctrl-C) stops both.
set -eu
root=$(cd "$(dirname "$0")" && pwd)
port=${1:-8080}
dotnet build "$root/src/App.vbproj" -nologo -v q
run=$(mktemp -d)
trap 'kill $(jobs -p) 2>/dev/null; rm -rf "$run"' EXIT
trap 'exit 0' INT TERM
cat > "$run/nginx.conf" <<CONF
error_log stderr;
pid $run/nginx.pid;
events {}
http {
    access_log off;
    server {
        listen 127.0.0.1:$port;
        root $root/src;
        location / {
            include /etc/nginx/fastcgi_params;
            fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
            fastcgi_param PATH_INFO "";
            fastcgi_pass 127.0.0.1:$((port + 1000));
        }
    }
}
CONF
fastcgi-mono-server4 /applications=/:"$root/src" /socket=tcp:127.0.0.1:$((port + 1000)) &
nginx -p "$run" -c "$run/nginx.conf" -g 'daemon off;' &
echo "Serving http://127.0.0.1:$port/"
wait -n
