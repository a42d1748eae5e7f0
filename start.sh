#!/bin/bash
# Builds the site, creates its database from the schema when the file is missing, and serves it on
# 127.0.0.1:$PORT with fastcgi-mono-server4 behind nginx, in the foreground; Ctrl-C ends both.
# Settings: PORT (8080), FASTCGI_PORT (PORT + 1000), HOST_DB (site/App_Data/hosts.db).
set -e
cd "$(dirname "$0")"
PORT=${PORT:-8080}
FASTCGI_PORT=${FASTCGI_PORT:-$((PORT + 1000))}
export HOST_DB=$(realpath -m "${HOST_DB:-site/App_Data/hosts.db}")
SITE=$PWD/site

dotnet build src/App.vbproj -nologo -v quiet
if [ ! -f "$HOST_DB" ]; then
    mkdir -p "$(dirname "$HOST_DB")"
    sqlite3 "$HOST_DB" < src/App_Data/schema.sql
fi

RUN=$(mktemp -d)
sed -e "s#@RUN@#$RUN#g" -e "s#@PORT@#$PORT#g" -e "s#@FASTCGI_PORT@#$FASTCGI_PORT#g" -e "s#@SITE@#$SITE#g" conf/nginx.conf > "$RUN/nginx.conf"

fastcgi-mono-server4 /applications=/:"$SITE" /socket=tcp:127.0.0.1:$FASTCGI_PORT &
FASTCGI_PID=$!
nginx -c "$RUN/nginx.conf" &
NGINX_PID=$!
trap 'kill $NGINX_PID $FASTCGI_PID 2>/dev/null; wait; rm -rf "$RUN"' EXIT
trap 'exit 0' INT TERM
echo "Serving http://127.0.0.1:$PORT/ (database $HOST_DB)"
wait
