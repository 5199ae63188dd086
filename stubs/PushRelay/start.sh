#!/usr/bin/env bash
# Starts the push server stand-in (stubs/PushRelay) on 127.0.0.1:${PUSH_PORT:-14350} with the push key seeded
# in CRM_FoodAdDB.TB_CisoCfg (stubs/seed.sql), built if needed. Leaves one that already answers running.
set -euo pipefail
here="$(cd "$(dirname "$0")" && pwd)"
port="${PUSH_PORT:-14350}"
key="${PUSH_KEY:-NotePushKey2026}"
log="${TMPDIR:-/tmp}/PushRelay.$port.log"

if (exec 3<>"/dev/tcp/127.0.0.1/$port") 2>/dev/null; then
  echo "PushRelay/start.sh: push server stand-in already answers on 127.0.0.1:$port"
  exit 0
fi

out="$here/bin/out"
if [ ! -f "$out/PushRelay.dll" ] || [ -n "$(find "$here" -maxdepth 1 \( -name '*.cs' -o -name '*.csproj' \) -newer "$out/PushRelay.dll")" ]; then
  dotnet build "$here/PushRelay.csproj" -c Release -o "$out" -nologo -v quiet >/dev/null \
    || { echo "PushRelay/start.sh: building the stand-in failed" >&2; exit 1; }
fi

setsid dotnet "$out/PushRelay.dll" "$port" "$key" > "$log" 2>&1 < /dev/null &
for _ in $(seq 40); do
  (exec 3<>"/dev/tcp/127.0.0.1/$port") 2>/dev/null && { echo "PushRelay/start.sh: push server stand-in on 127.0.0.1:$port (log $log)"; exit 0; }
  sleep 0.5
done
echo "PushRelay/start.sh: the stand-in did not answer on 127.0.0.1:$port; see $log" >&2
exit 1
