#!/bin/bash
# Builds the site, starts its PostgreSQL cluster (with the schema), the Mono FastCGI server and
# nginx on 127.0.0.1, and prints the page's URL. Run again to restart them.
set -e
cd "$(dirname "$0")"
root=$PWD
run=/tmp/theatre-site
pgbin=/usr/lib/postgresql/15/bin
dotnet build src/App.vbproj -nologo -v q

mkdir -p $run && chown postgres $run
if [ ! -d $run/pgdata ]; then
    su postgres -c "$pgbin/initdb -D $run/pgdata -A trust -U postgres" > /dev/null
fi
su postgres -c "$pgbin/pg_ctl -D $run/pgdata -o '-h 127.0.0.1 -p 5433 -k $run' -l $run/pg.log -w restart" > /dev/null 2>&1
psql -h 127.0.0.1 -p 5433 -U postgres -tc "SELECT 1 FROM pg_database WHERE datname = 'theatre'" | grep -q 1 ||
    psql -h 127.0.0.1 -p 5433 -U postgres -qc "CREATE DATABASE theatre"
PGOPTIONS=--client-min-messages=warning psql -h 127.0.0.1 -p 5433 -U postgres -d theatre -q -f src/App_Data/schema.sql

pkill -f fastcgi-mono-server4 || true
PATH=$root/stubs:$PATH MONO_IOMAP=all nohup fastcgi-mono-server4 /applications=/:$root/src /socket=tcp:127.0.0.1:9005 > $run/fastcgi.log 2>&1 &

cat > $run/nginx.conf <<CONF
pid $run/nginx.pid;
error_log $run/nginx-error.log;
events {}
http {
    include /etc/nginx/mime.types;
    access_log off;
    server {
        listen 127.0.0.1:8080;
        root $root/src;
        location / {
            include /etc/nginx/fastcgi_params;
            fastcgi_param PATH_INFO "";
            fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
            fastcgi_pass 127.0.0.1:9005;
        }
    }
}
CONF
[ -f $run/nginx.pid ] && nginx -c $run/nginx.conf -s stop 2>/dev/null && sleep 1 || true
nginx -c $run/nginx.conf
for i in $(seq 60); do curl -sf -o /dev/null http://127.0.0.1:8080/jqueryui/js/Consultation.js && break; sleep 1; done
echo "http://127.0.0.1:8080/Theatre/TheaterViewSurgeryApprovalStatus.aspx?tbSlno=1"
