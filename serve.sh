#!/bin/bash
# Serves src/ (built first, see README.md) at http://127.0.0.1:$PORT/, PORT 8080 by default:
# Mono's FastCGI server for ASP.NET behind nginx. Both stop together.
root=$(cd "$(dirname "$0")" && pwd)
port=${PORT:-8080}
run=$(mktemp -d)
export PATH="$root/stubs:$PATH"
cat > "$run/nginx.conf" <<CONF
daemon off;
pid $run/nginx.pid;
events {}
http {
    access_log off;
    server {
        listen 127.0.0.1:$port;
        root $root/src;
        location / {
            include /etc/nginx/fastcgi.conf;
            fastcgi_pass 127.0.0.1:$((port + 1));
        }
    }
}
CONF
trap 'kill $fcgi $web 2>/dev/null; rm -rf "$run"' EXIT
trap exit TERM INT
fastcgi-mono-server4 "/applications=/:$root/src" "/socket=tcp:127.0.0.1:$((port + 1))" & fcgi=$!
nginx -e stderr -p "$run" -c "$run/nginx.conf" & web=$!
wait -n
