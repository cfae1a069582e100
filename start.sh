#!/usr/bin/env bash
# Starts the program as its users start it: builds it, brings up its MariaDB server with the
# database of db/ (loaded once), writes the ODBC DSN that the reports use, then runs QuaviFen.exe
# under Mono. Arguments are handed to the program (its first one names the settings, as
# CommandLineArgs(0)). Settings (environment): QF_DATA (~/.local/share/quavifen), QF_DB_PORT (3306),
# QF_DB_NAME (quavifen).
set -eu
root=$(cd "$(dirname "$0")" && pwd)
data=${QF_DATA:-$HOME/.local/share/quavifen}
port=${QF_DB_PORT:-3306}
db=${QF_DB_NAME:-quavifen}
app="$root/out/app"

dotnet build "$root/002_QuaviFen/src/QuaviFen.vbproj" -c Release -o "$app" -nologo -clp:ErrorsOnly
"$root/.ci/mariadb-up" "$data/db" "$port"
mysql=(mariadb --no-defaults -S "$data/db/mysqld.sock" -uroot)
if [ -z "$("${mysql[@]}" -N -e "SHOW DATABASES LIKE '$db'")" ]; then
  "${mysql[@]}" -e "CREATE DATABASE \`$db\` CHARACTER SET utf8mb4"
  for f in "$root"/db/*.sql; do "${mysql[@]}" "$db" < "$f"; done
fi
# The reports read through the ODBC DSN named after the program's settings key (sID & CL).
dsn="TRADING${1:-}"
if ! grep -q "^\[$dsn\]" "$HOME/.odbc.ini" 2>/dev/null; then
  printf '[%s]\nDriver=MariaDB Unicode\nSERVER=127.0.0.1\nPORT=%s\nDATABASE=%s\nUSER=root\nPASSWORD=\n' "$dsn" "$port" "$db" >> "$HOME/.odbc.ini"
fi
cd "$app" && MONO_IOMAP=all exec mono QuaviFen.exe "$@"
