#!/usr/bin/env bash
# Creates the SQLite database file $1 from database/schema.sql, if the file does not exist yet.
set -euo pipefail
db="${1:?usage: db.sh DBFILE}"
[ -e "$db" ] && exit 0
mkdir -p "$(dirname "$db")"; rm -f "$db.tmp"
sqlite3 "$db.tmp" < "$(dirname "$0")/../database/schema.sql"
mv "$db.tmp" "$db"
