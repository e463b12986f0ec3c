#!/usr/bin/env bash
# Serves the site under Mono's FastCGI server behind nginx on 127.0.0.1 until stopped, with the
# vendor's build information stand-in at /buildinfo.txt. Usage: serve.sh [port] [site dir] [stand-in dir]
set -eu
here=$(cd "$(dirname "$0")" && pwd)
port=${1:-8080}
site=$(cd "${2:-$here/src}" && pwd)
vendor=$(cd "${3:-$here/stubs}" && pwd)
run=$(mktemp -d)
trap 'kill $(jobs -p) 2>/dev/null; wait; rm -rf "$run"' EXIT
cat > "$run/nginx.conf" <<CONF
user $(id -un);
pid $run/nginx.pid;
error_log stderr;
events {}
http {
  access_log off;
  server {
    listen 127.0.0.1:$port;
    root $site;
    location = /buildinfo.txt { root $vendor; default_type text/plain; }
    location / {
      include /etc/nginx/fastcgi_params;
      fastcgi_param PATH_INFO "";
      fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
      fastcgi_pass unix:$run/mono.sock;
    }
  }
}
CONF
fastcgi-mono-server4 --applications=/:"$site" --socket=unix --filename="$run/mono.sock" &
nginx -p "$run" -c "$run/nginx.conf" -g 'daemon off;' &
echo "http://127.0.0.1:$port/upgrades/Default.aspx"
wait
