#!/bin/bash
# Starts the whole program on this machine: PostgreSQL with schema and seed, the FTP server, and the page under
# fastcgi-mono-server4 behind nginx on 127.0.0.1:8080. Needs the packages that .ci/run installs.
set -e
ROOT=$(cd "$(dirname "$0")" && pwd)
cd "$ROOT"
mkdir -p .run/ftp/PatientDocs .run/ftp/PatientPhoto web/OP web/App_Data web/Documents/Temp
dotnet build src/App.vbproj -nologo -v q
service postgresql start > /dev/null
bash db/load.sh
cp stubs/eligibility-members.csv web/App_Data/
cp db/seed/photos/* .run/ftp/PatientPhoto/
if [ -f .run/ftp.pid ]; then
  kill "$(cat .run/ftp.pid)" 2>/dev/null || true
  while kill -0 "$(cat .run/ftp.pid)" 2>/dev/null; do sleep 0.2; done
fi
pkill -f "socket=tcp:127.0.0.1:9000" || true
while pgrep -f "socket=tcp:127.0.0.1:9000" > /dev/null; do sleep 0.2; done
[ -f .run/nginx.pid ] && nginx -s stop -c "$ROOT/.run/nginx.conf" 2>/dev/null || true
nohup /usr/bin/python3 -m pyftpdlib -i 127.0.0.1 -p 2121 -u his -P his -w -d .run/ftp > .run/ftp.log 2>&1 &
echo $! > .run/ftp.pid
MONO_IOMAP=all MONO_ENV_OPTIONS=--debug nohup fastcgi-mono-server4 /applications=/:"$ROOT/web" /socket=tcp:127.0.0.1:9000 > .run/mono.log 2>&1 &
sed "s|ROOT|$ROOT|g" deploy/nginx.conf > .run/nginx.conf
nginx -c "$ROOT/.run/nginx.conf"
for i in $(seq 60); do
  curl -sf -o /dev/null "http://127.0.0.1:8080/SignIn.ashx" && break
  sleep 1
done
echo "http://127.0.0.1:8080/OP/Registration.aspx"
