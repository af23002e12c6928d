#!/usr/bin/env bash
# Builds the page and starts it: PostgreSQL, the mail server (127.0.0.1:2525, mails kept in run/mail),
# fastcgi-mono-server4 with the application / at src/, and nginx on http://127.0.0.1:8080.
# Run scripts/setup.sh once first. The database gets db/schema.sql (tables and seed rows) where it has no tables.
set -euo pipefail
cd "$(dirname "$0")/.."
repo=$(pwd)
mkdir -p run

dotnet build src/App.vbproj -nologo -v:q

service postgresql start
export PGPASSWORD=cas
if [ -z "$(psql -h localhost -U cas -d cas -tAc "SELECT to_regclass('hospital_master')")" ]; then
    psql -h localhost -U cas -d cas -q -v ON_ERROR_STOP=1 -f db/schema.sql
fi

# stop what an earlier start left running
[ -f run/nginx.pid ] && nginx -p "$repo/" -c deploy/nginx.conf -s stop 2>/dev/null || true
pkill -f "aiosmtpd -n -l 127.0.0.1:2525" || true
pkill -f "fastcgi-mono-server4.exe --applications=/:$repo/src" || true
sleep 1

nohup /usr/bin/python3 -m aiosmtpd -n -l 127.0.0.1:2525 -c aiosmtpd.handlers.Mailbox "$repo/run/mail" > run/smtp.log 2>&1 &
nohup fastcgi-mono-server4 --applications="/:$repo/src" --socket=tcp:127.0.0.1:9000 > run/mono.log 2>&1 &
nginx -p "$repo/" -c deploy/nginx.conf

for _ in $(seq 1 60); do
    code=$(curl -s -o /dev/null -w '%{http_code}' http://127.0.0.1:8080/Login.aspx || true)
    [ "$code" = 200 ] && { echo "started: http://127.0.0.1:8080/Insurance/ExtendPreApproval.aspx"; exit 0; }
    sleep 1
done
echo "the page did not answer; see run/mono.log and run/nginx-error.log" >&2
exit 1
