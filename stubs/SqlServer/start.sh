#!/bin/bash
# Starts the SQL Server stand-in in the background: start.sh [PORT] [DATADIR]
# Builds it first when needed, waits until it listens, prints its process id (also in DATADIR/server.pid).
here=$(cd "$(dirname "$0")" && pwd)
port=${1:-14330}
data=$(mkdir -p "${2:-$here/data}" && cd "${2:-$here/data}" && pwd)
dll=$here/bin/Release/net10.0/SqlServer.dll
if [ ! -f "$dll" ] || [ -n "$(find "$here" -maxdepth 1 -newer "$dll" \( -name '*.vb' -o -name '*.vbproj' \))" ]; then
  dotnet build "$here/SqlServer.vbproj" -c Release -v q -nologo >&2 || exit 1
fi
nohup dotnet "$dll" "$port" "$data" > "$data/server.log" 2>&1 &
pid=$!
echo $pid > "$data/server.pid"
for i in $(seq 1 300); do
  if grep -q "listening" "$data/server.log" 2>/dev/null; then echo $pid; exit 0; fi
  if ! kill -0 $pid 2>/dev/null; then cat "$data/server.log" >&2; exit 1; fi
  sleep 0.2
done
echo "SQL Server stand-in did not start" >&2; exit 1
