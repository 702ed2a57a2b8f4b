# Starts and stops what the program needs on this machine (sourced by test.sh and start.sh):
# the SQL Server stand-in (stubs/SqlServer) and a served SMTP server (aiosmtpd) on 127.0.0.1,
# which keeps what it receives as a maildir in $DALDANIA_MAILDIR; stubs/bin (ping.exe, mstsc.exe)
# goes on the PATH.
STUBS="$(cd "$(dirname "${BASH_SOURCE[0]}")" && pwd)"
export DALDANIA_MAILDIR="${DALDANIA_MAILDIR:-/tmp/daldania-mail}"
export DALDANIA_SMTP_PORT="${DALDANIA_SMTP_PORT:-2525}"
export PATH="$STUBS/bin:$PATH"
start_services() {
  SVC_PIDS=""
  mkdir -p "$DALDANIA_MAILDIR"/{cur,new,tmp}
  /usr/bin/python3 -m aiosmtpd -n -l "127.0.0.1:$DALDANIA_SMTP_PORT" -c aiosmtpd.handlers.Mailbox "$DALDANIA_MAILDIR" >/tmp/daldania-smtp.log 2>&1 &
  SVC_PIDS="$SVC_PIDS $!"
  local sql="$STUBS/SqlServer/bin/Debug/net48/SqlServer.exe"
  if [ -f "$sql" ]; then
    mono "$sql" >/tmp/daldania-sql.log 2>&1 &
    SVC_PIDS="$SVC_PIDS $!"
  fi
  for i in $(seq 1 100); do
    { [ ! -f "$sql" ] || grep -q ready /tmp/daldania-sql.log; } && (echo >/dev/tcp/127.0.0.1/$DALDANIA_SMTP_PORT) 2>/dev/null && break
    sleep 0.2
  done
}
stop_services() {
  [ -n "${SVC_PIDS:-}" ] && kill $SVC_PIDS 2>/dev/null
  wait 2>/dev/null
  return 0
}
