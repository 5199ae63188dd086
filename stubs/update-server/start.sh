#!/usr/bin/env bash
# Starts the update server stand-in: python3 -m http.server on 127.0.0.1:14398 serving stubs/update-server/root,
# the files the code reads from its update hosts (updates.example, update-server.example):
#   /Service/UpdateList/ProgramList.xml           program list the updater (JaldaNor) reads
#   /Service/UpdateList/BrinetecProgramList.xml   program list the program side (Quariza DF.fnInitProgramUpdate) reads
#   /Service/UpdateList/<code>/<code>.xml         each program's XML (ServerConfig, UpdateList) and, beside it, its files
#   /traffic_check.xml                            traffic check before the program side's update check
# The XML files name this address (127.0.0.1:14398) in XmlAddress. Leaves a server that already answers running.
set -euo pipefail
here="$(cd "$(dirname "$0")" && pwd)"
port=14398

up() { (exec 3<>"/dev/tcp/127.0.0.1/$port") 2>/dev/null; }

if ! up; then
  setsid /usr/bin/python3 -m http.server "$port" --bind 127.0.0.1 --directory "$here/root" \
    > "${TMPDIR:-/tmp}/update-server.$port.log" 2>&1 < /dev/null &
fi
for _ in $(seq 40); do
  up && { echo "update-server/start.sh: update server stand-in on http://127.0.0.1:$port ($here/root)"; exit 0; }
  sleep 0.5
done
echo "update-server/start.sh: the update server stand-in did not answer on 127.0.0.1:$port" >&2
exit 1
