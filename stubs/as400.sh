#!/bin/bash
# Stand-in for the AS/400: sets up and starts a PostgreSQL server on this machine (localhost:5432)
# with password sign-on, library GALEMP as a schema (src/GALEMP.sql), the framework's own tables
# (each user's security level, the system file with the county name) in schema galsys, and, when
# given them, a sign-on user as a role with a password and a security level.
# Usage: bash stubs/as400.sh [USER PASSWORD LEVEL]
set -e
cd "$(dirname "$0")/.."
BIN=/usr/lib/postgresql/15/bin
DATA=/var/tmp/as400
sql() { runuser -u postgres -- psql -qX -v ON_ERROR_STOP=1 -h /tmp -d as400 "$@"; }
if [ ! -d $DATA ]; then
    install -d -o postgres $DATA
    runuser -u postgres -- $BIN/initdb -D $DATA --auth-local=trust --auth-host=scram-sha-256 >/dev/null
fi
# Debian's own cluster, where one runs, would hold the port.
pg_ctlcluster 15 main stop 2>/dev/null || true
# A server that ended with the machine leaves its lock files, and their PID may be another process's now.
if ! $BIN/pg_isready -q -h /tmp; then
    rm -f $DATA/postmaster.pid /tmp/.s.PGSQL.5432.lock
    runuser -u postgres -- $BIN/pg_ctl start -w -D $DATA -l $DATA/log -o "-c listen_addresses=localhost -k /tmp"
fi
if ! sql -c '' 2>/dev/null; then
    runuser -u postgres -- $BIN/createdb -h /tmp as400
    sql < src/GALEMP.sql
    sql <<'SQL'
CREATE SCHEMA galsys;
CREATE TABLE galsys.usrsec (userid varchar(10) PRIMARY KEY, seclvl integer NOT NULL);
CREATE TABLE galsys.arysft (cntynm varchar(40) NOT NULL);
INSERT INTO galsys.arysft VALUES ('Stand-in County');
CREATE ROLE as400users;
GRANT USAGE ON SCHEMA galemp, galsys TO as400users;
GRANT ALL ON ALL TABLES IN SCHEMA galemp TO as400users;
GRANT SELECT ON ALL TABLES IN SCHEMA galsys TO as400users;
SQL
fi
if [ $# = 3 ]; then
    sql -v u="$1" -v p="$2" -v l="$3" <<'SQL'
SELECT format('CREATE ROLE %I', :'u') WHERE NOT EXISTS (SELECT FROM pg_roles WHERE rolname = :'u') \gexec
ALTER ROLE :"u" LOGIN PASSWORD :'p';
GRANT as400users TO :"u";
INSERT INTO galsys.usrsec VALUES (:'u', :'l') ON CONFLICT (userid) DO UPDATE SET seclvl = EXCLUDED.seclvl;
SQL
fi
