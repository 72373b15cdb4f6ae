#!/bin/bash
# Builds the site and serves it on 127.0.0.1:PORT (default 8080): nginx passes every request
# to mono's FastCGI server on 127.0.0.1:PORT+1, whose application root is src/.
set -e
port=${1:-8080}
root=$(cd "$(dirname "$0")" && pwd)
dotnet build "$root/src"
tmp=$(mktemp -d)
cat > "$tmp/nginx.conf" <<CONF
daemon off;
pid $tmp/nginx.pid;
error_log $tmp/error.log;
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
            fastcgi_pass 127.0.0.1:$((port + 1));
        }
    }
}
CONF
fastcgi-mono-server4 --socket=tcp:127.0.0.1:$((port + 1)) --applications=/:"$root/src" &
trap 'kill $!' EXIT
nginx -c "$tmp/nginx.conf"
