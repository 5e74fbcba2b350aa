#!/usr/bin/env bash
# Starts the web stand-in in the background (building it first when needed; certificates from
# setup-certs.sh) and waits until its ports answer. Log: /tmp/webserver-standin.log;
# requests: $WEB_STUB_LOG, default /tmp/webstub/requests.jsonl.
set -u
cd "$(dirname "$0")"
run=${TMPDIR:-/tmp}/webserver-standin
dll=bin/Debug/net10.0/WebServer.dll
if (exec 3<>/dev/tcp/127.0.0.1/15443) 2>/dev/null; then echo "port 15443 already answers (stand-in running? stop.sh)"; exit 0; fi
[ -f certs/server.crt ] || { echo "no certificate: run stubs/WebServer/setup-certs.sh as root"; exit 1; }
if [ ! -f $dll ] || [ -n "$(find . -maxdepth 1 \( -name '*.cs' -o -name '*.csproj' \) -newer $dll)" ]; then
  dotnet build -nologo -v q WebServer.csproj >$run.build.log 2>&1 || { cat $run.build.log; exit 1; }
fi
nohup dotnet $dll >$run.log 2>&1 &
echo $! >$run.pid
for i in $(seq 1 100); do
  if (exec 3<>/dev/tcp/127.0.0.1/15443) 2>/dev/null; then echo "web stand-in on 127.0.0.1:80,443,15443 (pid $(cat $run.pid), log $run.log)"; exit 0; fi
  kill -0 "$(cat $run.pid)" 2>/dev/null || break
  sleep 0.2
done
echo "web stand-in did not start:"; cat $run.log; exit 1
