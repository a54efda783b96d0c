#!/usr/bin/env bash
# Local database for the client and the service: PostgreSQL 15 with orafce (Debian packages) on
# 127.0.0.1:5432 only, database "ccm", built from db/*.sql in name order, and its FTP server (ProFTPD,
# proftpd.conf) on 127.0.0.1:2121. Installs the packages when they are missing, starts the Debian cluster
# 15/main (created when missing) and the FTP server (when it isn't running), and re-creates the
# database on every run, so re-running gives the same fresh database. Run as root or as a user who
# may sudo; the server itself runs as the "postgres" user.
set -euo pipefail
cd "$(dirname "$0")"
export DEBIAN_FRONTEND=noninteractive
if [ "$(id -u)" = 0 ]; then SUDO=""; AS_PG="runuser -u postgres --"; else SUDO="sudo"; AS_PG="sudo -u postgres"; fi

if [ ! -x /usr/lib/postgresql/15/bin/postgres ] || [ ! -f /usr/share/postgresql/15/extension/orafce.control ] || [ ! -x /usr/sbin/proftpd ]; then
  $SUDO apt-get update -qq
  $SUDO apt-get install -y -qq postgresql-15 postgresql-15-orafce proftpd-core >/dev/null
fi
if ! pg_lsclusters -h | grep -q '^15 \+main '; then
  $SUDO pg_createcluster 15 main >/dev/null
fi
CONF=/etc/postgresql/15/main/conf.d/ccm.conf
# The client's tests log in and open screens hundreds of times in one process, and the connections the program's
# code leaves open close only when they are collected: at times some 180 are open at once, over the default 100.
SETTINGS=$(printf "listen_addresses = '127.0.0.1'\nport = 5432\nmax_connections = 300")
if [ "$(cat "$CONF" 2>/dev/null)" != "$SETTINGS" ]; then
  echo "$SETTINGS" | $SUDO tee "$CONF" >/dev/null
  if pg_lsclusters -h | grep -q '^15 \+main .* online'; then $SUDO pg_ctlcluster 15 main restart; fi
fi
if ! pg_lsclusters -h | grep -q '^15 \+main .* online'; then
  $SUDO pg_ctlcluster 15 main start
fi

# utl_file_dir of v$parameter (020_dictionary.sql): where the database's file exports go.
mkdir -p /tmp/ccm/utl_file && chmod 1777 /tmp/ccm /tmp/ccm/utl_file
# The depositories' output directories (dba_directories CDSLOUTPUT, NSDLOUTPUT), where the screens write the files
# that their procedures read.
mkdir -p -m 1777 /tmp/ccm/utl_file/cdsloutput /tmp/ccm/utl_file/nsdloutput
# The FTP server of the company parameters (user ccm, ftpd.passwd) keeps what it is sent in that folder.
# Its transfer log (which the tests read) is there before the first transfer.
$SUDO mkdir -p -m 755 /tmp/ccm/ftpd && $SUDO touch /tmp/ccm/ftpd/xferlog
if ! (exec 3<>/dev/tcp/127.0.0.1/2121) 2>/dev/null; then
  $SUDO env CCM_FTP_USERS="$PWD/ftpd.passwd" proftpd -c "$PWD/proftpd.conf"
fi

psql_pg() { PGOPTIONS="-c client_min_messages=warning" $AS_PG psql -X -q -v ON_ERROR_STOP=1 -p 5432 "$@"; }
psql_pg -d postgres -c "DROP DATABASE IF EXISTS ccm WITH (FORCE)" -c "CREATE DATABASE ccm ENCODING 'UTF8' TEMPLATE template0"
for f in [0-9]*.sql; do
  psql_pg -d ccm -f "$f"
done
echo "database ccm ready on 127.0.0.1:5432"
