#!/usr/bin/env bash
# Builds the site and serves it at http://127.0.0.1:8080/BG/BGApplication.aspx:
# fastcgi-mono-server4 (Mono's System.Web) on 127.0.0.1:9000 behind nginx on 127.0.0.1:8080.
# Run again to restart; `bash start-site.sh stop` stops both.
set -eu
root=$(cd "$(dirname "$0")" && pwd)
run=$root/.run
mkdir -p "$run"
[ -f "$run/nginx.pid" ] && nginx -p "$run" -c "$run/nginx.conf" -s stop 2>/dev/null || true
[ -f "$run/mono.pid" ] && kill "$(cat "$run/mono.pid")" 2>/dev/null || true
rm -f "$run/nginx.pid" "$run/mono.pid"
[ "${1:-}" = stop ] && exit 0

dotnet build "$root/src/App.vbproj" -nologo -v q
cat > "$run/nginx.conf" <<CONF
pid $run/nginx.pid;
error_log $run/nginx-error.log;
events {}
http {
    access_log off;
    client_body_temp_path $run/body;
    fastcgi_temp_path $run/fastcgi;
    server {
        listen 127.0.0.1:8080;
        root $root/site;
        location / {
            include /etc/nginx/fastcgi_params;
            fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
            fastcgi_param PATH_INFO "";
            fastcgi_pass 127.0.0.1:9000;
        }
    }
}
CONF
setsid fastcgi-mono-server4 /applications=/:"$root/site" /socket=tcp:127.0.0.1:9000 > "$run/mono.log" 2>&1 < /dev/null &
echo $! > "$run/mono.pid"
nginx -p "$run" -c "$run/nginx.conf"
for _ in $(seq 60); do
  curl -sf -o /dev/null http://127.0.0.1:8080/BG/BGApplication.aspx && { echo "serving http://127.0.0.1:8080/BG/BGApplication.aspx"; exit 0; }
  sleep 1
done
echo "the site did not start; see $run/mono.log" >&2
exit 1
