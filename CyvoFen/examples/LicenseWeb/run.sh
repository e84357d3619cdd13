#!/bin/sh
# Example: serves Default.aspx, which hosts CyvoFen.LicenseWebGUI, on http://127.0.0.1:8086/ (or the port given):
# Debian's nginx in front of Mono's fastcgi-mono-server4 (FastCGI on 127.0.0.1, the next port up).
# Builds part CyvoFen into a scratch site folder first. Usage: CyvoFen/examples/LicenseWeb/run.sh [port]
set -e
here=$(cd "$(dirname "$0")" && pwd)
port=${1:-8086}; fcgi=$((port + 1))
if ! dpkg -s mono-fastcgi-server4 nginx >/dev/null 2>&1; then
  apt-get update -qq && DEBIAN_FRONTEND=noninteractive apt-get install -y -qq mono-fastcgi-server4 nginx >/dev/null
fi
site=${TMPDIR:-/tmp}/LicenseWeb
mkdir -p "$site/bin" "$site/nginx"
dotnet build "$here/../../src/CyvoFen.vbproj" -o "$site/bin" -v q -nologo
cp "$here/Default.aspx" "$here/LicenseWebGUI.ascx" "$site/"
# The CrypKey stand-in initializes once the licence runtime file is in the licence path (bin); an empty placeholder.
: > "$site/bin/sl1.dll"
cat > "$site/nginx/nginx.conf" <<CONF
daemon off;
pid $site/nginx/nginx.pid;
error_log $site/nginx/error.log;
events {}
http {
  access_log $site/nginx/access.log;
  client_body_temp_path $site/nginx;
  server {
    listen 127.0.0.1:$port;
    root $site;
    index Default.aspx;
    location / {
      include /etc/nginx/fastcgi_params;
      fastcgi_index Default.aspx;
      fastcgi_param PATH_INFO "";
      fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
      fastcgi_pass 127.0.0.1:$fcgi;
    }
  }
}
CONF
cd "$site"
fastcgi-mono-server4 /socket=tcp:127.0.0.1:$fcgi /applications=/:"$site" > "$site/nginx/fastcgi.log" 2>&1 &
trap 'kill $! 2>/dev/null' EXIT INT TERM
echo "LicenseWebGUI at http://127.0.0.1:$port/"
nginx -c "$site/nginx/nginx.conf" -p "$site/nginx"
