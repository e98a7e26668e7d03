#!/usr/bin/env bash
# Stops what start.sh started: the processes whose pid files are in .run/.
run="$(cd "$(dirname "$0")" && pwd)/.run"
for f in "$run"/*.pid; do
  [ -f "$f" ] || continue
  pid=$(cat "$f")
  kill "$pid" 2>/dev/null && echo "stopped $(basename "$f" .pid) ($pid)"
  for i in $(seq 1 20); do kill -0 "$pid" 2>/dev/null || break; sleep 0.25; done
  kill -9 "$pid" 2>/dev/null
  rm -f "$f"
done
exit 0
