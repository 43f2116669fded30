#!/usr/bin/env bash
# Builds the site when its sources are newer than src/bin/App.dll, then serves it at
# http://127.0.0.1:$RPMS_PORT/ (default 8080): fastcgi-mono-server4 runs the site and nginx
# passes it the requests. Runs in the foreground until Ctrl-C. nginx's and Mono's temporary
# files, pid and logs go to .run/<port>/ beside this script, so no root is needed.
set -euo pipefail
root="$(cd "$(dirname "${BASH_SOURCE[0]}")" && pwd)"
site="$root/src"
port="${RPMS_PORT:-8080}"
run="$root/.run/$port"

dll="$site/bin/App.dll"
if [ ! -f "$dll" ] || [ -n "$(find "$site" "$root/stubs" "$root/tools" \( -name bin -o -name obj \) -prune -o \
    \( -name '*.vb' -o -name '*.vbproj' -o -name StringResource.txt \) -newer "$dll" -print 2>/dev/null | head -n 1)" ]; then
  dotnet build "$site/App.vbproj" -nologo -v q
fi

mkdir -p "$run"
rm -f "$run/fcgi.sock"
cat > "$run/nginx.conf" <<CONF
daemon off;
master_process off;
pid $run/nginx.pid;
error_log $run/nginx-error.log;
events { worker_connections 256; }
http {
  access_log $run/nginx-access.log;
  client_body_temp_path $run/client_body;
  fastcgi_temp_path $run/fastcgi;
  proxy_temp_path $run/proxy;
  uwsgi_temp_path $run/uwsgi;
  scgi_temp_path $run/scgi;
  client_max_body_size 10m;
  charset utf-8;
  server {
    listen 127.0.0.1:$port;
    root $site;
    # As ASP.NET does, the database, the mails and the build are not served.
    location ~* ^/(App_Data|bin)/ { return 404; }
    location / {
      include /etc/nginx/fastcgi_params;
      fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
      fastcgi_param PATH_INFO "";
      fastcgi_pass unix:$run/fcgi.sock;
    }
  }
}
CONF

fastcgi-mono-server4 /applications=/:"$site" /socket=unix:"$run/fcgi.sock" >"$run/mono.log" 2>&1 &
mono_pid=$!
nginx -p "$run" -e "$run/nginx-error.log" -c "$run/nginx.conf" &
nginx_pid=$!
trap 'kill $mono_pid $nginx_pid 2>/dev/null || true; wait 2>/dev/null || true' EXIT
trap 'exit 0' INT TERM
echo "RPMS is served at http://127.0.0.1:$port/Login.aspx (Ctrl-C stops it)"
wait -n $mono_pid $nginx_pid
