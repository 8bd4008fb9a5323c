#!/usr/bin/env bash
# Builds the page and serves it: Mono's ASP.NET under fastcgi-mono-server4 (standing in for IIS),
# with nginx in front on 127.0.0.1:$PORT (8080 when unset), and jQuery from npm. Ctrl-C stops both.
set -euo pipefail
root=$(cd "$(dirname "$0")" && pwd)
port=${PORT:-8080}
dotnet build "$root/src/App.vbproj" -v q -nologo >&2
mkdir -p "$root/src/upload" "$root/src/App_JScript"
npm install --prefix "$root" --no-audit --no-fund --silent >&2
cp "$root/node_modules/jquery/dist/jquery.min.js" "$root/src/App_JScript/jquery-3.4.1.min.js"
tmp=$(mktemp -d)
trap 'exit' INT TERM
trap 'kill $(jobs -p) 2>/dev/null; wait; rm -rf "$tmp"' EXIT
temps=""
for path in client_body fastcgi proxy scgi uwsgi; do temps+="${path}_temp_path $tmp/$path; "; done
cat > "$tmp/nginx.conf" <<EOF
daemon off;
user root;
pid $tmp/nginx.pid;
error_log $tmp/error.log;
events {}
http {
  access_log off;
  $temps
  server {
    listen 127.0.0.1:$port;
    root $root/src;
    location / {
      include /etc/nginx/fastcgi_params;
      fastcgi_param PATH_INFO "";
      fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
      fastcgi_pass unix:$tmp/fastcgi.sock;
    }
  }
}
EOF
MONO_IOMAP=all fastcgi-mono-server4 /applications=/:"$root/src" /socket=unix /filename="$tmp/fastcgi.sock" &
nginx -p "$tmp" -c "$tmp/nginx.conf" &
echo "http://127.0.0.1:$port/passwords/shared/scanqrcode.aspx"
wait
