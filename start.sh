#!/usr/bin/env bash
# Builds the site and serves it at http://127.0.0.1:$PORT/ (8080 unless PORT says another) with
# fastcgi-mono-server4 behind nginx, both on 127.0.0.1 only, until it is stopped. SITE names another
# copy of src/ to build and serve (the tests use one). Stopping it stops both servers.
set -euo pipefail
cd "$(dirname "$0")"
PORT=${PORT:-8080}
FASTCGI_PORT=$((PORT + 1))
SITE=$(cd "${SITE:-src}" && pwd)
RUN="$SITE/obj/run"

dotnet build "$SITE/App.vbproj" -nologo -v quiet
[ -f "$SITE/App_Data/portal.db" ] || sqlite3 "$SITE/App_Data/portal.db" < "$SITE/App_Data/schema.sql"
mkdir -p "$RUN"
sed -e "s|@RUN@|$RUN|; s|@PORT@|$PORT|; s|@FASTCGI_PORT@|$FASTCGI_PORT|; s|@SITE@|$SITE|" nginx.conf > "$RUN/nginx.conf"

trap 'kill $(jobs -p) 2>/dev/null' EXIT
fastcgi-mono-server4 /applications=/:"$SITE" /socket=tcp:127.0.0.1:$FASTCGI_PORT &
nginx -c "$RUN/nginx.conf" &
echo "Serving $SITE at http://127.0.0.1:$PORT/mobilesettings.aspx"
wait -n
