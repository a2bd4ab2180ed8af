#!/usr/bin/env bash
# Stand-in services for tests and tries, on 127.0.0.1 only; safe to run again:
#  - PostgreSQL 15 on port 55432 (own cluster, run as the postgres user), database orca loaded
#    afresh from stubs/orca.sql, login orca / password orca (checked);
#  - an SMTP catcher (stubs/smtp.py) on port 2525, login clinic / password secret, that keeps each
#    message as a file in $ORCA_STUBS/mail/new;
#  - the program's fixed sample server smtp.sample.example: a hosts entry points the name at
#    127.0.0.1, where a second catcher on port 587, with the program's sample login, keeps each
#    message in $ORCA_STUBS/sample-mail/new;
#  - both catchers ask for STARTTLS, with a self-signed certificate for localhost and
#    smtp.sample.example that this user's Mono certificate store trusts;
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

if [ ! -f "$RUN/smtp-key.pem" ]; then
    (umask 077 && openssl req -x509 -newkey rsa:2048 -nodes -days 3650 -subj /CN=orca-yoyaku-stubs \
        -addext basicConstraints=critical,CA:FALSE -addext subjectAltName=DNS:localhost,DNS:smtp.sample.example \
        -keyout "$RUN/smtp-key.pem" -out "$RUN/smtp-cert.pem" 2>/dev/null)
fi
# Mono's TLS looks its trusted certificates up by subject hash in this folder.
TRUST=$HOME/.config/.mono/new-certs/Trust
mkdir -p "$TRUST" && cp "$RUN/smtp-cert.pem" "$TRUST/$(openssl x509 -subject_hash -noout -in "$RUN/smtp-cert.pem").0"
if ! (echo >/dev/tcp/127.0.0.1/2525) 2>/dev/null; then
    setsid /usr/bin/python3 "$STUBS/smtp.py" 2525 "$RUN/mail" "$RUN/smtp-cert.pem" "$RUN/smtp-key.pem" clinic secret >"$RUN/smtp.log" 2>&1 &
fi
grep -q '[[:space:]]smtp\.sample\.example\b' /etc/hosts || echo '127.0.0.1 smtp.sample.example' >>/etc/hosts
if ! (echo >/dev/tcp/127.0.0.1/587) 2>/dev/null; then
    setsid /usr/bin/python3 "$STUBS/smtp.py" 587 "$RUN/sample-mail" "$RUN/smtp-cert.pem" "$RUN/smtp-key.pem" \
        sample@sample.example YOUR_SMTP_PASSWORD >"$RUN/sample-smtp.log" 2>&1 &
fi
wait_port 2525
wait_port 587
for _ in $(seq 1 50); do [ -e /tmp/.X11-unix/X99 ] && break; sleep 0.1; done
