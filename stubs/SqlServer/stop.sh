#!/usr/bin/env bash
# Stops the SQL Server stand-in that start.sh started on this port (first argument, else $SQLSTANDIN_PORT, else 1433).
port=${1:-${SQLSTANDIN_PORT:-1433}}
pidfile=${TMPDIR:-/tmp}/sqlserver-standin.$port.pid
[ -f "$pidfile" ] || { echo "no stand-in started on port $port"; exit 0; }
pid=$(cat "$pidfile")
kill "$pid" 2>/dev/null && while kill -0 "$pid" 2>/dev/null; do sleep 0.1; done
rm -f "$pidfile"
echo "SQL Server stand-in on port $port stopped"
