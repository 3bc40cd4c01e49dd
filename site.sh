#!/bin/bash
# Builds the site, creates its database when missing and serves it on 127.0.0.1:$PORT
# (nginx in front of the Mono FastCGI server) until Ctrl-C.
# "./site.sh test" runs the tests against it instead and exits with their status.
set -e
cd "$(dirname "$0")"
PORT=${PORT:-8080}
# The long date format follows the server's culture.
export LANG=en_US.UTF-8
dotnet build src/App.vbproj
[ -f src/App_Data/News.db ] || sqlite3 src/App_Data/News.db < src/App_Data/News.sql
run=$(mktemp -d)
sed "s/PORT/$PORT/; s|SITE|$PWD/src|" nginx.conf > "$run/nginx.conf"
fastcgi-mono-server4 /applications=/:"$PWD/src" /socket=tcp:127.0.0.1:9000 &
fastcgi=$!
nginx -p "$run" -c "$run/nginx.conf" &
web=$!
trap 'kill $fastcgi $web 2>/dev/null; rm -rf "$run"' EXIT
trap exit INT TERM
for port in 9000 $PORT; do
    for i in $(seq 60); do
        (: > /dev/tcp/127.0.0.1/$port) 2>/dev/null && break
        sleep 1
    done
done
echo "Serving http://127.0.0.1:$PORT/NewsDetail.aspx?NID=1"
if [ "$1" = test ]; then
    SITE_URL=http://127.0.0.1:$PORT/ dotnet test tests
else
    wait
fi
