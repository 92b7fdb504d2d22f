#!/usr/bin/env bash
# Stand-in for the weighbridge's database servers: a private MariaDB (Debian's mariadb-server,
# installed by the README's commands, not by this script) on 127.0.0.1:3308 with its data in a
# throwaway folder. It holds LibraTool's login (LibraTool creates its own databases) and the
# databases of the two outside weighbridge programs that MonitoringVaga writes to; their schema
# is a stand-in limited to the columns MonitoringVaga reads and writes.
# Usage: stubs/mariadb/start-db.sh   (does nothing when the server already answers)
set -euo pipefail
PORT=3308
here=$(cd "$(dirname "$0")" && pwd)
if mariadb-admin --host=127.0.0.1 --port=$PORT --user=libratool --password=YOUR_DB_PASSWORD ping >/dev/null 2>&1; then
  echo "database stand-in already runs on 127.0.0.1:$PORT"; exit 0
fi
dir=$(mktemp -d "${TMPDIR:-/tmp}/weighbridge-db.XXXXXX")
mariadb-install-db --no-defaults --user="$(id -un)" --datadir="$dir/data" --auth-root-authentication-method=socket >"$dir/install.log" 2>&1
mariadbd --no-defaults --user="$(id -un)" --datadir="$dir/data" --socket="$dir/mysqld.sock" --pid-file="$dir/mysqld.pid" \
  --port=$PORT --bind-address=127.0.0.1 --skip-name-resolve --lower_case_table_names=1 >"$dir/server.log" 2>&1 &
for _ in $(seq 60); do
  mariadb-admin --socket="$dir/mysqld.sock" --user=root ping >/dev/null 2>&1 && break
  sleep 0.5
done
year=$(date +%Y)
mariadb --socket="$dir/mysqld.sock" --user=root <<SQL
CREATE USER 'libratool'@'%' IDENTIFIED BY 'YOUR_DB_PASSWORD';
GRANT ALL PRIVILEGES ON *.* TO 'libratool'@'%';
CREATE USER 'orange'@'%' IDENTIFIED BY 'YOUR_DB_PASSWORD_1';
CREATE USER 'sm_admin'@'%' IDENTIFIED BY 'YOUR_DB_PASSWORD_2';
CREATE DATABASE og01$year;
CREATE TABLE og01$year.mernihuredjaji (ID INT PRIMARY KEY, Naziv VARCHAR(50), Komunikacija INT);
CREATE TABLE og01$year.LogVaga (ID INT AUTO_INCREMENT PRIMARY KEY, Vreme DATETIME, Tezina DOUBLE, TipVaga INT, Status VARCHAR(20));
GRANT ALL PRIVILEGES ON og01$year.* TO 'orange'@'%';
CREATE DATABASE smosnovnipodaci;
CREATE TABLE smosnovnipodaci.mernihuredjaji (ID INT PRIMARY KEY, Naziv VARCHAR(50), Komunikacija INT);
GRANT ALL PRIVILEGES ON smosnovnipodaci.* TO 'sm_admin'@'%';
SQL
echo "database stand-in runs on 127.0.0.1:$PORT, data in $dir (socket $dir/mysqld.sock)"
