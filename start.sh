#!/usr/bin/env bash
# Serves site/ at http://127.0.0.1:$PORT/ (default 8080): nginx in front of fastcgi-mono-server4.
cd "$(dirname "$0")"
PORT=${PORT:-8080}
FASTCGI_PORT=${FASTCGI_PORT:-9000}
sed "s/NGINX_PORT/$PORT/; s/FASTCGI_PORT/$FASTCGI_PORT/" nginx.conf > /tmp/chartviewer-nginx.conf
fastcgi-mono-server4 /applications=/:"$PWD/site" /socket=tcp:127.0.0.1:$FASTCGI_PORT &
trap 'kill $!' EXIT
nginx -c /tmp/chartviewer-nginx.conf
