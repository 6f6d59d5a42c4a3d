#!/usr/bin/env bash
# Builds the four sites, then serves each on 127.0.0.1 (001 on 8081 ... 004 on 8084) through
# Debian's fastcgi-mono-server4 behind nginx, until stopped; Ctrl-C stops all that it started.
set -eu
cd "$(dirname "$0")"
top=$(pwd)
dotnet build Security.slnx -nologo -v q

run="$top/run"
mkdir -p "$run/nginx/logs" "$run/eventlog"
# Stand-in for the Windows event log (003's Application_Error): one text file an entry.
export MONO_EVENTLOG_TYPE="local:$run/eventlog"

pids=()
stop() { trap - INT TERM EXIT; kill "${pids[@]}" 2>/dev/null; wait; }
trap stop EXIT
trap 'exit 130' INT TERM

conf="$run/nginx/nginx.conf"
cat > "$conf" <<CONF
daemon off;
pid $run/nginx/nginx.pid;
error_log $run/nginx/logs/error.log;
events {}
http {
  access_log $run/nginx/logs/access.log;
  client_body_temp_path $run/nginx/body;
  fastcgi_temp_path $run/nginx/fastcgi;
  proxy_temp_path $run/nginx/proxy;
  uwsgi_temp_path $run/nginx/uwsgi;
  scgi_temp_path $run/nginx/scgi;
  # Mono sends the pages in UTF-8 without saying so; a browser would read them as Latin-1.
  charset utf-8;
CONF
for site in 001_WebFormDemo 002_WebConfig 003_ASPNETGLOBAL 004_Security; do
  n=${site:2:1}
  # The server's working folder is run/: 003's Session_End writes its log file there.
  (cd "$run" && exec fastcgi-mono-server4 /applications=/:"$top/$site/src" \
    /socket=tcp:127.0.0.1:908$n > "$run/nginx/logs/mono-$site.log" 2>&1) &
  pids+=($!)
  cat >> "$conf" <<CONF
  server {
    listen 127.0.0.1:808$n;
    root $top/$site/src;
    location / {
      fastcgi_pass 127.0.0.1:908$n;
      include /etc/nginx/fastcgi_params;
      fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
      fastcgi_param PATH_INFO "";
    }
  }
CONF
done
echo "}" >> "$conf"
nginx -p "$run/nginx" -c "$conf" -e "$run/nginx/logs/error.log" &
pids+=($!)
echo "Serving on http://127.0.0.1:8081/ to 8084/; Ctrl-C stops."
wait
