#!/usr/bin/env bash
# Stand-in services for tests and tries, on 127.0.0.1 only; safe to run again:
#  - PostgreSQL 15 on port 55432 (own cluster, run as the postgres user), database orca loaded
#    afresh from stubs/orca.sql, login orca / password orca (checked);
#  - an SMTP catcher (python3-aiosmtpd) on port 2525 that keeps each message as a file in
#    $ORCA_STUBS/mail/new;
#  - the program's fixed sample server smtp.sample.example: a hosts entry points the name at
#    127.0.0.1, where a second catcher on port 587 keeps each message in $ORCA_STUBS/sample-mail/new;
#  - an Xvfb display :99.
set -eu
STUBS=$(cd "$(dirname "$0")" && pwd)
RUN=${ORCA_STUBS:-/tmp/orca-yoyaku-stubs}
PGBIN=/usr/lib/postgresql/15/bin
mkdir -p "$RUN/mail/new" "$RUN/mail/cur" "$RUN/mail/tmp" "$RUN/sample-mail/new" "$RUN/sample-mail/cur" \
    "$RUN/sample-mail/tmp" "$RUN/pg" "$RUN/sock"
chown postgres "$RUN/pg" "$RUN/sock"

wait_port() {
    for _ in $(seq 1 100); do (echo >"/dev/tcp/127.0.0.1/$1") 2>/dev/null && return 0; sleep 0.1; done
    echo "port $1 did not open" >&2; return 1
}

if ! pgrep -f "Xvfb :99" >/dev/null; then
    rm -f /tmp/.X11-unix/X99 /tmp/.X99-lock
    setsid Xvfb :99 -screen 0 1280x1024x24 -nolisten tcp >"$RUN/xvfb.log" 2>&1 &
fi

if [ ! -f "$RUN/pg/PG_VERSION" ]; then
    runuser -u postgres -- "$PGBIN/initdb" -D "$RUN/pg" -U postgres --auth-local=peer --auth-host=scram-sha-256 -E UTF8 >"$RUN/initdb.log"
fi
if ! runuser -u postgres -- "$PGBIN/pg_ctl" -D "$RUN/pg" status >/dev/null 2>&1; then
    runuser -u postgres -- "$PGBIN/pg_ctl" -D "$RUN/pg" -l "$RUN/sock/pg.log" -w \
        -o "-p 55432 -c listen_addresses=127.0.0.1 -k $RUN/sock" start >/dev/null
fi
runuser -u postgres -- psql -q -h "$RUN/sock" -p 55432 -d postgres -v ON_ERROR_STOP=1 -o /dev/null <<'SQL'
SELECT pg_terminate_backend(pid) FROM pg_stat_activity WHERE datname = 'orca';
DROP DATABASE IF EXISTS orca;
DROP ROLE IF EXISTS orca;
CREATE ROLE orca LOGIN PASSWORD 'orca';
CREATE DATABASE orca OWNER orca ENCODING 'UTF8' TEMPLATE template0;
SQL
PGPASSWORD=orca psql -q -h 127.0.0.1 -p 55432 -U orca -d orca -v ON_ERROR_STOP=1 -f "$STUBS/orca.sql" >/dev/null

if ! (echo >/dev/tcp/127.0.0.1/2525) 2>/dev/null; then
    setsid /usr/bin/python3 -m aiosmtpd -n -l 127.0.0.1:2525 -c aiosmtpd.handlers.Mailbox "$RUN/mail" >"$RUN/smtp.log" 2>&1 &
fi
grep -q '[[:space:]]smtp\.sample\.example\b' /etc/hosts || echo '127.0.0.1 smtp.sample.example' >>/etc/hosts
if ! (echo >/dev/tcp/127.0.0.1/587) 2>/dev/null; then
    setsid /usr/bin/python3 -m aiosmtpd -n -l 127.0.0.1:587 -c aiosmtpd.handlers.Mailbox "$RUN/sample-mail" >"$RUN/sample-smtp.log" 2>&1 &
fi
wait_port 2525
wait_port 587
for _ in $(seq 1 50); do [ -e /tmp/.X11-unix/X99 ] && break; sleep 0.1; done
