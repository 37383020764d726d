#!/usr/bin/env bash
# Starts SQL Server's stand-in: Debian's MariaDB (installed by the README's command, not here), with its
# own data folder (.db in the checkout), on 127.0.0.1:3307 only. On the first start it creates the
# database "congress", its user and loads BOCongress/src/schema.sql. Does nothing when the server
# is already up.
set -e
here=$(cd "$(dirname "${BASH_SOURCE[0]}")/.." && pwd)
data=$here/.db
sock=$data/mysqld.sock
if mariadb-admin --socket="$sock" -uroot ping >/dev/null 2>&1; then exit 0; fi
new=0
if [ ! -d "$data/mysql" ]; then
  mkdir -p "$data"
  mariadb-install-db --datadir="$data" --user=root --auth-root-authentication-method=socket >/dev/null
  new=1
fi
mariadbd --no-defaults --datadir="$data" --socket="$sock" --pid-file="$data/mysqld.pid" --user=root \
  --bind-address=127.0.0.1 --port=3307 --sql-mode=MSSQL --lower-case-table-names=1 \
  --character-set-server=utf8mb4 --collation-server=utf8mb4_general_ci \
  --log-error="$data/error.log" >/dev/null 2>&1 &
for i in $(seq 60); do
  mariadb-admin --socket="$sock" -uroot ping >/dev/null 2>&1 && break
  sleep 1
done
if [ $new = 1 ]; then
  mariadb --socket="$sock" -uroot -e "CREATE DATABASE congress CHARACTER SET utf8mb4;
    CREATE USER congress@'127.0.0.1' IDENTIFIED BY 'congress';
    GRANT ALL ON congress.* TO congress@'127.0.0.1';"
  mariadb --socket="$sock" -uroot --default-character-set=utf8mb4 congress < "$here/BOCongress/src/schema.sql"
fi
