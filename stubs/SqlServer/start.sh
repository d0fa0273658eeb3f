#!/usr/bin/env bash
# Builds and starts the SQL Server stand-in on 127.0.0.1:PORT with its data in DATAFOLDER (seeded from seed.sql
# when the folder holds no database yet); prints the process id. Stop it with: kill PID
set -euo pipefail
here="$(cd "$(dirname "$0")" && pwd)"
port="${1:-14333}"; data="${2:-/tmp/sqlserver-data}"
dotnet build "$here/SqlServer.csproj" -c Release -v q -nologo >/dev/null
mkdir -p "$data"
dotnet "$here/bin/Release/net10.0/SqlServer.dll" "$port" "$data" --seed "$here/seed.sql" >"$data/server.log" 2>&1 &
pid=$!
for _ in $(seq 1 100); do
  grep -q listening "$data/server.log" 2>/dev/null && { echo "$pid"; exit 0; }
  kill -0 "$pid" 2>/dev/null || break
  sleep 0.1
done
cat "$data/server.log" >&2; exit 1
