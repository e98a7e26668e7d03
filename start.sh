#!/usr/bin/env bash
# Starts everything on 127.0.0.1 (ports in stubs/ports.env): builds what is needed, the metadata
# database, the stand-ins under stubs/, one fastcgi-mono-server4 per site and nginx in front of them.
# Logs and pid files go to .run/; ./stop.sh stops what this started.
set -euo pipefail
root=$(cd "$(dirname "$0")" && pwd)
cd "$root"
. stubs/ports.env
run="$root/.run"
site1="$root/001_CaltaToEnvironmentOSIPDataLibrar/src"
site2="$root/002_ixdeliaosiplightboxserver/src"
mkdir -p "$run/nginx" "$site2/App_Data/mail/"{new,cur,tmp}
# One start at a time (a second one waits, then restarts); long-lived children get fd 9 closed.
exec 9>"$run/start.lock"; flock 9
./stop.sh >/dev/null 2>&1 || true

build() { dotnet build "$1" -nologo -v q >"$run/build.log" 2>&1 9>&- || { grep -E ": error " "$run/build.log" | tail -20; echo "build of $1 failed" >&2; return 1; }; }

# Builds: both sites (they pull 003, 004 and the stand-in libraries), the stand-in server, and the
# vbc.exe that stubs/vbnc runs for the views.
build 001_CaltaToEnvironmentOSIPDataLibrar/src/CaltaToEnvironmentOSIPDataLibrar.vbproj || exit 1
build 002_ixdeliaosiplightboxserver/src/ixdeliaosiplightboxserver.vbproj || exit 1
if [ -f stubs/ODataStandIn/ODataStandIn.vbproj ]; then
  build stubs/ODataStandIn/ODataStandIn.vbproj || echo "warning: starting the stand-in server as last built, if at all" >&2
fi
dotnet restore stubs/vbnc-restore -v q >"$run/restore.log" 2>&1 9>&- || { cat "$run/restore.log"; exit 1; }

# Metadata database (SQLite file behind the SQL Server stand-in), when its builder exists.
if [ -f stubs/SqlServerStandIn/build-db.sh ]; then
  bash stubs/SqlServerStandIn/build-db.sh >"$run/build-db.log" 2>&1 || { cat "$run/build-db.log"; exit 1; }
fi

# start NAME COMMAND...: runs COMMAND in the background, log and pid file under .run/.
start() { local name=$1; shift; nohup "$@" >"$run/$name.log" 2>&1 9>&- & echo $! >"$run/$name.pid"; }

standin=stubs/ODataStandIn/bin/Debug/net48/ODataStandIn.exe
[ -f "$standin" ] && start odata-standin mono "$standin" $STANDIN_PORT
# SMTP server for 002's contact form mail: Debian's aiosmtpd stores each message in the Maildir App_Data/mail (new/).
start smtp /usr/bin/python3 -m aiosmtpd -n -l 127.0.0.1:$SMTP_PORT -c aiosmtpd.handlers.Mailbox "$site2/App_Data/mail"

# fastcgi servers: stubs/ on PATH gives Mono's VB code provider its vbnc; MONO_IOMAP=all lets
# Windows-style view paths (ODataLinks\ODataLinks) resolve.
export PATH="$root/stubs:$PATH" MONO_IOMAP=all
# Each Mono web application watches its folders through inotify; Debian's default of 128
# instances per user runs out with two sites.
sysctl -qw fs.inotify.max_user_instances=1024 2>/dev/null || true

(cd "$site1" && start fastcgi-001 fastcgi-mono-server4 /applications=/:"$site1" /socket=tcp:127.0.0.1:$FASTCGI_001_PORT /printlog=false)
(cd "$site2" && start fastcgi-002 fastcgi-mono-server4 /applications=/:"$site2" /socket=tcp:127.0.0.1:$FASTCGI_002_PORT /printlog=false)

server() {
  cat <<EOF
  server {
    listen 127.0.0.1:$1;
    root $2;
    location / {
      include /etc/nginx/fastcgi_params;
      fastcgi_param PATH_INFO "";
      fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
      fastcgi_pass 127.0.0.1:$3;
    }
  }
EOF
}
cat >"$run/nginx.conf" <<EOF
worker_processes 1;
pid $run/nginx.pid;
error_log $run/nginx-error.log;
events { worker_connections 256; }
http {
  access_log $run/nginx-access.log;
  client_body_temp_path $run/nginx/body;
  fastcgi_temp_path $run/nginx/fastcgi;
  proxy_temp_path $run/nginx/proxy;
  uwsgi_temp_path $run/nginx/uwsgi;
  scgi_temp_path $run/nginx/scgi;
$(server $SITE_001_PORT "$site1" $FASTCGI_001_PORT)
$(server $SITE_002_PORT "$site2" $FASTCGI_002_PORT)
}
EOF
nginx -e "$run/nginx-error.log" -p "$run" -c "$run/nginx.conf" 9>&-

# Wait until both sites answer (the first request of each compiles its views).
for url in http://127.0.0.1:$SITE_001_PORT/Browser "http://127.0.0.1:$SITE_002_PORT/PortalLB/GetAboutContent?cssPage=x.css"; do
  for i in $(seq 1 120); do
    code=$(curl -s -o /dev/null -w '%{http_code}' --max-time 60 "$url" || true)
    [ "$code" = 200 ] && break
    sleep 1
  done
  [ "$code" = 200 ] || { echo "no answer from $url (last status $code); logs in $run" >&2; exit 1; }
done
if [ -f "$run/odata-standin.pid" ]; then
  for i in $(seq 1 30); do
    curl -s -o /dev/null --max-time 5 http://127.0.0.1:$STANDIN_PORT/ && break
    kill -0 "$(cat "$run/odata-standin.pid")" 2>/dev/null || break
    sleep 1
  done
  curl -s -o /dev/null --max-time 5 http://127.0.0.1:$STANDIN_PORT/ \
    || echo "warning: the stand-in server does not answer on $STANDIN_PORT; see $run/odata-standin.log" >&2
fi
echo "001 data library site: http://127.0.0.1:$SITE_001_PORT/"
echo "002 lightbox server:    http://127.0.0.1:$SITE_002_PORT/"
