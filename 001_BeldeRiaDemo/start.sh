#!/usr/bin/env bash
# Builds the demo and serves it: fastcgi-mono-server4 behind nginx, both on 127.0.0.1.
# Prints the site's address. PORT (8080) and FCGI_PORT (9000) choose the ports;
# ./start.sh stop ends both servers.
set -e
here=$(cd "$(dirname "$0")" && pwd)
port=${PORT:-8080}
fcgi=${FCGI_PORT:-9000}
run=/tmp/belderia-demo-$port
if [ "$1" = stop ]; then
  [ -f "$run/nginx.pid" ] && kill "$(cat "$run/nginx.pid")" 2>/dev/null || true
  [ -f "$run/fastcgi.pid" ] && kill "$(cat "$run/fastcgi.pid")" 2>/dev/null || true
  exit 0
fi
"$here/../install-deps.sh" >/dev/null
dotnet build "$here/src/BeldeRiaDemo.vbproj" -nologo -v q >/dev/null
mkdir -p "$run"
cat > "$run/nginx.conf" <<CONF
pid $run/nginx.pid;
error_log $run/nginx-error.log;
events {}
http {
  access_log off;
  client_body_temp_path $run/body;
  fastcgi_temp_path $run/fastcgi;
  proxy_temp_path $run/proxy;
  uwsgi_temp_path $run/uwsgi;
  scgi_temp_path $run/scgi;
  server {
    listen 127.0.0.1:$port;
    root $here/src;
    location / {
      include /etc/nginx/fastcgi_params;
      fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
      fastcgi_param PATH_INFO "";
      fastcgi_pass 127.0.0.1:$fcgi;
    }
  }
}
CONF
# The code's paths use backslashes; MONO_IOMAP=all lets Mono resolve them. Each server
# compiles the views in a temporary folder of its own.
mkdir -p "$run/tmp"
MONO_IOMAP=all TMPDIR="$run/tmp" setsid fastcgi-mono-server4 /applications=/:"$here/src" \
  /socket=tcp:127.0.0.1:$fcgi > "$run/fastcgi.log" 2>&1 < /dev/null &
echo $! > "$run/fastcgi.pid"
nginx -c "$run/nginx.conf"
url="http://127.0.0.1:$port/Menu/Default.aspx"
for i in $(seq 120); do
  [ "$(curl -s -o /dev/null -w '%{http_code}' "$url")" = 200 ] && break
  sleep 1
done
echo "$url"
