#!/usr/bin/env bash
# Starts a local SMTP sink for DF_EMAIL.fnSendMail (appSettings SmtpHost/SmtpPort/SmtpEnableSsl point the mail
# server here): Debian's python3-aiosmtpd on 127.0.0.1:${SMTP_PORT:-14325}, writing every mail it accepts into the
# maildir ${SMTP_MAILDIR:-/tmp/smtp-sink} (new/ holds one file per mail). Leaves a sink that already answers.
set -euo pipefail
port="${SMTP_PORT:-14325}"
maildir="${SMTP_MAILDIR:-${TMPDIR:-/tmp}/smtp-sink}"
up() { (exec 3<>"/dev/tcp/127.0.0.1/$port") 2>/dev/null; }
if ! up; then
  mkdir -p "$maildir"/{new,cur,tmp}
  setsid /usr/bin/python3 -m aiosmtpd -n -l "127.0.0.1:$port" -c aiosmtpd.handlers.Mailbox "$maildir" \
    > "${TMPDIR:-/tmp}/smtp-sink.$port.log" 2>&1 < /dev/null &
fi
for _ in $(seq 40); do
  up && { echo "smtp-sink/start.sh: SMTP sink on 127.0.0.1:$port ($maildir/new)"; exit 0; }
  sleep 0.25
done
echo "smtp-sink/start.sh: the SMTP sink did not answer on 127.0.0.1:$port" >&2
exit 1
