#!/bin/bash
# Drops and recreates the EDOKA database on MariaDB and runs db/*.sql in name order (sql_mode MSSQL).
# Connection: EDOKA_DB_HOST (127.0.0.1), EDOKA_DB_PORT (3306), EDOKA_DB_USER (edoka), EDOKA_DB_PASSWORD (edoka),
# EDOKA_DB_NAME (edoka). The seed registers the login name EDOKA_USER (default: id -un) as the Mitarbeiter who
# starts the program, EDOKA_DATA_DIR (default /tmp/edoka) as the folder of its files, and EDOKA_PROGRAM_DIR (default
# src/bin/Debug/net48) as the folder of ElneVex.exe, where the archive client, the plug-in host and the mail
# program stand beside it.
set -e
cd "$(dirname "$0")"
host=${EDOKA_DB_HOST:-127.0.0.1}
port=${EDOKA_DB_PORT:-3306}
user=${EDOKA_DB_USER:-edoka}
pass=${EDOKA_DB_PASSWORD:-edoka}
db=${EDOKA_DB_NAME:-edoka}
login=${EDOKA_USER:-$(id -un)}
datadir=${EDOKA_DATA_DIR:-/tmp/edoka}
progdir=${EDOKA_PROGRAM_DIR:-$(cd .. && pwd)/src/bin/Debug/net48}
q() { printf "'%s'" "$(printf '%s' "$1" | sed "s/\\\\/\\\\\\\\/g; s/'/''/g")"; }
mdb() { mariadb -h "$host" -P "$port" -u "$user" -p"$pass" --default-character-set=utf8mb4 "$@"; }

if [ "$(mdb -N -e 'SELECT @@lower_case_table_names')" = "0" ]; then
  echo "create.sh: warning: server runs with lower_case_table_names=0; the program's inline SQL names tables in mixed case" >&2
fi
mdb -e "DROP DATABASE IF EXISTS \`$db\`; CREATE DATABASE \`$db\` CHARACTER SET latin1 COLLATE latin1_general_ci"
mkdir -p "$datadir/temp" "$datadir/spooler" "$datadir/spooler/temp" "$datadir/reports"
for f in [0-9]*.sql; do
  { echo "SET sql_mode = 'MSSQL'; SET innodb_strict_mode = OFF; SET @edoka_user = $(q "$login"); SET @edoka_dir = $(q "$datadir"); SET @edoka_program = $(q "$progdir");"
    cat "$f"; } | mdb "$db" || { echo "create.sh: $f failed" >&2; exit 1; }
done
echo "database $db created on $host:$port for user $login"
