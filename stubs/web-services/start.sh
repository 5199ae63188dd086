#!/usr/bin/env bash
# Starts the stand-ins of the outside services of Quariza's SMS, top-up and service-fee dialogs:
# - server.py (identity check page, ARS code call, payment gateway pages, receipt, terms pages, URL shortener, push
#   sender) on 127.0.0.1:${WEB_SERVICES_PORT:-14390}, keeping its call log, push log and short addresses in
#   ${WEB_SERVICES_DATA:-/tmp/web-services};
# - the MMS picture FTP host (mdConnection: appSettings MmsFtpHost/MmsFtpPort): Debian's python3-pyftpdlib on
#   127.0.0.1:${MMS_FTP_PORT:-14322} for the code's FTP user and password, on the folder <data>/mms-ftp.
# Needs python3, python3-qrcode and python3-pyftpdlib (Debian). Leaves servers that already answer running.
set -euo pipefail
here="$(cd "$(dirname "$0")" && pwd)"
port="${WEB_SERVICES_PORT:-14390}"
ftp_port="${MMS_FTP_PORT:-14322}"
data="${WEB_SERVICES_DATA:-${TMPDIR:-/tmp}/web-services}"
up() { (exec 3<>"/dev/tcp/127.0.0.1/$1") 2>/dev/null; }
mkdir -p "$data/mms-ftp"
if ! up "$port"; then
  setsid /usr/bin/python3 "$here/server.py" "$port" "$data" > "${TMPDIR:-/tmp}/web-services.$port.log" 2>&1 < /dev/null &
fi
if ! up "$ftp_port"; then
  setsid /usr/bin/python3 -m pyftpdlib -i 127.0.0.1 -p "$ftp_port" -d "$data/mms-ftp" -w -u FTP_USER_NAME -P FTP_PASSWORD \
    > "${TMPDIR:-/tmp}/mms-ftp.$ftp_port.log" 2>&1 < /dev/null &
fi
for _ in $(seq 40); do
  up "$port" && up "$ftp_port" && { echo "web-services/start.sh: web services on 127.0.0.1:$port, MMS FTP on 127.0.0.1:$ftp_port ($data)"; exit 0; }
  sleep 0.25
done
echo "web-services/start.sh: the web services or MMS FTP stand-in did not answer" >&2
exit 1
