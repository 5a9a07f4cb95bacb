#!/usr/bin/env bash
# Serves the web application App (site/, with App.dll in site/bin) on 127.0.0.1:PORT.
# Debian's xsp4 4.2 does not start on Mono 6.8 (it needs TLS types that Mono.Security no longer has),
# so the pages run in xsp's FastCGI host fastcgi-mono-server4, behind nginx for HTTP
# (Debian packages mono-fastcgi-server4 and nginx-light).
# Usage: serve.sh [PORT] [RUNDIR]   RUNDIR keeps the nginx config, logs and the two pid files.
set -e
here=$(cd "$(dirname "$0")" && pwd)
port=${1:-8080}
run=${2:-$(mktemp -d)}
fcgi=$((port + 1))
mkdir -p "$run"
cat > "$run/nginx.conf" <<EOF
user root;
pid $run/nginx.pid;
error_log $run/nginx.log;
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
        root $here/site;
        location / {
            include /etc/nginx/fastcgi_params;
            fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
            fastcgi_param PATH_INFO "";
            fastcgi_pass 127.0.0.1:$fcgi;
        }
    }
}
EOF
# The application logs to c:\web_error.txt: RUNDIR is its working folder and c: its drive there.
mkdir -p "$run/c:"
cd "$run"
MONO_IOMAP=all fastcgi-mono-server4 /applications=/:"$here/site" /socket=tcp:127.0.0.1:$fcgi > "$run/fastcgi.log" 2>&1 &
echo $! > "$run/fastcgi.pid"
nginx -c "$run/nginx.conf" -p "$run"
echo "App on http://127.0.0.1:$port/ (pids in $run/fastcgi.pid and $run/nginx.pid)"
