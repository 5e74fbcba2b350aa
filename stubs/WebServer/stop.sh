#!/usr/bin/env bash
# Stops the web stand-in that start.sh started.
pidfile=${TMPDIR:-/tmp}/webserver-standin.pid
[ -f "$pidfile" ] || { echo "no web stand-in started"; exit 0; }
pid=$(cat "$pidfile")
kill "$pid" 2>/dev/null && while kill -0 "$pid" 2>/dev/null; do sleep 0.1; done
rm -f "$pidfile"
echo "web stand-in stopped"
