#!/bin/bash
# Starts the site on 127.0.0.1:PORT (default 8080): fastcgi-mono-server4 on PORT+1 behind nginx.
# Stopping this script stops both.
set -e
port=${1:-8080}
here=$(cd "$(dirname "$0")" && pwd)
site=$here/src
run=$(mktemp -d)
export PATH=$here/stubs:$PATH MONO_IOMAP=all
[ -f "$site/App_Data/ake.mdb" ] || sqlite3 "$site/App_Data/ake.mdb" < "$site/App_Data/ake.sql"
cat > "$run/nginx.conf" <<CONF
daemon off;
pid $run/nginx.pid;
error_log $run/error.log;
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
        root $site;
        index Default.aspx;
        location ~ \.aspx\$ {
            include /etc/nginx/fastcgi_params;
            fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
            fastcgi_param PATH_INFO "";
            fastcgi_pass 127.0.0.1:$((port + 1));
        }
    }
}
CONF
fastcgi-mono-server4 /applications=/:"$site" /socket=tcp:127.0.0.1:$((port + 1)) &
fastcgi=$!
nginx -c "$run/nginx.conf" &
nginx=$!
trap 'kill $fastcgi $nginx 2>/dev/null; rm -rf "$run"' EXIT
trap exit INT TERM
wait -n
