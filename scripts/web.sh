#!/usr/bin/env bash
# Builds and serves the public web site (002_Maraton/src) on http://127.0.0.1:${WEB_PORT:-8080}/:
# Mono's FastCGI server runs the ASP.NET app, nginx in front of it. Stays in the foreground;
# Ctrl-C or SIGTERM stops both.
set -eu
ROOT="$(cd "$(dirname "$0")/.." && pwd)"
APP="$ROOT/002_Maraton/src"
PORT="${WEB_PORT:-8080}"
FCGI_PORT="${WEB_FCGI_PORT:-$((PORT + 1000))}"

if [ -f "$ROOT/scripts/install.sh" ]; then bash "$ROOT/scripts/install.sh"; fi
dotnet build "$APP/Maraton.vbproj" -nologo -v q -clp:NoSummary

# WEB_APP: serve a copy of the site from that folder, with a database, routes (Kml/) and log of its own (the tests use it).
if [ -n "${WEB_APP:-}" ]; then
  mkdir -p "$WEB_APP/App_Data" "$WEB_APP/Kml"
  cp -r "$APP"/{Web.config,Global.asax,log4net.config,bin,Views,App_GlobalResources} "$WEB_APP"
  APP="$WEB_APP"
fi

# DATABASE: scripts/db.sh creates the database from database/schema.sql when it is missing.
if [ -f "$ROOT/scripts/db.sh" ]; then bash "$ROOT/scripts/db.sh" "$APP/App_Data/maraton.db"; fi

# ASP.NET compiles Global.asax, the .vbhtml views and App_GlobalResources with `vbnc`.
export PATH="$ROOT/stubs/vbnc:$PATH"

RUN="$(mktemp -d "${TMPDIR:-/tmp}/maraton-web.XXXXXX")"
export TMPDIR="$RUN"   # Mono's ASP.NET compiles the pages under it; removed on exit
NGINX_CONF_DIR="$(dirname "$(nginx -V 2>&1 | sed -n 's/.*--conf-path=\([^ ]*\).*/\1/p')")"
USER_LINE=""; [ "$(id -u)" = 0 ] && USER_LINE="user root;"
cat > "$RUN/nginx.conf" <<EOF
$USER_LINE
worker_processes 1;
pid $RUN/nginx.pid;
error_log stderr;
events { worker_connections 64; }
http {
    access_log off;
    client_body_temp_path $RUN/body;
    proxy_temp_path $RUN/proxy;
    fastcgi_temp_path $RUN/fastcgi;
    uwsgi_temp_path $RUN/uwsgi;
    scgi_temp_path $RUN/scgi;
    client_max_body_size 20m;
    server {
        listen 127.0.0.1:$PORT;
        root $APP;
        location ~* ^/(bin|obj|App_Data)/ { return 404; }
        location / {
            include $NGINX_CONF_DIR/fastcgi_params;
            fastcgi_param PATH_INFO "";
            fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
            fastcgi_pass 127.0.0.1:$FCGI_PORT;
        }
    }
}
EOF

PIDS=""
stop() {
    trap - INT TERM EXIT
    [ -z "$PIDS" ] || kill $PIDS 2>/dev/null || true
    wait 2>/dev/null || true
    rm -rf "$RUN"
}
trap stop EXIT
trap 'exit 130' INT
trap 'exit 143' TERM

# The mail the site sends (CORREO_* in Web.config) goes to the SMTP stand-in, written to $SMTP_DIR.
bash "$ROOT/stubs/SmtpSink/start.sh" 2525 "${SMTP_DIR:-$APP/App_Data/mail}" "$RUN/smtp" > "$RUN/smtp.log" 2>&1 &
PIDS="$!"
fastcgi-mono-server4 /applications=/:"$APP" /socket=tcp:127.0.0.1:"$FCGI_PORT" &
PIDS="$PIDS $!"
nginx -p "$RUN" -e stderr -c "$RUN/nginx.conf" -g 'daemon off;' &
PIDS="$PIDS $!"
echo "Maraton web: http://127.0.0.1:$PORT/ (Ctrl-C stops it)"
wait -n || true
