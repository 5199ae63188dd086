#!/usr/bin/env bash
# Starts the stand-ins of the file host (VARS_DBCONNECT ftpHostNameWEB, the attachments' web address): Debian's
# pyftpdlib (python3-pyftpdlib) as the FTP server on 127.0.0.1:${FTP_PORT:-14321} for the code's WEB user and
# password, and python3 -m http.server on 127.0.0.1:${HTTP_PORT:-14380}, both on one folder
# (${FILE_ROOT:-/tmp/file-server}), so a file uploaded by FTP is downloaded at http://127.0.0.1:14380/<path>.
# Leaves servers that already answer running.
set -euo pipefail
ftp_port="${FTP_PORT:-14321}"
http_port="${HTTP_PORT:-14380}"
root="${FILE_ROOT:-${TMPDIR:-/tmp}/file-server}"
mkdir -p "$root/service/weldero/msg" "$root/service/weldero/goods" "$root/service/weldero/claim"
# The picture stubs/seed.sql gives goods 701 (Image1 'png'), where the goods picture upload puts it.
goods="$root/service/weldero/goods/0c6f3b52-5d1e-4c4b-9a57-2f0d8c1e7a01/1"
mkdir -p "$goods"
[ -f "$goods/Goods_701_1.png" ] || base64 -d > "$goods/Goods_701_1.png" \
  <<< 'iVBORw0KGgoAAAANSUhEUgAAAAgAAAAICAIAAABLbSncAAAAEUlEQVR42mN4ESWHFTEMLQkAlUZYAXNANAgAAAAASUVORK5CYII='

up() { (exec 3<>"/dev/tcp/127.0.0.1/$1") 2>/dev/null; }

if ! up "$ftp_port"; then
  setsid /usr/bin/python3 -m pyftpdlib -i 127.0.0.1 -p "$ftp_port" -d "$root" -w \
    -u webuser -P '<FTP_WEB_PASSWORD>' > "${TMPDIR:-/tmp}/ftp.$ftp_port.log" 2>&1 < /dev/null &
fi
if ! up "$http_port"; then
  setsid /usr/bin/python3 -m http.server "$http_port" --bind 127.0.0.1 --directory "$root" \
    > "${TMPDIR:-/tmp}/http.$http_port.log" 2>&1 < /dev/null &
fi
for _ in $(seq 40); do
  up "$ftp_port" && up "$http_port" && { echo "file-server/start.sh: FTP on 127.0.0.1:$ftp_port, HTTP on 127.0.0.1:$http_port ($root)"; exit 0; }
  sleep 0.5
done
echo "file-server/start.sh: the FTP or HTTP stand-in did not answer" >&2
exit 1
