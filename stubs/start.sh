#!/usr/bin/env bash
# Starts the database side for a run or a test on this machine (installs nothing: .ci/run installs
# mariadb-server): MariaDB if it is not running, db/*.sql and stubs/seed.sql loaded anew, and the SQL Server
# stand-in (stubs/SqlServerStandIn) on 127.0.0.1:${STANDIN_PORT:-14330}, built if needed. Safe to run again:
# it reloads the SQL files and leaves a stand-in that already answers running.
set -euo pipefail
here="$(cd "$(dirname "$0")" && pwd)"
root="$(dirname "$here")"
port="${STANDIN_PORT:-14330}"
socket=/run/mysqld/mysqld.sock
log="${TMPDIR:-/tmp}/SqlServerStandIn.$port.log"

if ! mariadb-admin ping --silent >/dev/null 2>&1; then
  mkdir -p /run/mysqld && chown mysql:mysql /run/mysqld 2>/dev/null || true
  service mariadb start >/dev/null 2>&1 || (setsid mysqld_safe >/dev/null 2>&1 < /dev/null &)
  for _ in $(seq 60); do mariadb-admin ping --silent >/dev/null 2>&1 && break; sleep 1; done
  mariadb-admin ping --silent >/dev/null 2>&1 || { echo "start.sh: MariaDB did not start" >&2; exit 1; }
fi

# The stand-in's own MariaDB account (local socket only).
mariadb -e "CREATE USER IF NOT EXISTS 'standin'@'localhost' IDENTIFIED BY 'standin';
            GRANT ALL PRIVILEGES ON *.* TO 'standin'@'localhost'; FLUSH PRIVILEGES;"

# STANDIN_FRESH=1 (CI) drops the databases first, so tables are made as db/ has them now.
if [ -n "${STANDIN_FRESH:-}" ]; then
  for f in "$root"/db/*.sql; do mariadb -e "DROP DATABASE IF EXISTS \`$(basename "$f" .sql)\`"; done
fi
for f in "$root"/db/*.sql "$here/seed.sql"; do
  [ -f "$f" ] || continue
  mariadb --default-character-set=utf8mb4 < "$f" || { echo "start.sh: loading $f failed" >&2; exit 1; }
done

project="$here/SqlServerStandIn"
out="$project/bin/out"
pidfile="${TMPDIR:-/tmp}/SqlServerStandIn.$port.pid"
answers() { (exec 3<>"/dev/tcp/127.0.0.1/$port") 2>/dev/null; }
stale=""
if [ ! -f "$out/SqlServerStandIn.dll" ] || [ -n "$(find "$project" -maxdepth 1 \( -name '*.cs' -o -name '*.csproj' \) -newer "$out/SqlServerStandIn.dll")" ]; then
  stale=1
fi
if answers; then
  if [ -z "$stale" ] || [ ! -f "$pidfile" ]; then
    echo "start.sh: MariaDB ready; SQL Server stand-in already answers on 127.0.0.1:$port"
    exit 0
  fi
  # Sources changed since the running stand-in was built: stop the one this script started.
  kill "$(cat "$pidfile")" 2>/dev/null || true
  for _ in $(seq 20); do answers || break; sleep 0.5; done
fi
if [ -n "$stale" ]; then
  dotnet build "$project/SqlServerStandIn.csproj" -c Release -o "$out" -nologo -v quiet >/dev/null \
    || { echo "start.sh: building the stand-in failed" >&2; dotnet build "$project/SqlServerStandIn.csproj" -c Release -o "$out" -nologo -v quiet >&2; exit 1; }
fi

setsid dotnet "$out/SqlServerStandIn.dll" "$port" \
  "Server=$socket;Protocol=Unix;User ID=standin;Password=standin" > "$log" 2>&1 < /dev/null &
echo $! > "$pidfile"
for _ in $(seq 60); do
  answers && { echo "start.sh: MariaDB ready; SQL Server stand-in on 127.0.0.1:$port (log $log)"; exit 0; }
  sleep 0.5
done
echo "start.sh: the stand-in did not answer on 127.0.0.1:$port; see $log" >&2
cat "$log" >&2
exit 1
