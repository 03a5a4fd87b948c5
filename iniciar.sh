#!/usr/bin/env bash
# Builds Correio and serves it on 127.0.0.1: nginx on $PORTA (default 8080) in front of
# fastcgi-mono-server4 on $PORTA_FASTCGI (default 9000). Stops both on Ctrl-C.
# With a command after it (./iniciar.sh dotnet test tests), runs that command against the
# running app, with CORREIO_URL set, then stops the app and exits with the command's status.
set -eu
raiz=$(cd "$(dirname "$0")" && pwd)
porta=${PORTA:-8080}
porta_fastcgi=${PORTA_FASTCGI:-9000}
export MONO_IOMAP=all CORREIO_URL="http://127.0.0.1:$porta"

dotnet build "$raiz/src/App.vbproj" -nologo -v quiet

temp=$(mktemp -d)
chmod 755 "$temp"
cat > "$temp/nginx.conf" <<CONF
pid $temp/nginx.pid;
error_log $temp/error.log;
events {}
http {
    include /etc/nginx/mime.types;
    access_log off;
    charset utf-8;
    client_body_buffer_size 1m;
    client_body_temp_path $temp/corpo;
    fastcgi_temp_path $temp/fastcgi;
    server {
        listen 127.0.0.1:$porta;
        root $raiz/src;
        location /VWG/ {
            alias $raiz/stubs/VWG/;
        }
        location / {
            include /etc/nginx/fastcgi_params;
            fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
            fastcgi_param PATH_INFO "";
            fastcgi_pass 127.0.0.1:$porta_fastcgi;
        }
    }
}
CONF

fastcgi-mono-server4 /applications=/:"$raiz/src" /socket=tcp:127.0.0.1:$porta_fastcgi > "$temp/fastcgi.log" 2>&1 &
pid_fastcgi=$!
trap 'kill $pid_fastcgi $(cat "$temp/nginx.pid" 2>/dev/null) 2>/dev/null; rm -rf "$temp"' EXIT
trap 'exit 130' INT TERM
nginx -c "$temp/nginx.conf"

for i in $(seq 60); do
    curl -fs -o /dev/null "$CORREIO_URL/controlos/EditorModelos.aspx" && break
    sleep 1
done
echo "Editor de ofícios:  $CORREIO_URL/controlos/EditorOficios.aspx?contexto=editor1"
echo "Editor de modelos:  $CORREIO_URL/controlos/EditorModelos.aspx"
echo "Anfitrião (exemplo): $CORREIO_URL/VWG/"

if [ $# -gt 0 ]; then
    "$@"
else
    wait $pid_fastcgi
fi
