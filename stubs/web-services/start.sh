#!/usr/bin/env bash
# Starts the stand-in of the outside web services of Quariza's SMS, top-up and service-fee dialogs (server.py:
# identity check page, ARS code call, payment gateway pages, receipt, terms pages, URL shortener, push sender) on
# 127.0.0.1:${WEB_SERVICES_PORT:-14390}, keeping its call log, push log and short addresses in
# ${WEB_SERVICES_DATA:-/tmp/web-services}. Needs python3 and python3-qrcode (Debian). Leaves one that already answers.
set -euo pipefail
here="$(cd "$(dirname "$0")" && pwd)"
port="${WEB_SERVICES_PORT:-14390}"
data="${WEB_SERVICES_DATA:-${TMPDIR:-/tmp}/web-services}"
up() { (exec 3<>"/dev/tcp/127.0.0.1/$port") 2>/dev/null; }
if ! up; then
  mkdir -p "$data"
  setsid /usr/bin/python3 "$here/server.py" "$port" "$data" > "${TMPDIR:-/tmp}/web-services.$port.log" 2>&1 < /dev/null &
fi
for _ in $(seq 40); do
  up && { echo "web-services/start.sh: web services stand-in on 127.0.0.1:$port ($data)"; exit 0; }
  sleep 0.25
done
echo "web-services/start.sh: the web services stand-in did not answer on 127.0.0.1:$port" >&2
exit 1
