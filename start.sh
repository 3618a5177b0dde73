#!/bin/bash
# Serves the Casualty Settings page on this machine: nginx on 127.0.0.1:PORT passes every request
# to fastcgi-mono-server4 (Mono's ASP.NET) on 127.0.0.1:FASTCGI_PORT. Ctrl+C stops both.
# Settings (environment): PORT (8080), FASTCGI_PORT (PORT + 1), SITE (the web application's
# folder, src/ by default; src/ is built first, another SITE is served as it is).
# A site with no App_Data/CASettings.db gets one from src/App_Data/schema.sql and stubs/seed.sql.
set -euo pipefail
root=$(cd "$(dirname "$0")" && pwd)
port=${PORT:-8080}
fastcgi_port=${FASTCGI_PORT:-$((port + 1))}
if [ -z "${SITE:-}" ]; then
    dotnet build "$root/stubs/Stubs.vbproj" -nologo -v q
    dotnet build "$root/src/App.vbproj" -nologo -v q
fi
site=$(cd "${SITE:-$root/src}" && pwd)

if [ ! -f "$site/App_Data/CASettings.db" ]; then
    mkdir -p "$site/App_Data"
    cat "$root/src/App_Data/schema.sql" "$root/stubs/seed.sql" | sqlite3 "$site/App_Data/CASettings.db"
fi

run=$(mktemp -d)
chmod 755 "$run"
cat > "$run/nginx.conf" <<CONF
daemon off;
pid $run/nginx.pid;
error_log $run/error.log;
events {}
http {
    access_log off;
    client_body_temp_path $run/body;
    fastcgi_temp_path $run/fastcgi;
    client_body_buffer_size 1m;
    server {
        listen 127.0.0.1:$port;
        root $site;
        location / {
            include /etc/nginx/fastcgi_params;
            fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
            fastcgi_param PATH_INFO "";
            fastcgi_pass 127.0.0.1:$fastcgi_port;
        }
    }
}
CONF

pids=()
stop() {
    trap - EXIT INT TERM
    kill "${pids[@]}" 2>/dev/null || true
    wait 2>/dev/null || true
    rm -rf "$run"
}
trap stop EXIT
trap 'exit 0' INT TERM

export MONO_IOMAP=all
fastcgi-mono-server4 --applications=/:"$site" --socket=tcp:127.0.0.1:$fastcgi_port &
pids+=($!)
nginx -c "$run/nginx.conf" &
pids+=($!)

ready() {
    local status
    exec 3<>/dev/tcp/127.0.0.1/$port || return 1
    printf 'HEAD / HTTP/1.0\r\n\r\n' >&3
    read -r _ status _ <&3
    exec 3<&-
    [ -n "$status" ] && [ "$status" != 502 ]
}
until ready 2>/dev/null; do
    kill -0 "${pids[@]}" || exit 1
    sleep 0.2
done
echo "Sign in at http://127.0.0.1:$port/SignIn.axd?UserName=SYSADMIN&CACounterCode=CA01"
wait -n
