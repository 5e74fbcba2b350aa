#!/usr/bin/env bash
# Starts the SQL Server stand-in in the background (building it first when needed) and waits until
# its port answers. Port: first argument, else $SQLSTANDIN_PORT, else 1433. Log: $TMPDIR/sqlserver-standin.<port>.log
set -u
cd "$(dirname "$0")"
port=${1:-${SQLSTANDIN_PORT:-1433}}
run=${TMPDIR:-/tmp}/sqlserver-standin.$port
dll=bin/Debug/net10.0/SqlServerStandIn.dll
if (exec 3<>/dev/tcp/127.0.0.1/$port) 2>/dev/null; then echo "port $port already answers (stand-in running? stop.sh $port)"; exit 0; fi
if [ ! -f $dll ] || [ -n "$(find . -maxdepth 1 \( -name '*.cs' -o -name '*.csproj' \) -newer $dll)" ]; then
  dotnet build -nologo -v q SqlServer.csproj >$run.build.log 2>&1 || { cat $run.build.log; exit 1; }
fi
nohup dotnet $dll "$port" "$PWD" >$run.log 2>&1 &
echo $! >$run.pid
for i in $(seq 1 100); do
  if (exec 3<>/dev/tcp/127.0.0.1/$port) 2>/dev/null; then echo "SQL Server stand-in on 127.0.0.1:$port (pid $(cat $run.pid), log $run.log)"; exit 0; fi
  kill -0 "$(cat $run.pid)" 2>/dev/null || break
  sleep 0.2
done
echo "SQL Server stand-in did not start:"; cat $run.log; exit 1
