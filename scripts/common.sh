# Shared by scripts/start and scripts/test: the site's port and the steps that build and serve it.
ROOT=$(cd "$(dirname "${BASH_SOURCE[0]}")/.." && pwd)
PORT=${PORT:-8080}
FCGI_PORT=$((PORT + 1))
RUN=$ROOT/.run
export PHARMACY_DB="Host=127.0.0.1;Port=5432;Database=pharmacy;Username=pharmacy;Password=pharmacy"
export SITE_URL="http://127.0.0.1:$PORT"

build() {
    (cd "$ROOT" && npm install --no-audit --no-fund --silent)
    dotnet build "$ROOT/src/App.vbproj" -nologo -v q
    dotnet build "$ROOT/stubs/Stubs.vbproj" -nologo -v q
}

start_db() {
    pg_ctlcluster 15 main start 2>/dev/null || true
    until pg_isready -q -h 127.0.0.1; do sleep 1; done
    su postgres -c "psql -qtAc \"SELECT 1 FROM pg_roles WHERE rolname='pharmacy'\"" | grep -q 1 ||
        su postgres -c "psql -qc \"CREATE ROLE pharmacy LOGIN PASSWORD 'pharmacy'\""
    su postgres -c "psql -qtAc \"SELECT 1 FROM pg_database WHERE datname='pharmacy'\"" | grep -q 1 ||
        su postgres -c "createdb -O pharmacy pharmacy"
}

load_db() {
    for f in "$ROOT/src/Schema.sql" "$@"; do
        PGPASSWORD=pharmacy psql -q -v ON_ERROR_STOP=1 -h 127.0.0.1 -U pharmacy pharmacy -f "$f" >/dev/null
    done
}

start_site() {
    stop_site
    mkdir -p "$RUN"
    sed -e "s|@PORT@|$PORT|g; s|@FCGI_PORT@|$FCGI_PORT|g; s|@RUN@|$RUN|g" "$ROOT/site/nginx.conf" > "$RUN/nginx.conf"
    nohup fastcgi-mono-server4 /applications=/:"$ROOT/site/" /socket=tcp:127.0.0.1:$FCGI_PORT \
        > "$RUN/mono.log" 2>&1 &
    echo $! > "$RUN/mono.pid"
    nginx -c "$RUN/nginx.conf" -p "$RUN"
    for i in $(seq 60); do
        # ready when the page sends an unsigned browser to the sign-in (a 302 that reads no table)
        [ "$(curl -s -o /dev/null -w '%{http_code}' "$SITE_URL/PharmacyStore/PurchaseClaim.aspx")" = 302 ] && return 0
        sleep 1
    done
    echo "the site did not answer; see $RUN/mono.log" >&2
    return 1
}

stop_site() {
    [ -f "$RUN/nginx.pid" ] && kill "$(cat "$RUN/nginx.pid")" 2>/dev/null || true
    [ -f "$RUN/mono.pid" ] && kill "$(cat "$RUN/mono.pid")" 2>/dev/null || true
    rm -f "$RUN/nginx.pid" "$RUN/mono.pid"
    return 0
}
