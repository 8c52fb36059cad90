#!/bin/bash
# Starts MariaDB on a private data folder (loopback port 3307; sql_mode MSSQL, and NO_BACKSLASH_ESCAPES
# as T-SQL string literals have none) and the SQL Server stand-in on 127.0.0.1:1433 in front of it.
# Both run in the background; the script returns once the stand-in takes connections. Needs
# mariadb-server, mono and the built stand-in (see README).
set -e
cd "$(dirname "$0")"
D=${SQLSERVER_STANDIN_DIR:-/tmp/torrovik-sqlserver}
mkdir -p "$D"
cat > "$D/my.cnf" <<CNF
[mysqld]
datadir=$D/data
socket=$D/mysqld.sock
pid-file=$D/mysqld.pid
log-error=$D/mysqld.log
port=3307
bind-address=127.0.0.1
user=root
sql_mode=MSSQL,NO_BACKSLASH_ESCAPES
lower_case_table_names=1
character_set_server=latin1
skip_log_bin
innodb_strict_mode=OFF
CNF
[ -d "$D/data/mysql" ] || mariadb-install-db --defaults-file="$D/my.cnf" --auth-root-authentication-method=normal >"$D/install.log" 2>&1
if ! mariadb-admin --socket="$D/mysqld.sock" -uroot ping >/dev/null 2>&1; then
    nohup mariadbd --defaults-file="$D/my.cnf" >/dev/null 2>&1 &
    for i in $(seq 60); do mariadb-admin --socket="$D/mysqld.sock" -uroot ping >/dev/null 2>&1 && break; sleep 0.5; done
fi
if ! (exec 3<>/dev/tcp/127.0.0.1/1433) 2>/dev/null; then
    nohup mono bin/Debug/net48/SqlServerStandIn.exe 1433 "Server=127.0.0.1;Port=3307;User ID=root" \
        ../../src/AppData/database/sqlserver/schema.sql ../../src/AppData/tables >"$D/standin.log" 2>&1 &
    for i in $(seq 60); do (exec 3<>/dev/tcp/127.0.0.1/1433) 2>/dev/null && break; sleep 0.5; done
fi
(exec 3<>/dev/tcp/127.0.0.1/1433) 2>/dev/null || { echo "The SQL Server stand-in did not start: see $D/*.log" >&2; exit 1; }
